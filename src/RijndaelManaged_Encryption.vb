Imports System.IO
Imports System.Security.Cryptography
Public Class RijndaelManaged_Encryption

    Private strFileToEncrypt As String
    Private strFileToDecrypt As String
    Private strOutputEncrypt As String
    Private strOutputDecrypt As String

    Private fsInput As FileStream
    Private fsOutput As FileStream

    Public Enum CryptoAction
        ActionEncrypt = 1
        ActionDecrypt = 2
    End Enum

    Public Function CreateKey(ByVal strPassword As String) As Byte()
        'convert password string to byte array
        Dim chrData() As Char = strPassword.ToCharArray
        Dim intLength As Integer = chrData.GetUpperBound(0)
        Dim bytDataToHash(intLength) As Byte


        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next


        'Setup the hashing algorithm
        Dim SHA512 As New SHA512Managed
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
        'Return the key (first 32 bytes of the hash)
        Dim bytKey(31) As Byte
        For i As Integer = 0 To 31
            bytKey(i) = bytResult(i)
        Next
        Return bytKey
    End Function

    Public Function CreateIV(ByVal strPassword As String) As Byte()
        'convert pw string to byte array
        Dim chrData() As Char = strPassword.ToCharArray
        Dim intLength As Integer = chrData.GetUpperBound(0)
        Dim bytDataToHash(intLength) As Byte


        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next


        'Setup the hashing algorithm
        Dim SHA512 As New SHA512Managed
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
        'Return the IV (the 16 bytes of the hash that follow the key)
        Dim bytIV(15) As Byte
        For i As Integer = 32 To 47
            bytIV(i - 32) = bytResult(i)
        Next
        Return bytIV
    End Function


    ''' <summary>
    ''' Encrypt or decrypt a file
    ''' </summary>
    Sub EncryptOrDecryptFile(ByVal strInputFile As String, _
                                  ByVal strOutputFile As String, _
                                  ByVal Direction As CryptoAction, ByVal Pass As String)

        Try
            ' Create the key and IV
            Dim bytKey() As Byte = CreateKey(Pass)
            Dim bytIV() As Byte = CreateIV(Pass)

            ' Open the input file
            fsInput = New FileStream(strInputFile, FileMode.Open, FileAccess.Read)
            ' Open the output file
            fsOutput = New FileStream(strOutputFile, _
                                      FileMode.OpenOrCreate, FileAccess.Write)
            fsOutput.SetLength(0)

            ' Declare variables for buffering data
            Dim bytBuffer() As Byte
            Dim intBytesInCurrentBlock As Integer

            ' Encryption stream
            Dim csEncrypt As CryptoStream = Nothing


            ' Setup the encryption objects
            Dim AlgRijndael As New RijndaelManaged()
            ReDim bytBuffer(4095)

            ' Determine if we will be Encrypting or Decrypting
            Select Case Direction
                Case CryptoAction.ActionEncrypt ' Encrypt
                    csEncrypt = _
                    New CryptoStream(fsOutput, _
                    AlgRijndael.CreateEncryptor(bytKey, bytIV), _
                    CryptoStreamMode.Write)
                Case CryptoAction.ActionDecrypt ' Decrypt
                    csEncrypt = _
                    New CryptoStream(fsOutput, _
                    AlgRijndael.CreateDecryptor(bytKey, bytIV), _
                    CryptoStreamMode.Write)
            End Select
            ' The file goes through in blocks of the buffer's size, so no length is too large for memory
            intBytesInCurrentBlock = fsInput.Read(bytBuffer, 0, bytBuffer.Length)
            Do While intBytesInCurrentBlock > 0
                csEncrypt.Write(bytBuffer, 0, intBytesInCurrentBlock)
                intBytesInCurrentBlock = fsInput.Read(bytBuffer, 0, bytBuffer.Length)
            Loop
            csEncrypt.Close()

            ' Close the streams
            fsInput.Close()
            fsOutput.Close()

            ' Delete the original file
            If Direction = CryptoAction.ActionEncrypt Then
                Dim fi As New FileInfo(strInputFile)
                fi.Delete()
            End If


            If Direction = CryptoAction.ActionDecrypt Then
                Dim fi As New FileInfo(strInputFile)

                fi.Delete()
            End If
        Catch ex As Exception When Err.Number = 53
            MessageBox.Show("Please check to make sure the path and filenameare correct and if the file exists.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception  ' if other error (Ex, wrong password)  delete temp file
            If fsInput IsNot Nothing Then fsInput.Close()
            If fsOutput IsNot Nothing Then fsOutput.Close()

            If Direction = CryptoAction.ActionDecrypt Then

                Dim fi As New FileInfo(strOutputFile)
                fi.Delete()
                MessageBox.Show("Please check to make sure that you entered the correctpassword.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                Dim fi As New FileInfo(strOutputFile)
                fi.Delete()
                MessageBox.Show("This file cannot be encrypted.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)


            End If


        End Try

    End Sub

    Function TryEncryptOrDecryptFile(ByVal strInputFile As String, _
                                  ByVal strOutputFile As String, _
                                  ByVal Direction As CryptoAction, ByVal Pass As String) As Boolean

        Try
            ' Create the key and IV
            Dim bytKey() As Byte = CreateKey(Pass)
            Dim bytIV() As Byte = CreateIV(Pass)

            ' Open the input file
            fsInput = New FileStream(strInputFile, FileMode.Open, FileAccess.Read)
            ' Open the output file
            fsOutput = New FileStream(strOutputFile, _
                                      FileMode.OpenOrCreate, FileAccess.Write)
            fsOutput.SetLength(0)

            ' Declare variables for buffering data
            Dim bytBuffer() As Byte
            Dim intBytesInCurrentBlock As Integer

            ' Encryption stream
            Dim csEncrypt As CryptoStream = Nothing


            ' Setup the encryption objects
            Dim AlgRijndael As New RijndaelManaged()
            ReDim bytBuffer(4095)

            ' Determine if we will be Encrypting or Decrypting
            Select Case Direction
                Case CryptoAction.ActionEncrypt ' Encrypt
                    csEncrypt = _
                    New CryptoStream(fsOutput, _
                    AlgRijndael.CreateEncryptor(bytKey, bytIV), _
                    CryptoStreamMode.Write)
                Case CryptoAction.ActionDecrypt ' Decrypt
                    csEncrypt = _
                    New CryptoStream(fsOutput, _
                    AlgRijndael.CreateDecryptor(bytKey, bytIV), _
                    CryptoStreamMode.Write)
            End Select

            ' The file goes through in blocks of the buffer's size, so no length is too large for memory
            intBytesInCurrentBlock = fsInput.Read(bytBuffer, 0, bytBuffer.Length)
            Do While intBytesInCurrentBlock > 0
                csEncrypt.Write(bytBuffer, 0, intBytesInCurrentBlock)
                intBytesInCurrentBlock = fsInput.Read(bytBuffer, 0, bytBuffer.Length)
            Loop
            csEncrypt.Close()

            ' Close the streams
            fsInput.Close()
            fsOutput.Close()

            ' Delete the original file
            If Direction = CryptoAction.ActionEncrypt Then
                Dim fi As New FileInfo(strInputFile)
                fi.Delete()
            End If


            If Direction = CryptoAction.ActionDecrypt Then
                Dim fi As New FileInfo(strInputFile)

                fi.Delete()
            End If
        Catch ex As Exception When Err.Number = 53
            MessageBox.Show("Please check to make sure the path and filenameare correct and if the file exists.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Catch ex As Exception  ' if other error (Ex, wrong password)  delete temp file
            If fsInput IsNot Nothing Then fsInput.Close()
            If fsOutput IsNot Nothing Then fsOutput.Close()

            If Direction = CryptoAction.ActionDecrypt Then

                Dim fi As New FileInfo(strOutputFile)
                fi.Delete()
                MessageBox.Show("Please check to make sure that you entered the correctpassword.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else

                Dim fi As New FileInfo(strOutputFile)
                fi.Delete()
                MessageBox.Show("This file cannot be encrypted.", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)


            End If
            Return False
        End Try

        Return True


    End Function

End Class
