Imports System.Timers
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Collections.Specialized
Imports Microsoft.Win32
Imports System.Windows.Forms
''' <summary>
''' Keeps a source and a destination folder in step, either one way or two ways. The entry point,
''' sync5, reads the public fields and reports through the up callback.
''' </summary>
Public Class hotSync
    ''' <summary>
    ''' Tolerance in seconds for write times. A destination file newer than its source by 0 to 15
    ''' seconds counts as in step. A destination that is older, or newer by more than 15 seconds, is
    ''' treated as changed.
    ''' </summary>
    Const NB_SECOND_SLACK As Integer = 15
    Public _source As String
    Public _Destination As String
    Public _action As String
    ''' <summary>
    ''' Only the exact strings "UniDirection" and "BiDirection" are acted on by sync5. Any other
    ''' value makes sync5 do nothing and send no status.
    ''' </summary>
    Public _Direction As String
    Public _HotSyncDate As String
    Public _HotSyncTime As String
    Public _id As Integer
    Public _status As String
    Public thread As Thread
    ''' <summary>
    ''' Receives this instance plus a SyncStatus value: TRANSFERRING once per source entry, ERROR on
    ''' failures, and COMPLETE at the end of sync5.
    ''' </summary>
    Public up As UpdateStatus
    Public Sub sync5()
        Try
            Dim src, dst, sas As String
            Dim yes As Boolean
            Dim de As DirectoryInfo
            Dim dec As Boolean
            Dim desc As Boolean
            src = _source
            dst = _Destination
            ' checkdrive is true only when the path is exactly a drive root such as "E:\", so
            ' these flags tell whether each side is a whole drive.
            dec = checkdrive(dst)
            desc = checkdrive(src)
            sas = ""
            If dec And Not desc Then
                ' Destination is a drive root and source is not, so the source folder's name is
                ' appended below. For example "C:\Data" to "E:\" syncs into "E:\Data".
                sas = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)

            Else
                ' Compares the last path segments. For a drive root that segment is empty, because
                ' its last backslash is its final character.
                If src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1) <> dst.Substring(dst.LastIndexOf(Path.DirectorySeparatorChar) + 1, dst.Length - dst.LastIndexOf(Path.DirectorySeparatorChar) - 1) Then
                    If _Direction = "BiDirection" Then
                        ' BiDirection with differently named folders goes through Bisync, which
                        ' nests each folder inside the other, so no name is appended here.
                        yes = True
                    Else
                        ' UniDirection with different names copies into a subfolder named after
                        ' the source. For example "C:\Data" to "D:\Backup" becomes
                        ' "D:\Backup\Data".
                        sas = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
                    End If
                Else
                    If desc And dec Then
                        ' Same last segment on both sides, which here means two drive roots, so
                        ' the folders are used as given.
                        sas = ""
                    Else
                        If src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1) = dst.Substring(dst.LastIndexOf(Path.DirectorySeparatorChar) + 1, dst.Length - dst.LastIndexOf(Path.DirectorySeparatorChar) - 1) Then
                            ' Same folder name on both sides, for example "C:\Data" and "D:\Data",
                            ' so BiDirection later merges them directly with sync1.
                            yes = False
                            sas = ""
                        Else


                            sas = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
                        End If

                    End If
                End If
            End If
            If sas = "" Then
            Else
                dst = dst + "\" + sas
            End If

            If _Direction = "UniDirection" Then

                Dim d, s As DirectoryInfo
                s = New DirectoryInfo(src)
                d = New DirectoryInfo(dst)
                sync2(s, d)
                ' sync2 catches its own exceptions and returns, so COMPLETE is sent here even
                ' after sync2 has reported ERROR.
                up.Invoke(Me, SyncStatus.COMPLETE)
            ElseIf _Direction = "BiDirection" Then
                Dim d, s As DirectoryInfo
                If yes Then

                    ' Despite the variable names, d holds the source and s the destination. Bisync
                    ' receives them in source, destination order.
                    d = New DirectoryInfo(src)
                    s = New DirectoryInfo(dst)
                    Bisync(d, s)
                    up.Invoke(Me, SyncStatus.COMPLETE)
                Else
                    de = New DirectoryInfo(src)
                    s = New DirectoryInfo(dst)
                    sync1(de, s)
                    up.Invoke(Me, SyncStatus.COMPLETE)
                End If
            End If
        Catch ex As Exception
            ' Reached by failures outside the sync routines' own handlers, such as a null path in
            ' the segment arithmetic above.
            up.Invoke(Me, SyncStatus.ERROR)

        End Try
    End Sub


    ''' <summary>
    ''' Two-way merge of two folders matched entry by entry on name. The newer side of each file
    ''' wins, with the slack applied, and entries found on only one side are copied to the other.
    ''' Recurses into subfolders.
    ''' </summary>
    Public Sub sync1(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo)
        If srcDir.Exists = False Then
            ' A missing source shows a dialog and returns without any callback. sync5 still sends
            ' COMPLETE afterwards.
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            Dim cn1 As String
            Dim src As String
            cn1 = dstdir.FullName
            src = srcDir.FullName

            If dstdir.Exists = False Then
                ' Creating the destination first lets the recursive call for a new subfolder fill
                ' it.
                dstdir.Create()
            End If
            Try
                Dim gg, gg1 As FileSystemInfo()
                Dim dstMap, tempList As IDictionary
                Dim dstItem, item, dstMaptemp As FileSystemInfo


                gg = srcDir.GetFileSystemInfos
                gg1 = dstdir.GetFileSystemInfos
                ' HybridDictionary built this way compares keys case-sensitively, so "a.txt" and
                ' "A.TXT" do not match each other.
                dstMap = New HybridDictionary()
                tempList = New HybridDictionary()

                ' Every destination entry goes into dstMap. Matched names are removed as the
                ' source is walked, so what remains afterwards exists only in the destination.
                For Each dstItem In gg1
                    dstMap.Item(dstItem.Name) = dstItem
                Next
                For Each item In gg
                    tempList.Item(item.Name) = item
                Next
                For Each item In gg
                    Dim dstItemFile As FileInfo
                    up.Invoke(Me, SyncStatus.TRANSFERRING)


                    If TypeOf item Is FileInfo Then
                        Dim xxxx As Double
                        Dim tstamp As Boolean = False
                        Dim tstampUpdate As Boolean = False
                        If dstMap.Contains(item.Name) = True Then

                            tstamp = True

                            dstMaptemp = dstMap.Item(item.Name)

                            ' Positive means the destination file is newer. For example, a source
                            ' at 10:00:00 and a destination at 10:00:20 give 20.
                            Dim diffInSeconds As Double = dstMaptemp.LastWriteTimeUtc.Subtract(item.LastWriteTimeUtc).TotalSeconds



                            ' With slack 15, a diff of -10 or 20 triggers a copy, while a diff of
                            ' 0 or 10 leaves the pair alone.
                            If ((diffInSeconds < 0) Or (diffInSeconds > NB_SECOND_SLACK)) Then
                                tstampUpdate = True
                                xxxx = diffInSeconds
                            Else
                                xxxx = 0

                            End If

                            dstMap.Remove(item.Name)
                        End If
                        ' True when the file is missing from the destination, or present but
                        ' outside the tolerance.
                        If Not (tstamp And Not tstampUpdate) Then

                            Try
                                ' Clears read-only on the destination copy so that CopyTo with
                                ' overwrite can replace it.
                                If ((tstamp) AndAlso (dstMaptemp.Attributes And FileAttributes.[ReadOnly]) <> 0) Then
                                    dstItemFile = dstMaptemp

                                    dstItemFile.Attributes = dstItemFile.Attributes And Not FileAttributes.[ReadOnly]
                                End If
                                If (tstamp) And (tstampUpdate) Then

                                    ' Negative diff: the destination is older, so the source
                                    ' overwrites it. Positive diff above the slack: the
                                    ' destination is newer, so it is copied back over the source.
                                    If (xxxx < 0) Then
                                        Dim fff As FileInfo
                                        fff = item
                                        fff.CopyTo(cn1 + "\" + item.Name, True)
                                    ElseIf (xxxx > 0) Then
                                        Dim aalley As FileInfo
                                        aalley = dstMaptemp
                                        aalley.CopyTo(src + "\" + dstMaptemp.Name, True)
                                    Else : End If

                                End If
                                If (tstamp = False) Then
                                    Dim fff As FileInfo
                                    fff = item
                                    fff.CopyTo(cn1 + "\" + item.Name, True)
                                End If


                            Catch ex As System.Exception
                                ' A failed file is reported and the loop moves on to the next
                                ' entry.
                                up.Invoke(Me, SyncStatus.ERROR)
                            End Try
                        Else : End If

                    ElseIf TypeOf item Is DirectoryInfo Then
                        sync1(CType(item, DirectoryInfo), New DirectoryInfo(cn1 + "\" + item.Name))

                        ' Removed so that the subfolder, which the recursive call has just synced,
                        ' is not copied back as destination-only.
                        dstMap.Remove(item.Name)
                    End If

                Next

                Dim ex0 As IDictionaryEnumerator
                ex0 = dstMap.GetEnumerator
                Do While ex0.MoveNext
                    Dim dstItemPair As DictionaryEntry
                    dstItemPair = ex0.Current
                    If TypeOf dstItemPair.Value Is FileInfo Then

                        Dim dstItem3 As FileInfo
                        dstItem3 = CType(dstItemPair.Value, FileInfo)
                        Try
                            If ((dstItem3.Attributes And FileAttributes.[ReadOnly]) <> 0) Then

                                dstItem3.Attributes = dstItem3.Attributes And Not FileAttributes.[ReadOnly]
                            End If
                            ' A file that exists only in the destination is copied into the source
                            ' folder, overwriting nothing, since no source entry has that name.
                            dstItem3.CopyTo(src + "\" + dstItem3.Name, True)

                        Catch ex As System.Exception

                            ' In this pass failures show a dialog instead of sending ERROR.
                            MessageBox.Show("Error occured" + ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Try
                    ElseIf TypeOf dstItemPair.Value Is DirectoryInfo Then
                        If (CType(dstItemPair.Value, DirectoryInfo).Exists) Then

                            ' src has no trailing separator, so CopyDir2 recreates the folder
                            ' under its own name inside src.
                            CopyDir2(CType(dstItemPair.Value, DirectoryInfo).FullName, src)
                        End If
                    End If
                Loop

            Catch ex As System.Exception
                up.Invoke(Me, SyncStatus.ERROR)


            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies a whole folder tree. When Dst lacks a trailing separator, Src's last segment is
    ''' appended. For example, CopyDir2("D:\B\Sub", "C:\A") copies into "C:\A\Sub\".
    ''' </summary>
    Sub CopyDir2(ByVal Src As String, ByVal Dst As String)

        ' When Dst already ends with the separator it is used unchanged, so the entries of Src
        ' land directly in Dst.
        If Microsoft.VisualBasic.Right(Dst, 1) <> System.IO.Path.DirectorySeparatorChar Then


            Dim ab As String
            ab = Src.Substring(Src.LastIndexOf(Path.DirectorySeparatorChar) + 1, Src.Length - Src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            Dst = Dst + System.IO.Path.DirectorySeparatorChar
            Dst = Dst + ab + System.IO.Path.DirectorySeparatorChar

        End If
        copyDir3(Src, Dst)

    End Sub
    ''' <summary>
    ''' Recursive copy that overwrites existing files. Any exception ends the copy of the current
    ''' folder's remaining entries and sends ERROR.
    ''' </summary>
    Private Sub copyDir3(ByVal Src As String, ByVal Dst As String)
        Dim Files() As String

        ' Get Files & Copy
        Try


            Files = System.IO.Directory.GetFileSystemEntries(Src)

            ' If Destination Folder Does Not Exits then  Create It
            If Not System.IO.Directory.Exists(Dst) Then
                System.IO.Directory.CreateDirectory(Dst)
            End If
            ' Adds a separator after the creation check, so file names can be appended directly.
            Dst = Dst + System.IO.Path.DirectorySeparatorChar

            For Each Element As String In Files
                ' Sub Directories
                If System.IO.Directory.Exists(Element) Then
                    copyDir3(Element, Dst + System.IO.Path.GetFileName(Element))

                Else
                    ' Files in Directory
                    System.IO.File.Copy(Element, Dst + System.IO.Path.GetFileName(Element), True)

                End If

            Next
        Catch ex As System.Exception
            up.Invoke(Me, SyncStatus.ERROR)

        End Try

    End Sub
    ''' <summary>
    ''' Matches DriveInfo.Name, which has the form "C:\", against the upper-cased input. "c:\"
    ''' matches, while "C:" or "C:\Data" do not.
    ''' </summary>
    Public Function checkdrive(ByVal drname As String) As Boolean
        Dim mydrives() As DriveInfo = DriveInfo.GetDrives

        Dim d As DriveInfo
        For Each d In mydrives
            If d.Name.ToString = drname.ToUpper.ToString Then
                Return True
            End If
        Next d
        Return False
    End Function

    ''' <summary>
    ''' One-way copy. A source file is copied when it is missing from the destination or outside the
    ''' slack in either direction, so a source file also overwrites a destination that is newer by
    ''' more than 15 seconds. Destination-only entries are left untouched. Returns 1, or -1 after
    ''' sending ERROR.
    ''' </summary>
    Private Function sync2(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo)
        Try
            Dim dstdirname As String
            Dim gg, gg1 As FileSystemInfo()
            Dim dstMap As IDictionary
            Dim dstItem, item As FileSystemInfo


            dstdirname = dstdir.FullName

            If dstdir.Exists = False Then
                dstdir.Create()
            End If

            gg = srcDir.GetFileSystemInfos
            gg1 = dstdir.GetFileSystemInfos

            dstMap = New HybridDictionary()

            For Each dstItem In gg1
                dstMap.Item(dstItem.Name) = dstItem
            Next


            For Each item In gg
                Dim dstItemFile As FileInfo
                up.Invoke(Me, SyncStatus.TRANSFERRING)

                If TypeOf item Is FileInfo Then
                    Dim tstamp As Boolean = False
                    Dim tstampUpdate As Boolean = False
                    If dstMap.Contains(item.Name) = True Then
                        tstamp = True
                        dstItem = dstMap.Item(item.Name)

                        Dim diffInSeconds As Double = dstItem.LastWriteTimeUtc.Subtract(item.LastWriteTimeUtc).TotalSeconds
                        ' Same test as in sync1, but every out-of-tolerance case copies source to
                        ' destination.
                        If ((diffInSeconds < 0) Or (diffInSeconds > NB_SECOND_SLACK)) Then
                            tstampUpdate = True
                        End If
                        dstMap.Remove(item.Name)
                    End If
                    If Not (tstamp And Not tstampUpdate) Then

                        Try


                            If (tstamp) AndAlso (dstItem.Attributes And FileAttributes.[ReadOnly]) <> 0 Then
                                dstItemFile = dstItem

                                dstItemFile.Attributes = dstItemFile.Attributes And Not FileAttributes.[ReadOnly]
                            End If

                            CType(item, FileInfo).CopyTo(dstdirname + "\" + item.Name, True)
                        Catch ex As System.Exception
                            ' Per-file failures show a dialog and the loop continues with the next
                            ' entry.
                            MessageBox.Show("Error eccured" + ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Try
                    Else : End If
                ElseIf TypeOf item Is DirectoryInfo Then
                    sync2(CType(item, DirectoryInfo), New DirectoryInfo(dstdirname + "\" + item.Name))
                    ' Remains from the shared matching pattern. dstMap is not read after this
                    ' loop.
                    dstMap.Remove(item.Name)
                End If
            Next

            Return 1
        Catch ex As System.Exception
            up.Invoke(Me, SyncStatus.ERROR)
            Return -1

        End Try


    End Function

    ''' <summary>
    ''' Two passes of bisync1 nest each folder inside the other. For example, "C:\Data" with
    ''' "D:\Backup" merges C:\Data with D:\Backup\Data, then D:\Backup with C:\Data\Backup.
    ''' </summary>
    Public Sub Bisync(ByVal srcDir1 As DirectoryInfo, ByVal dstdir1 As DirectoryInfo)
        If srcDir1.Exists = False Then
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Dim s, d As String
            Dim it As DirectoryInfo
            Dim sas, das As String
            d = dstdir1.FullName
            s = srcDir1.FullName
            sas = s.Substring(s.LastIndexOf(Path.DirectorySeparatorChar) + 1, s.Length - s.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            das = d.Substring(d.LastIndexOf(Path.DirectorySeparatorChar) + 1, d.Length - d.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            Dim dda As DirectoryInfo = New DirectoryInfo(s)
            it = New DirectoryInfo(d + "\" + sas)

            ' das is passed as the skip name, so C:\Data\Backup, the second pass's target, is not
            ' walked in the first pass.
            bisync1(dda, it, das)
            dda = New DirectoryInfo(d)
            it = New DirectoryInfo(s + "\" + das)
            ' sas is the skip name here, which keeps the first pass's target D:\Backup\Data out of
            ' this pass.
            bisync1(dda, it, sas)
        End If
    End Sub

    ''' <summary>
    ''' Same merge rules as sync1, except that a top-level subfolder named sa is skipped, and
    ''' failures send ERROR without a dialog.
    ''' </summary>
    Public Sub bisync1(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo, ByVal sa As String)
        If srcDir.Exists = False Then
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            Dim cn1 As String
            Dim src As String
            cn1 = dstdir.FullName
            src = srcDir.FullName
            If dstdir.Exists = False Then
                dstdir.Create()
            End If
            Try
                Dim gg, gg1 As FileSystemInfo()
                Dim dstMap, tempList As IDictionary
                Dim dstItem, item, dstMaptemp As FileSystemInfo

                gg = srcDir.GetFileSystemInfos
                gg1 = dstdir.GetFileSystemInfos
                dstMap = New HybridDictionary()
                tempList = New HybridDictionary()

                For Each dstItem In gg1
                    dstMap.Item(dstItem.Name) = dstItem
                Next
                For Each item In gg
                    tempList.Item(item.Name) = item
                Next
                For Each item In gg
                    Dim dstItemFile As FileInfo

                    up.Invoke(Me, SyncStatus.TRANSFERRING)

                    ' Pumps the UI message queue so a form stays responsive during a long walk on
                    ' the calling thread.
                    Application.DoEvents()
                    Application.DoEvents()

                    If TypeOf item Is FileInfo Then
                        Dim xxxx As Double
                        Dim tstamp As Boolean = False
                        Dim tstampUpdate As Boolean = False
                        If dstMap.Contains(item.Name) = True Then

                            tstamp = True

                            dstMaptemp = dstMap.Item(item.Name)

                            Dim diffInSeconds As Double = dstMaptemp.LastWriteTimeUtc.Subtract(item.LastWriteTimeUtc).TotalSeconds



                            If ((diffInSeconds < 0) Or (diffInSeconds > NB_SECOND_SLACK)) Then
                                tstampUpdate = True
                                xxxx = diffInSeconds
                            Else
                                xxxx = 0

                            End If

                            dstMap.Remove(item.Name)
                        End If
                        If Not (tstamp And Not tstampUpdate) Then

                            Try
                                If ((tstamp) AndAlso (dstMaptemp.Attributes And FileAttributes.[ReadOnly]) <> 0) Then
                                    dstItemFile = dstMaptemp

                                    dstItemFile.Attributes = dstItemFile.Attributes And Not FileAttributes.[ReadOnly]
                                End If
                                If (tstamp) And (tstampUpdate) Then

                                    If (xxxx < 0) Then
                                        Dim fff As FileInfo
                                        fff = item
                                        fff.CopyTo(cn1 + "\" + item.Name, True)
                                    ElseIf (xxxx > 0) Then
                                        Dim aalley As FileInfo
                                        aalley = dstMaptemp
                                        aalley.CopyTo(src + "\" + dstMaptemp.Name, True)
                                    Else : End If

                                End If
                                If (tstamp = False) Then
                                    Dim fff As FileInfo
                                    fff = item
                                    fff.CopyTo(cn1 + "\" + item.Name, True)
                                End If


                            Catch ex As System.Exception
                                up.Invoke(Me, SyncStatus.ERROR)
                            End Try
                        Else : End If

                    ElseIf TypeOf item Is DirectoryInfo Then

                        ' The skipped folder is still removed from dstMap so it is not copied
                        ' back. Recursive calls pass "" to every subfolder, so the skip applies
                        ' only at the top level.
                        If item.Name = sa Then
                            dstMap.Remove(item.Name)
                        Else
                            bisync1(CType(item, DirectoryInfo), New DirectoryInfo(cn1 + "\" + item.Name), "")
                            dstMap.Remove(item.Name)
                        End If
                    End If

                Next

                Dim ex0 As IDictionaryEnumerator
                ex0 = dstMap.GetEnumerator
                Do While ex0.MoveNext
                    Dim dstItemPair As DictionaryEntry
                    dstItemPair = ex0.Current
                    If TypeOf dstItemPair.Value Is FileInfo Then

                        Dim dstItem3 As FileInfo
                        dstItem3 = CType(dstItemPair.Value, FileInfo)
                        Try
                            If ((dstItem3.Attributes And FileAttributes.[ReadOnly]) <> 0) Then

                                dstItem3.Attributes = dstItem3.Attributes And Not FileAttributes.[ReadOnly]
                            End If
                            dstItem3.CopyTo(src + "\" + dstItem3.Name, True)

                        Catch ex As System.Exception
                            up.Invoke(Me, SyncStatus.ERROR)
                        End Try
                    ElseIf TypeOf dstItemPair.Value Is DirectoryInfo Then
                        If (CType(dstItemPair.Value, DirectoryInfo).Exists) Then

                            ' src has no trailing separator, so CopyDir2 recreates the folder
                            ' under its own name inside src.
                            CopyDir2(CType(dstItemPair.Value, DirectoryInfo).FullName, src)
                        End If
                    End If
                Loop

            Catch ex As System.Exception
                up.Invoke(Me, SyncStatus.ERROR)
            End Try
        End If
    End Sub


End Class
