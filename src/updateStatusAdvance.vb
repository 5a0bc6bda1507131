''' <summary>
''' Callback signature that reports one BackupItem's progress as a BackupStatus value.
''' </summary>
Public Delegate Sub updateStatusAdvance(ByVal item As BackupItem, ByVal status As BackupStatus)
