' Encrypts or decrypts one file, or every file under a folder tree, on a background thread,
' reporting through the up callback. StartAction takes the file path when type is "file" (case and
' surrounding spaces ignored) and the folder path for any other value. Encryption writes a copy
' with ".Encrypted" appended; decryption drops the final extension. The fields must be set before
' StartAction, and up receives TRANSFERRING, then COMPLETE or BakupERROR.
Imports System.Threading
Imports System.IO

Public Class Encypt_DecryptItem
    Public source As String
    Public Direction As RijndaelManaged_Encryption.CryptoAction
    Public Password As String
    Public type As String
    Public up As updateStatusEncrypt
    Public thread As Thread
    Public Sub StartAction()
        If type.ToLower.Trim = "file" Then
            Dim ts As ThreadStart = New ThreadStart(AddressOf FileEncypt)
            thread = New Thread(ts)
            thread.IsBackground = True
            thread.Start()
        Else
            Dim ts As ThreadStart = New ThreadStart(AddressOf FolderEncrypt)
            thread = New Thread(ts)
            thread.IsBackground = True
            thread.Start()
        End If

    End Sub
    Private Sub FileEncypt()
        up.Invoke(Me, EncryptAction.TRANSFERRING)
        Try
            Dim e As New RijndaelManaged_Encryption
            Dim done As Boolean
            Try
                If Direction = RijndaelManaged_Encryption.CryptoAction.ActionEncrypt Then

                    done = e.TryEncryptOrDecryptFile(source, source + ".Encrypted", Direction, Password)

                Else

                    ' Cuts from the last dot, so "a.txt.Encrypted" becomes "a.txt"; with no dot
                    ' Substring throws, the inner Catch shows a message box and done stays False.
                    done = e.TryEncryptOrDecryptFile(source, source.Substring(0, source.LastIndexOf(".")), RijndaelManaged_Encryption.CryptoAction.ActionDecrypt, Password)

                End If
            Catch ex As Exception
                MessageBox.Show("Error occured during encrypting file", "Prominent Pro Backup", MessageBoxButtons.OK)
            End Try

            ' done is False both when the call failed and when it threw, so either case reports
            ' BakupERROR.
            up.Invoke(Me, If(done, EncryptAction.COMPLETE, EncryptAction.BakupERROR))
        Catch ex As Exception
            up.Invoke(Me, EncryptAction.BakupERROR)
        End Try
    End Sub
    Private Sub FolderEncrypt()
        up.Invoke(Me, EncryptAction.TRANSFERRING)
        Try
            up.Invoke(Me, If(FolderEncryption_Decryption(source, Direction, Password), EncryptAction.COMPLETE, EncryptAction.BakupERROR))
        Catch ex As Exception
            up.Invoke(Me, EncryptAction.BakupERROR)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the files of folderName first, then recurses into each subfolder; a failing
    ''' subfolder sets the result to False without stopping its siblings.
    ''' </summary>
    Private Function FolderEncryption_Decryption(ByVal folderName As String, ByVal Direction As RijndaelManaged_Encryption.CryptoAction, ByVal Password As String) As Boolean
        Dim folder As New DirectoryInfo(folderName)
        FolderEncryption_Decryption = True
        For Each fl As FileInfo In folder.GetFiles()
            If Direction = RijndaelManaged_Encryption.CryptoAction.ActionEncrypt Then
                ' Skipping files already encrypted keeps a second run from producing
                ' ".Encrypted.Encrypted"; a failure marks the result False but the loop goes on.
                If fl.FullName.EndsWith(".Encrypted") Then Continue For
                Try
                    Dim ob As New RijndaelManaged_Encryption
                    If Not ob.TryEncryptOrDecryptFile(fl.FullName, fl.FullName + ".Encrypted", RijndaelManaged_Encryption.CryptoAction.ActionEncrypt, Password) Then FolderEncryption_Decryption = False
                Catch ex As Exception
                    FolderEncryption_Decryption = False
                End Try
            Else
                Dim ob As New RijndaelManaged_Encryption
                If fl.FullName.EndsWith(".Encrypted") = False Then
                    Continue For
                End If
                Try

                    Dim b As Boolean = ob.TryEncryptOrDecryptFile(fl.FullName, fl.FullName.Substring(0, fl.FullName.LastIndexOf(".")), RijndaelManaged_Encryption.CryptoAction.ActionDecrypt, Password)
                    ' Unlike encryption, a decryption returning False ends this call at once,
                    ' leaving the remaining files and subfolders untouched; an exception only
                    ' marks failure.
                    If Not b Then
                        Return False
                    End If
                Catch ex As Exception
                    FolderEncryption_Decryption = False
                End Try

            End If
        Next fl
        For Each subDir As DirectoryInfo In folder.GetDirectories()
            If Not FolderEncryption_Decryption(subDir.FullName, Direction, Password) Then FolderEncryption_Decryption = False
        Next subDir
    End Function

End Class
