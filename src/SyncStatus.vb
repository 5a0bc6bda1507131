''' <summary>
''' Sync progress states; [ERROR] needs brackets because Error is a Visual Basic keyword.
''' </summary>
Public Enum SyncStatus
    '''<summary> transfering files </summary>
    TRANSFERRING = 1
    '''<summary> transference complete </summary>
    COMPLETE = 2
    '''<summary> error </summary>
    [ERROR] = 3

End Enum
