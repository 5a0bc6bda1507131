' Copies a single file or a whole directory from SourcePath into a folder under DestinationPath
' named after the source, reporting progress through the up delegate. QuickBack picks the route,
' sets TaskName to the source's last path segment, then runs the matching copy routine.
' SourcePath, DestinationPath and up must be set before QuickBack is called.
Imports System.IO

Public Class Quickbackup
Public SourcePath As String
Public DestinationPath As String
Public TaskName As String

Public up As UpdateQuickStatus
    Public Sub QuickBack()


        ' Anything that is not an existing directory, including a missing path, takes the file
        ' route.
        If Directory.Exists(SourcePath) = False Then

            Dim d As FileInfo = New FileInfo(SourcePath)
            TaskName = d.Name
            NormalFileCopy()


        Else
            Dim d As DirectoryInfo = New DirectoryInfo(SourcePath)
            TaskName = d.Name
            NormalDirectoryCopy()

        End If


    End Sub

    Private Sub NormalFileCopy()


        Try
            If Directory.Exists(DestinationPath) = False Then

                Directory.CreateDirectory(DestinationPath)


            End If
            Dim CompleteDestination As String
            CompleteDestination = DestinationPath & "\" & TaskName
            If Directory.Exists(CompleteDestination) = False Then
                Directory.CreateDirectory(CompleteDestination)
            End If
            ' The substring starts at the last separator and keeps it, so for C:\a\b.txt it yields
            ' \b.txt.
            CompleteDestination = CompleteDestination & "\" & SourcePath.Substring(SourcePath.LastIndexOf(Path.DirectorySeparatorChar), SourcePath.Length - SourcePath.LastIndexOf(Path.DirectorySeparatorChar))


            ' Listeners get TRANSFERRING first, then COMPLETE after the copy, or ERROR if any step
            ' throws.
            up.Invoke(Me, SyncStatus.TRANSFERRING)
            ' Passing True overwrites a file already at the target.
            My.Computer.FileSystem.CopyFile(SourcePath, CompleteDestination, True)
            up.Invoke(Me, SyncStatus.COMPLETE)
        Catch ex As Exception
            up.Invoke(Me, SyncStatus.ERROR)

        End Try

    End Sub


    Private Sub NormalDirectoryCopy()
        Try


            If Directory.Exists(DestinationPath) = False Then

                Directory.CreateDirectory(DestinationPath)


            End If

            Dim CompleteDestination As String
            ' The substring begins with a separator, so source C:\a\docs maps to
            ' DestinationPath\docs\docs.
            CompleteDestination = DestinationPath & "\" & TaskName & SourcePath.Substring(SourcePath.LastIndexOf(Path.DirectorySeparatorChar), SourcePath.Length - SourcePath.LastIndexOf(Path.DirectorySeparatorChar))
            If Directory.Exists(CompleteDestination) = False Then
                Directory.CreateDirectory(CompleteDestination)
            End If

            up.Invoke(Me, SyncStatus.TRANSFERRING)
            My.Computer.FileSystem.CopyDirectory(SourcePath, CompleteDestination, True)
            up.Invoke(Me, SyncStatus.COMPLETE)
        Catch ex As Exception
            up.Invoke(Me, SyncStatus.ERROR)

        End Try

    End Sub

End Class
