Imports System.Timers
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Collections.Specialized
Imports Microsoft.Win32
Imports System.Windows.Forms
''' <summary>
''' Keeps a source and a destination folder in step, either one way or two ways. The entry point,
''' Sync, reads the public fields and reports through the up callback.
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
    ''' Only the exact strings "UniDirection" and "BiDirection" are acted on by Sync. Any other
    ''' value makes Sync do nothing and send no status.
    ''' </summary>
    Public _Direction As String
    Public _HotSyncDate As String
    Public _HotSyncTime As String
    Public _id As Integer
    Public _status As String
    Public thread As Thread
    ''' <summary>
    ''' Receives this instance plus a SyncStatus value: TRANSFERRING once per source entry, ERROR on
    ''' failures, and COMPLETE at the end of Sync.
    ''' </summary>
    Public up As UpdateStatus
    Public Sub Sync()
        Try
            Dim src, dst, subFolder As String
            Dim nested As Boolean
            Dim dstIsDrive As Boolean
            Dim srcIsDrive As Boolean
            src = _source
            dst = _Destination
            ' checkdrive is true only when the path is exactly a drive root such as "E:\", so
            ' these flags tell whether each side is a whole drive.
            dstIsDrive = checkdrive(dst)
            srcIsDrive = checkdrive(src)
            subFolder = ""
            If dstIsDrive And Not srcIsDrive Then
                ' Destination is a drive root and source is not, so the source folder's name is
                ' appended below. For example "C:\Data" to "E:\" syncs into "E:\Data".
                subFolder = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)

            Else
                ' Compares the last path segments. For a drive root that segment is empty, because
                ' its last backslash is its final character.
                If src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1) <> dst.Substring(dst.LastIndexOf(Path.DirectorySeparatorChar) + 1, dst.Length - dst.LastIndexOf(Path.DirectorySeparatorChar) - 1) Then
                    If _Direction = "BiDirection" Then
                        ' BiDirection with differently named folders goes through Bisync, which
                        ' nests each folder inside the other, so no name is appended here.
                        nested = True
                    Else
                        ' UniDirection with different names copies into a subfolder named after
                        ' the source. For example "C:\Data" to "D:\Backup" becomes
                        ' "D:\Backup\Data".
                        subFolder = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
                    End If
                Else
                    If srcIsDrive And dstIsDrive Then
                        ' Same last segment on both sides, which here means two drive roots, so
                        ' the folders are used as given.
                        subFolder = ""
                    Else
                        If src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1) = dst.Substring(dst.LastIndexOf(Path.DirectorySeparatorChar) + 1, dst.Length - dst.LastIndexOf(Path.DirectorySeparatorChar) - 1) Then
                            ' Same folder name on both sides, for example "C:\Data" and "D:\Data",
                            ' so BiDirection later merges them directly with SyncBothWays.
                            nested = False
                            subFolder = ""
                        Else


                            subFolder = src.Substring(src.LastIndexOf(Path.DirectorySeparatorChar) + 1, src.Length - src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
                        End If

                    End If
                End If
            End If
            If subFolder = "" Then
            Else
                dst = dst + "\" + subFolder
            End If

            If _Direction = "UniDirection" Then

                Dim d, s As DirectoryInfo
                s = New DirectoryInfo(src)
                d = New DirectoryInfo(dst)
                SyncOneWay(s, d)
                ' SyncOneWay catches its own exceptions and returns, so COMPLETE is sent here even
                ' after SyncOneWay has reported ERROR.
                up.Invoke(Me, SyncStatus.COMPLETE)
            ElseIf _Direction = "BiDirection" Then
                Dim d, s As DirectoryInfo
                If nested Then

                    s = New DirectoryInfo(src)
                    d = New DirectoryInfo(dst)
                    Bisync(s, d)
                    up.Invoke(Me, SyncStatus.COMPLETE)
                Else
                    s = New DirectoryInfo(src)
                    d = New DirectoryInfo(dst)
                    SyncBothWays(s, d)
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
    Public Sub SyncBothWays(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo)
        If srcDir.Exists = False Then
            ' A missing source shows a dialog and returns without any callback. Sync still sends
            ' COMPLETE afterwards.
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            Dim dst As String
            Dim src As String
            dst = dstdir.FullName
            src = srcDir.FullName

            If dstdir.Exists = False Then
                ' Creating the destination first lets the recursive call for a new subfolder fill
                ' it.
                dstdir.Create()
            End If
            Try
                Dim srcItems, dstItems As FileSystemInfo()
                Dim dstMap As IDictionary
                Dim dstItem, item, dstMaptemp As FileSystemInfo


                srcItems = srcDir.GetFileSystemInfos
                dstItems = dstdir.GetFileSystemInfos
                ' HybridDictionary built this way compares keys case-sensitively, so "a.txt" and
                ' "A.TXT" do not match each other.
                dstMap = New HybridDictionary()

                ' Every destination entry goes into dstMap. Matched names are removed as the
                ' source is walked, so what remains afterwards exists only in the destination.
                For Each dstItem In dstItems
                    dstMap.Item(dstItem.Name) = dstItem
                Next
                For Each item In srcItems
                    Dim dstItemFile As FileInfo
                    up.Invoke(Me, SyncStatus.TRANSFERRING)


                    If TypeOf item Is FileInfo Then
                        Dim timeDiff As Double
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
                                timeDiff = diffInSeconds
                            Else
                                timeDiff = 0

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
                                    If (timeDiff < 0) Then
                                        Dim srcFile As FileInfo
                                        srcFile = item
                                        srcFile.CopyTo(dst + "\" + item.Name, True)
                                    ElseIf (timeDiff > 0) Then
                                        Dim dstFile As FileInfo
                                        dstFile = dstMaptemp
                                        dstFile.CopyTo(src + "\" + dstMaptemp.Name, True)
                                    Else : End If

                                End If
                                If (tstamp = False) Then
                                    Dim srcFile As FileInfo
                                    srcFile = item
                                    srcFile.CopyTo(dst + "\" + item.Name, True)
                                End If


                            Catch ex As System.Exception
                                ' A failed file is reported and the loop moves on to the next
                                ' entry.
                                up.Invoke(Me, SyncStatus.ERROR)
                            End Try
                        Else : End If

                    ElseIf TypeOf item Is DirectoryInfo Then
                        SyncBothWays(CType(item, DirectoryInfo), New DirectoryInfo(dst + "\" + item.Name))

                        ' Removed so that the subfolder, which the recursive call has just synced,
                        ' is not copied back as destination-only.
                        dstMap.Remove(item.Name)
                    End If

                Next

                Dim dstOnly As IDictionaryEnumerator
                dstOnly = dstMap.GetEnumerator
                Do While dstOnly.MoveNext
                    Dim dstItemPair As DictionaryEntry
                    dstItemPair = dstOnly.Current
                    If TypeOf dstItemPair.Value Is FileInfo Then

                        Dim dstOnlyFile As FileInfo
                        dstOnlyFile = CType(dstItemPair.Value, FileInfo)
                        Try
                            If ((dstOnlyFile.Attributes And FileAttributes.[ReadOnly]) <> 0) Then

                                dstOnlyFile.Attributes = dstOnlyFile.Attributes And Not FileAttributes.[ReadOnly]
                            End If
                            ' A file that exists only in the destination is copied into the source
                            ' folder, overwriting nothing, since no source entry has that name.
                            dstOnlyFile.CopyTo(src + "\" + dstOnlyFile.Name, True)

                        Catch ex As System.Exception

                            ' In this pass failures show a dialog instead of sending ERROR.
                            MessageBox.Show("Error occured" + ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Try
                    ElseIf TypeOf dstItemPair.Value Is DirectoryInfo Then
                        If (CType(dstItemPair.Value, DirectoryInfo).Exists) Then

                            ' src has no trailing separator, so CopyDir recreates the folder
                            ' under its own name inside src.
                            CopyDir(CType(dstItemPair.Value, DirectoryInfo).FullName, src)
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
    ''' appended. For example, CopyDir("D:\B\Sub", "C:\A") copies into "C:\A\Sub\".
    ''' </summary>
    Sub CopyDir(ByVal Src As String, ByVal Dst As String)

        ' When Dst already ends with the separator it is used unchanged, so the entries of Src
        ' land directly in Dst.
        If Microsoft.VisualBasic.Right(Dst, 1) <> System.IO.Path.DirectorySeparatorChar Then


            Dim folderName As String
            folderName = Src.Substring(Src.LastIndexOf(Path.DirectorySeparatorChar) + 1, Src.Length - Src.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            Dst = Dst + System.IO.Path.DirectorySeparatorChar
            Dst = Dst + folderName + System.IO.Path.DirectorySeparatorChar

        End If
        CopyDirEntries(Src, Dst)

    End Sub
    ''' <summary>
    ''' Recursive copy that overwrites existing files. Any exception ends the copy of the current
    ''' folder's remaining entries and sends ERROR.
    ''' </summary>
    Private Sub CopyDirEntries(ByVal Src As String, ByVal Dst As String)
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
                    CopyDirEntries(Element, Dst + System.IO.Path.GetFileName(Element))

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
    Private Function SyncOneWay(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo)
        Try
            Dim dstdirname As String
            Dim srcItems, dstItems As FileSystemInfo()
            Dim dstMap As IDictionary
            Dim dstItem, item As FileSystemInfo


            dstdirname = dstdir.FullName

            If dstdir.Exists = False Then
                dstdir.Create()
            End If

            srcItems = srcDir.GetFileSystemInfos
            dstItems = dstdir.GetFileSystemInfos

            dstMap = New HybridDictionary()

            For Each dstItem In dstItems
                dstMap.Item(dstItem.Name) = dstItem
            Next


            For Each item In srcItems
                Dim dstItemFile As FileInfo
                up.Invoke(Me, SyncStatus.TRANSFERRING)

                If TypeOf item Is FileInfo Then
                    Dim tstamp As Boolean = False
                    Dim tstampUpdate As Boolean = False
                    If dstMap.Contains(item.Name) = True Then
                        tstamp = True
                        dstItem = dstMap.Item(item.Name)

                        Dim diffInSeconds As Double = dstItem.LastWriteTimeUtc.Subtract(item.LastWriteTimeUtc).TotalSeconds
                        ' Same test as in SyncBothWays, but every out-of-tolerance case copies
                        ' source to destination.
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
                    SyncOneWay(CType(item, DirectoryInfo), New DirectoryInfo(dstdirname + "\" + item.Name))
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
    ''' Two passes of BisyncPass nest each folder inside the other. For example, "C:\Data" with
    ''' "D:\Backup" merges C:\Data with D:\Backup\Data, then D:\Backup with C:\Data\Backup.
    ''' </summary>
    Public Sub Bisync(ByVal srcDir1 As DirectoryInfo, ByVal dstdir1 As DirectoryInfo)
        If srcDir1.Exists = False Then
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Dim s, d As String
            Dim passDst As DirectoryInfo
            Dim srcName, dstName As String
            d = dstdir1.FullName
            s = srcDir1.FullName
            srcName = s.Substring(s.LastIndexOf(Path.DirectorySeparatorChar) + 1, s.Length - s.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            dstName = d.Substring(d.LastIndexOf(Path.DirectorySeparatorChar) + 1, d.Length - d.LastIndexOf(Path.DirectorySeparatorChar) - 1)
            Dim passSrc As DirectoryInfo = New DirectoryInfo(s)
            passDst = New DirectoryInfo(d + "\" + srcName)

            ' dstName is passed as the skip name, so C:\Data\Backup, the second pass's target, is
            ' not walked in the first pass.
            BisyncPass(passSrc, passDst, dstName)
            passSrc = New DirectoryInfo(d)
            passDst = New DirectoryInfo(s + "\" + dstName)
            ' srcName is the skip name here, which keeps the first pass's target D:\Backup\Data out
            ' of this pass.
            BisyncPass(passSrc, passDst, srcName)
        End If
    End Sub

    ''' <summary>
    ''' Same merge rules as SyncBothWays, except that a top-level subfolder named skipName is
    ''' skipped, and failures send ERROR without a dialog.
    ''' </summary>
    Public Sub BisyncPass(ByVal srcDir As DirectoryInfo, ByVal dstdir As DirectoryInfo, ByVal skipName As String)
        If srcDir.Exists = False Then
            MessageBox.Show("Source was not found", "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            Dim dst As String
            Dim src As String
            dst = dstdir.FullName
            src = srcDir.FullName
            If dstdir.Exists = False Then
                dstdir.Create()
            End If
            Try
                Dim srcItems, dstItems As FileSystemInfo()
                Dim dstMap As IDictionary
                Dim dstItem, item, dstMaptemp As FileSystemInfo

                srcItems = srcDir.GetFileSystemInfos
                dstItems = dstdir.GetFileSystemInfos
                dstMap = New HybridDictionary()

                For Each dstItem In dstItems
                    dstMap.Item(dstItem.Name) = dstItem
                Next
                For Each item In srcItems
                    Dim dstItemFile As FileInfo

                    up.Invoke(Me, SyncStatus.TRANSFERRING)

                    ' Pumps the UI message queue so a form stays responsive during a long walk on
                    ' the calling thread.
                    Application.DoEvents()
                    Application.DoEvents()

                    If TypeOf item Is FileInfo Then
                        Dim timeDiff As Double
                        Dim tstamp As Boolean = False
                        Dim tstampUpdate As Boolean = False
                        If dstMap.Contains(item.Name) = True Then

                            tstamp = True

                            dstMaptemp = dstMap.Item(item.Name)

                            Dim diffInSeconds As Double = dstMaptemp.LastWriteTimeUtc.Subtract(item.LastWriteTimeUtc).TotalSeconds



                            If ((diffInSeconds < 0) Or (diffInSeconds > NB_SECOND_SLACK)) Then
                                tstampUpdate = True
                                timeDiff = diffInSeconds
                            Else
                                timeDiff = 0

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

                                    If (timeDiff < 0) Then
                                        Dim srcFile As FileInfo
                                        srcFile = item
                                        srcFile.CopyTo(dst + "\" + item.Name, True)
                                    ElseIf (timeDiff > 0) Then
                                        Dim dstFile As FileInfo
                                        dstFile = dstMaptemp
                                        dstFile.CopyTo(src + "\" + dstMaptemp.Name, True)
                                    Else : End If

                                End If
                                If (tstamp = False) Then
                                    Dim srcFile As FileInfo
                                    srcFile = item
                                    srcFile.CopyTo(dst + "\" + item.Name, True)
                                End If


                            Catch ex As System.Exception
                                up.Invoke(Me, SyncStatus.ERROR)
                            End Try
                        Else : End If

                    ElseIf TypeOf item Is DirectoryInfo Then

                        ' The skipped folder is still removed from dstMap so it is not copied
                        ' back. Recursive calls pass "" to every subfolder, so the skip applies
                        ' only at the top level.
                        If item.Name = skipName Then
                            dstMap.Remove(item.Name)
                        Else
                            BisyncPass(CType(item, DirectoryInfo), New DirectoryInfo(dst + "\" + item.Name), "")
                            dstMap.Remove(item.Name)
                        End If
                    End If

                Next

                Dim dstOnly As IDictionaryEnumerator
                dstOnly = dstMap.GetEnumerator
                Do While dstOnly.MoveNext
                    Dim dstItemPair As DictionaryEntry
                    dstItemPair = dstOnly.Current
                    If TypeOf dstItemPair.Value Is FileInfo Then

                        Dim dstOnlyFile As FileInfo
                        dstOnlyFile = CType(dstItemPair.Value, FileInfo)
                        Try
                            If ((dstOnlyFile.Attributes And FileAttributes.[ReadOnly]) <> 0) Then

                                dstOnlyFile.Attributes = dstOnlyFile.Attributes And Not FileAttributes.[ReadOnly]
                            End If
                            dstOnlyFile.CopyTo(src + "\" + dstOnlyFile.Name, True)

                        Catch ex As System.Exception
                            up.Invoke(Me, SyncStatus.ERROR)
                        End Try
                    ElseIf TypeOf dstItemPair.Value Is DirectoryInfo Then
                        If (CType(dstItemPair.Value, DirectoryInfo).Exists) Then

                            ' src has no trailing separator, so CopyDir recreates the folder
                            ' under its own name inside src.
                            CopyDir(CType(dstItemPair.Value, DirectoryInfo).FullName, src)
                        End If
                    End If
                Loop

            Catch ex As System.Exception
                up.Invoke(Me, SyncStatus.ERROR)
            End Try
        End If
    End Sub


End Class
