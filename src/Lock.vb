Imports System.IO
''' <summary>
''' Locks a drive: moves the drive's top-level entries into the lock folder
''' "~~bp~~.{645FF040-5081-101B-9F08-00AA002F954E}" at its root and writes pF\p there
''' (line 1: the password as Encryption_decrypt encodes it, line 2: "NONE" or the algorithm).
''' With encryption every moved file is also encrypted with the password.
''' </summary>
Public Class Lock
    Friend Const LOCK_NAME As String = "~~bp~~"
    Friend Const LOCK_SUFFIX As String = ".{645FF040-5081-101B-9F08-00AA002F954E}"

    Public Function LockDisk(ByVal driveLetter As String, ByVal password As String) As Boolean
        Try
            Return LockDrive(driveLetter, password, "NONE") IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function LockDiskWithEncyption(ByVal driveLetter As String, ByVal password As String, ByVal algorithm As String) As Boolean
        Try
            ' The files are encrypted through RijndaelManaged_Encryption, the project's only file
            ' cipher.
            Dim moved As List(Of String) = LockDrive(driveLetter, password, algorithm)
            If moved Is Nothing Then Return False
            For Each entry As String In moved
                If File.Exists(entry) Then
                    If Not EncryptFile(entry, password) Then Return False
                ElseIf Directory.Exists(entry) Then
                    For Each fl As String In Directory.GetFiles(entry, "*", SearchOption.AllDirectories)
                        If Not EncryptFile(fl, password) Then Return False
                    Next fl
                End If
            Next entry
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Shared Function DriveRoot(ByVal driveLetter As String) As String
        Return driveLetter & ":\"
    End Function

    ''' <summary>
    ''' Creates the lock folder, writes pF\p (first, so that a lock cut short can still be
    ''' unlocked) and moves the top-level entries in. Returns the moved entries' new paths,
    ''' or Nothing when the drive already holds a lock folder.
    ''' </summary>
    Private Function LockDrive(ByVal driveLetter As String, ByVal password As String, ByVal lockType As String) As List(Of String)
        Dim root As String = DriveRoot(driveLetter)
        Dim lockFolder As String = root & LOCK_NAME & LOCK_SUFFIX
        If Directory.Exists(lockFolder) Then Return Nothing
        Directory.CreateDirectory(lockFolder & "\pF")
        Dim sw As StreamWriter = File.CreateText(lockFolder & "\pF\p")
        sw.WriteLine(Encryption_decrypt.encryption(password))
        sw.WriteLine(lockType)
        sw.Close()

        Dim moved As New List(Of String)
        For Each fsi As FileSystemInfo In New DirectoryInfo(root).GetFileSystemInfos()
            If (fsi.Attributes And FileAttributes.System) = FileAttributes.System Then Continue For
            If fsi.Name.ToLower = (LOCK_NAME & LOCK_SUFFIX).ToLower Then Continue For
            Dim target As String = lockFolder & "\" & fsi.Name
            If TypeOf fsi Is DirectoryInfo Then
                CType(fsi, DirectoryInfo).MoveTo(target)
            Else
                CType(fsi, FileInfo).MoveTo(target)
            End If
            moved.Add(target)
        Next fsi
        Return moved
    End Function

    Private Function EncryptFile(ByVal fileName As String, ByVal password As String) As Boolean
        Dim ob As New RijndaelManaged_Encryption
        Return ob.TryEncryptOrDecryptFile(fileName, fileName & ".Encrypted", RijndaelManaged_Encryption.CryptoAction.ActionEncrypt, password)
    End Function

End Class
