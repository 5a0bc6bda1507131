''' <summary>
''' Backup progress states, numbered from 1, so an unset zero value matches none of them.
''' </summary>
Public Enum BackupStatus
    '''<summary> transfering files </summary>
    TRANSFERRING = 1
    '''<summary> transference complete </summary>
    COMPLETE = 2
    '''<summary> error </summary>
    BakupERROR = 3

End Enum
