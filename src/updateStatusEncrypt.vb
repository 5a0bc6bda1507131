''' <summary>
''' Callback signature that reports an Encypt_DecryptItem's progress as an EncryptAction value.
''' </summary>
Public Delegate Sub updateStatusEncrypt(ByVal item As Encypt_DecryptItem, ByVal status As EncryptAction)
