''' <summary>
''' Callback signature that reports a Quickbackup item's progress, reusing the SyncStatus values.
''' </summary>
Public Delegate Sub UpdateQuickStatus(ByVal item As Quickbackup, ByVal s As SyncStatus)
