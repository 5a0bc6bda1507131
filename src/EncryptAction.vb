''' <summary>
''' The same three states as BackupStatus, reported for encrypt and decrypt items; zero matches
''' none.
''' </summary>
Public Enum EncryptAction
    '''<summary> transfering files </summary>
    TRANSFERRING = 1
    '''<summary> transference complete </summary>
    COMPLETE = 2
    '''<summary> error </summary>
    BakupERROR = 3

End Enum
