''' <summary>
''' Callback signature with no arguments that WndProc and OnDeviceChange hand to Invoke to show or
''' hide the main window on the UI thread.
''' </summary>
Public Delegate Sub ShowForm()
