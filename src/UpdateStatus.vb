''' <summary>
''' Callback signature that reports a hotSync item's progress as a SyncStatus value.
''' </summary>
Public Delegate Sub UpdateStatus(ByVal item As hotSync, ByVal s As SyncStatus)
