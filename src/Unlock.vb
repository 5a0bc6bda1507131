Imports System.IO
''' <summary>
''' Unlocks a drive locked by Lock: finds the lock folder (where the unlock handler looks for
''' pF\p), decrypts the files when asked, moves the entries back to the drive's root and
''' removes pF and the lock folder.
''' </summary>
Public Class Unlock
    Public Function UnLockDisk(ByVal driveLetter As String) As Boolean
        Try
            Dim lockFolder As String = FindLockFolder(driveLetter)
            If lockFolder = "" Then Return False
            Return MoveBack(driveLetter, lockFolder)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function UnLockDiskWithEncryption(ByVal driveLetter As String, ByVal password As String, ByVal algorithm As String) As Boolean
        Try
            ' Lock encrypts with RijndaelManaged_Encryption, the project's only file cipher, so
            ' both names the handler passes are decrypted through it.
            Dim lockFolder As String = FindLockFolder(driveLetter)
            If lockFolder = "" Then Return False
            ' Decrypt in the lock folder first, so a failure leaves the drive locked
            For Each entry As String In Directory.GetFileSystemEntries(lockFolder)
                If Path.GetFileName(entry).ToLower = "pf" Then Continue For
                If File.Exists(entry) Then
                    If Not DecryptFile(entry, password) Then Return False
                Else
                    For Each fl As String In Directory.GetFiles(entry, "*", SearchOption.AllDirectories)
                        If Not DecryptFile(fl, password) Then Return False
                    Next fl
                End If
            Next entry
            Return MoveBack(driveLetter, lockFolder)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The folder that holds pF\p, searched in the unlock handler's order; "" when none.
    ''' </summary>
    Private Function FindLockFolder(ByVal driveLetter As String) As String
        Dim root As String = Lock.DriveRoot(driveLetter)
        Dim places() As String = { _
            root & "recycler" & Lock.LOCK_SUFFIX & "\" & Lock.LOCK_NAME & Lock.LOCK_SUFFIX, _
            root & Lock.LOCK_NAME & Lock.LOCK_SUFFIX, _
            root & "recycler\" & Lock.LOCK_NAME, _
            root & Lock.LOCK_NAME, _
            root & "recycler\" & Lock.LOCK_NAME & Lock.LOCK_SUFFIX}
        For Each place As String In places
            If File.Exists(place & "\pF\p") Then Return place
        Next place
        Return ""
    End Function

    ''' <summary>
    ''' Moves every entry of the lock folder but pF back to the root, then removes pF and the
    ''' (then empty) lock folder.
    ''' </summary>
    Private Function MoveBack(ByVal driveLetter As String, ByVal lockFolder As String) As Boolean
        Dim root As String = Lock.DriveRoot(driveLetter)
        For Each fsi As FileSystemInfo In New DirectoryInfo(lockFolder).GetFileSystemInfos()
            If fsi.Name.ToLower = "pf" Then Continue For
            Dim target As String = root & fsi.Name
            If TypeOf fsi Is DirectoryInfo Then
                CType(fsi, DirectoryInfo).MoveTo(target)
            Else
                CType(fsi, FileInfo).MoveTo(target)
            End If
        Next fsi
        Directory.Delete(lockFolder & "\pF", True)
        Directory.Delete(lockFolder, False)
        Return True
    End Function

    Private Function DecryptFile(ByVal fileName As String, ByVal password As String) As Boolean
        If Not fileName.EndsWith(".Encrypted") Then Return True
        Dim ob As New RijndaelManaged_Encryption
        Return ob.TryEncryptOrDecryptFile(fileName, fileName.Substring(0, fileName.Length - ".Encrypted".Length), RijndaelManaged_Encryption.CryptoAction.ActionDecrypt, password)
    End Function

End Class
