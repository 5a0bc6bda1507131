' Stand-in for the shell explorer tree/list controls library (ExplorerControls): a folder tree over
' the real file system (Desktop, with My Computer listing the drives) and a list linked to it that
' shows the folders and files of the tree's selected folder. Written from the callers in frmMain:
' only the members its designer and handlers use, plus a settable ExpTree.SelectedItem.
Imports System.Collections.Generic
Imports System.IO
Imports System.Windows.Forms

Namespace ExplorerControls

    ''' <summary>
    ''' ExpTree builds its nodes lazily: each new node holds a CShItem in its Tag and one untagged
    ''' placeholder child, which LoadChildren replaces with the real children the first time the
    ''' node opens; My Computer (empty Path) is filled from DriveInfo. Setting ExpList.ExplorerTree
    ''' registers the list with the tree. Each selection change, or setting SelectedItem when no
    ''' AfterSelect fires, calls RefreshList on every registered list, which rereads the folder from
    ''' disk. AddRow picks each cell by indexing its value array with ExpListColumnType, so that
    ''' enum's order must match the array's.
    ''' </summary>
    Public Enum ExpListColumnType
        Name
        Type
        Size
        DateModified
        DateCreated
        Path
    End Enum

    Public Enum ExpListView
        Details = 1 ' the value of View.Details
    End Enum

    ''' <summary>One item of the tree: a folder, a drive, the Desktop or My Computer (Path "").</summary>
    Public Class CShItem
        Private m_Path As String
        Private m_DisplayName As String
        Private m_IsNetworkDrive As Boolean
        Private m_IsSystem As Boolean

        ''' <summary>A folder given by its path; IsSystem follows its System attribute (never for a drive root).</summary>
        Public Sub New(ByVal path As String)
            Dim info As New DirectoryInfo(path)
            m_Path = info.FullName
            m_DisplayName = info.Name
            If info.Parent IsNot Nothing AndAlso info.Exists Then
                m_IsSystem = (info.Attributes And FileAttributes.System) = FileAttributes.System
            End If
        End Sub

        Private Sub New(ByVal path As String, ByVal displayName As String, ByVal isNetworkDrive As Boolean)
            m_Path = path
            m_DisplayName = displayName
            m_IsNetworkDrive = isNetworkDrive
        End Sub

        Friend Shared Function Desktop() As CShItem
            Return New CShItem(DesktopDirectoryPath, "Desktop", False)
        End Function

        Friend Shared Function MyComputer() As CShItem
            Return New CShItem("", "My Computer", False)
        End Function

        Friend Shared Function FromDrive(ByVal d As DriveInfo) As CShItem
            Return New CShItem(d.Name, d.Name, d.DriveType = DriveType.Network)
        End Function

        ''' <summary>The desktop folder; where it does not exist (as on Linux) the user's home.</summary>
        Public Shared ReadOnly Property DesktopDirectoryPath() As String
            Get
                Dim p As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                If p <> "" AndAlso Directory.Exists(p) Then Return p
                Return Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
            End Get
        End Property

        Public ReadOnly Property Path() As String
            Get
                Return m_Path
            End Get
        End Property

        Public ReadOnly Property DisplayName() As String
            Get
                Return m_DisplayName
            End Get
        End Property

        Public ReadOnly Property IsNetworkDrive() As Boolean
            Get
                Return m_IsNetworkDrive
            End Get
        End Property

        Public ReadOnly Property IsSystem() As Boolean
            Get
                Return m_IsSystem
            End Get
        End Property
    End Class

    ''' <summary>Folder tree. Each node's Tag is its CShItem; children are read when a node opens.</summary>
    Public Class ExpTree
        Inherits TreeView

        Public Enum StartDir
            Desktop
        End Enum

        Private m_StartUpDirectory As StartDir = StartDir.Desktop
        Private m_Lists As New List(Of ExpList)
        Private m_AfterSelectSeen As Boolean

        Public Property AllowFolderRename As Boolean

        Public Sub New()
            BuildTree()
        End Sub

        Public Property StartUpDirectory() As StartDir
            Get
                Return m_StartUpDirectory
            End Get
            Set(ByVal value As StartDir)
                If value <> m_StartUpDirectory Then
                    m_StartUpDirectory = value
                    BuildTree()
                End If
            End Set
        End Property

        ''' <summary>The selected folder; the start node when nothing else is selected. Setting it
        ''' opens the tree down to that folder, selects it and refreshes the linked lists.</summary>
        Public Property SelectedItem() As CShItem
            Get
                Dim node As TreeNode = SelectedNode
                If node Is Nothing Then node = Nodes(0)
                Return CType(node.Tag, CShItem)
            End Get
            Set(ByVal value As CShItem)
                m_AfterSelectSeen = False
                SelectedNode = NodeFor(value)
                If Not m_AfterSelectSeen Then RefreshLists()
            End Set
        End Property

        Friend Sub AddList(ByVal list As ExpList)
            If Not m_Lists.Contains(list) Then m_Lists.Add(list)
        End Sub

        Friend Sub RemoveList(ByVal list As ExpList)
            m_Lists.Remove(list)
        End Sub

        Private Sub RefreshLists()
            For Each l As ExpList In m_Lists
                l.RefreshList()
            Next
        End Sub

        Private Sub BuildTree()
            Nodes.Clear()
            Dim root As TreeNode = NewNode(CShItem.Desktop())
            Nodes.Add(root)
            LoadChildren(root)
            root.Expand()
            SelectedItem = CType(root.Tag, CShItem)
        End Sub

        Private Shared Function NewNode(ByVal item As CShItem) As TreeNode
            Dim node As New TreeNode(item.DisplayName)
            node.Tag = item
            node.Nodes.Add(New TreeNode("")) ' placeholder so the node can be opened
            Return node
        End Function

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            LoadChildren(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            m_AfterSelectSeen = True
            MyBase.OnAfterSelect(e)
            RefreshLists()
        End Sub

        ''' <summary>Replaces the placeholder by the node's real children, once.</summary>
        Private Sub LoadChildren(ByVal node As TreeNode)
            If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Exit Sub
            node.Nodes.Clear()
            Dim item As CShItem = CType(node.Tag, CShItem)
            If item.Path = "" Then
                For Each d As DriveInfo In DriveInfo.GetDrives()
                    node.Nodes.Add(NewNode(CShItem.FromDrive(d)))
                Next
                Exit Sub
            End If
            If node.Parent Is Nothing Then node.Nodes.Add(NewNode(CShItem.MyComputer()))
            For Each dir As DirectoryInfo In ExpList.Folders(item.Path, False)
                node.Nodes.Add(NewNode(New CShItem(dir.FullName)))
            Next
        End Sub

        ''' <summary>The node of a folder: from the Desktop or the drive holding it, down its path.</summary>
        Private Function NodeFor(ByVal item As CShItem) As TreeNode
            Dim root As TreeNode = Nodes(0)
            LoadChildren(root)
            If item.Path = "" Then
                For Each n As TreeNode In root.Nodes
                    If CType(n.Tag, CShItem).Path = "" Then Return n
                Next
            End If
            If item.Path = CType(root.Tag, CShItem).Path Then Return root
            Dim target As String = Path.GetFullPath(item.Path)
            ' Start from the longest of the Desktop and the drives that holds the target.
            Dim start As TreeNode = Nothing
            Dim candidates As New List(Of TreeNode)
            candidates.Add(root)
            For Each n As TreeNode In root.Nodes
                If CType(n.Tag, CShItem).Path = "" Then
                    LoadChildren(n)
                    For Each d As TreeNode In n.Nodes
                        candidates.Add(d)
                    Next
                End If
            Next
            For Each n As TreeNode In candidates
                Dim p As String = CType(n.Tag, CShItem).Path
                If IsUnder(target, p) AndAlso (start Is Nothing OrElse p.Length > CType(start.Tag, CShItem).Path.Length) Then start = n
            Next
            If start Is Nothing Then Throw New ArgumentException("No folder of this tree holds " & item.Path)
            Dim node As TreeNode = start
            Dim rest As String = target.Substring(CType(start.Tag, CShItem).Path.Length)
            For Each part As String In rest.Split(New Char() {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                LoadChildren(node)
                Dim childPath As String = Path.Combine(CType(node.Tag, CShItem).Path, part)
                Dim child As TreeNode = Nothing
                For Each n As TreeNode In node.Nodes
                    If String.Equals(CType(n.Tag, CShItem).Path, childPath, PathComparison) Then child = n
                Next
                If child Is Nothing Then ' e.g. a hidden folder, which the tree does not list
                    child = NewNode(New CShItem(childPath))
                    node.Nodes.Add(child)
                End If
                node = child
            Next
            Return node
        End Function

        Private Shared ReadOnly Property PathComparison() As StringComparison
            Get
                If Path.DirectorySeparatorChar = "\"c Then Return StringComparison.OrdinalIgnoreCase
                Return StringComparison.Ordinal
            End Get
        End Property

        Private Shared Function IsUnder(ByVal target As String, ByVal folder As String) As Boolean
            If folder = "" Then Return False
            If String.Equals(target, folder, PathComparison) Then Return True
            Dim prefix As String = folder.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Return target.StartsWith(prefix, PathComparison)
        End Function
    End Class

    ''' <summary>A list column; ColumnType says which detail of an item its cells show.</summary>
    Public Class ExpListColumn
        Inherits ColumnHeader

        Public Property ColumnType As ExpListColumnType
        Public Property ExpList As ExpList
    End Class

    ''' <summary>The folders then files of the linked tree's selected folder (the drives for My Computer).</summary>
    Public Class ExpList
        Inherits ListView

        Private m_Tree As ExpTree
        Private m_ShowHiddenFiles As Boolean

        Public Property ExplorerTree() As ExpTree
            Get
                Return m_Tree
            End Get
            Set(ByVal value As ExpTree)
                If m_Tree IsNot Nothing Then m_Tree.RemoveList(Me)
                m_Tree = value
                If m_Tree IsNot Nothing Then m_Tree.AddList(Me)
                RefreshList()
            End Set
        End Property

        Public Property ShowHiddenFiles() As Boolean
            Get
                Return m_ShowHiddenFiles
            End Get
            Set(ByVal value As Boolean)
                If value <> m_ShowHiddenFiles Then
                    m_ShowHiddenFiles = value
                    RefreshList()
                End If
            End Set
        End Property

        Public Property ViewStyle() As ExpListView
            Get
                Return CType(View, ExpListView)
            End Get
            Set(ByVal value As ExpListView)
                View = CType(value, View)
            End Set
        End Property

        Public Sub RefreshList()
            BeginUpdate()
            Items.Clear()
            If m_Tree IsNot Nothing Then
                Dim folder As String = m_Tree.SelectedItem.Path
                If folder = "" Then
                    For Each d As DriveInfo In DriveInfo.GetDrives()
                        AddRow(d.Name, DriveTypeName(d.DriveType), "", "", "", d.Name)
                    Next
                Else
                    For Each dir As DirectoryInfo In Folders(folder, m_ShowHiddenFiles)
                        Dim type As String = "File Folder"
                        If (dir.Attributes And FileAttributes.System) = FileAttributes.System Then type = "System Folder"
                        AddRow(dir.Name, type, "", dir.LastWriteTime.ToString(), dir.CreationTime.ToString(), dir.FullName)
                    Next
                    For Each f As FileInfo In Files(folder, m_ShowHiddenFiles)
                        Dim type As String = "File"
                        If f.Extension.Length > 1 Then type = f.Extension.Substring(1).ToUpper() & " File"
                        Dim size As String = CStr(Math.Ceiling(f.Length / 1024.0)) & " KB"
                        AddRow(f.Name, type, size, f.LastWriteTime.ToString(), f.CreationTime.ToString(), f.FullName)
                    Next
                End If
            End If
            EndUpdate()
        End Sub

        ''' <summary>Adds a row whose cells follow the columns in their order, by ColumnType.</summary>
        Private Sub AddRow(ByVal name As String, ByVal type As String, ByVal size As String, ByVal modified As String, ByVal created As String, ByVal fullPath As String)
            Dim values() As String = {name, type, size, modified, created, fullPath} ' in ExpListColumnType order
            Dim row As New ListViewItem(name)
            For i As Integer = 0 To Columns.Count - 1
                Dim col As ExpListColumn = TryCast(Columns(i), ExpListColumn)
                Dim text As String = If(col Is Nothing, "", values(CInt(col.ColumnType)))
                If i = 0 Then row.Text = text Else row.SubItems.Add(text)
            Next
            Items.Add(row)
        End Sub

        Private Shared Function DriveTypeName(ByVal t As DriveType) As String
            Select Case t
                Case DriveType.Network : Return "Network Drive"
                Case DriveType.CDRom : Return "CD Drive"
                Case DriveType.Removable : Return "Removable Disk"
                Case Else : Return "Local Disk"
            End Select
        End Function

        ''' <summary>Sub-folders sorted by name, hidden ones only if asked; none if the folder can't be read.</summary>
        Friend Shared Function Folders(ByVal folder As String, ByVal showHidden As Boolean) As List(Of DirectoryInfo)
            Return Entries(Of DirectoryInfo)(folder, showHidden)
        End Function

        Private Shared Function Files(ByVal folder As String, ByVal showHidden As Boolean) As List(Of FileInfo)
            Return Entries(Of FileInfo)(folder, showHidden)
        End Function

        Private Shared Function Entries(Of T As FileSystemInfo)(ByVal folder As String, ByVal showHidden As Boolean) As List(Of T)
            Dim list As New List(Of T)
            Try
                For Each e As FileSystemInfo In New DirectoryInfo(folder).GetFileSystemInfos()
                    If TypeOf e Is T AndAlso (showHidden OrElse (e.Attributes And FileAttributes.Hidden) = 0) Then list.Add(CType(e, T))
                Next
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
            list.Sort(Function(a, b) String.Compare(a.Name, b.Name, StringComparison.CurrentCultureIgnoreCase))
            Return list
        End Function
    End Class

End Namespace
