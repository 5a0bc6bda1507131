' Describes one scheduled backup job and carries it out: the schedule fields are plain strings
' kept for other code, while Startbackup stamps startDateTime and runs Backup on a background
' thread. Backup copies a source file or folder into a subfolder of DestinationPath and reports
' through delegateUpdateStatus, first TRANSFERRING, then COMPLETE or BakupERROR. The delegate must
' be assigned before Startbackup, since Backup calls it with no null check, and it runs on the
' worker thread.
Imports System.IO
Imports System.Threading

<Serializable()> _
Public Class BackupItem
    ''' <summary>
    ''' Job number; Startbackup also uses it to name the worker thread, e.g. 5 gives "tr5".
    ''' </summary>
    Private __slno As Integer
    Public Property slno() As Integer
        Get
            Return __slno
        End Get
        Set(ByVal value As Integer)
            __slno = value
        End Set
    End Property
    Private __SourcePath As String
    Public Property SourcePath() As String
        Get
            Return __SourcePath
        End Get
        Set(ByVal value As String)
            __SourcePath = value
        End Set
    End Property

    Private __DestinationPath As String
    Public Property DestinationPath() As String
        Get
            Return __DestinationPath
        End Get
        Set(ByVal value As String)
            __DestinationPath = value
        End Set
    End Property
    Private __FrequncyType As String
    Public Property FrequncyType() As String
        Get
            Return __FrequncyType
        End Get
        Set(ByVal value As String)
            __FrequncyType = value
        End Set
    End Property
    Private __Daily As String
    Public Property Daily() As String
        Get
            Return __Daily
        End Get
        Set(ByVal value As String)
            __Daily = value
        End Set
    End Property
    Private __WeekDays As String
    Public Property WeekDays() As String
        Get
            Return __WeekDays
        End Get
        Set(ByVal value As String)
            __WeekDays = value
        End Set
    End Property
    Private __Monthly As String
    Public Property Monthly() As String
        Get
            Return __Monthly
        End Get
        Set(ByVal value As String)
            __Monthly = value
        End Set
    End Property
    Private __AfterDay As String
    Public Property AfterDay() As String
        Get
            Return __AfterDay
        End Get
        Set(ByVal value As String)
            __AfterDay = value
        End Set
    End Property
    Private __SelectedDate As String
    Public Property SelectedDate() As String
        Get
            Return __SelectedDate
        End Get
        Set(ByVal value As String)
            __SelectedDate = value
        End Set
    End Property
    Private __Rundate As String
    Public Property Rundate() As String
        Get
            Return __Rundate
        End Get
        Set(ByVal value As String)
            __Rundate = value
        End Set
    End Property
    Private __RunTime As String
    Public Property RunTime() As String
        Get
            Return __RunTime
        End Get
        Set(ByVal value As String)
            __RunTime = value
        End Set
    End Property
    Private __Status As String
    ''' <summary>
    ''' Receives this item and a BackupStatus value on the backup thread, so a handler that touches
    ''' UI controls must marshal the call itself.
    ''' </summary>
    Public delegateUpdateStatus As updateStatusAdvance
    Private thread As Thread
    ''' <summary>
    ''' Returns at once; being a background thread, the copy does not keep the process alive if the
    ''' application exits mid-copy.
    ''' </summary>
    Public Sub Startbackup()
        startDateTime = Date.Now
        Dim ts As ThreadStart = New ThreadStart(AddressOf Backup)
        thread = New Thread(ts)
        thread.IsBackground = True
        thread.Name = "tr" & slno.ToString
        thread.Start()
    End Sub
    Public Sub Backup()
        Dim Name As String
        ' Name is the last path segment, read as a directory name if that directory exists and
        ' otherwise as a file name, e.g. "C:\data\a.txt" gives "a.txt".
        If Directory.Exists(Me.SourcePath) = False Then
            Dim filnfo As New FileInfo(Me.SourcePath)
            Name = filnfo.Name
        Else
            Dim dirinfo As New DirectoryInfo(Me.SourcePath)
            Name = dirinfo.Name
        End If

        Try
            If Directory.Exists(Me.DestinationPath) = False Then Directory.CreateDirectory(Me.DestinationPath)
            ' The substring starts at the last separator and keeps it, so "C:\data\docs" with
            ' "D:\bak" yields "D:\bak\" + "\docs", and a file source "C:\data\a.txt" gets its own
            ' folder named "a.txt". With no separator, LastIndexOf returns -1, Substring throws
            ' and the Catch reports BakupERROR.
            Dim dest As String = Me.DestinationPath + "\" + Me.SourcePath.Substring(Me.SourcePath.LastIndexOf(Path.DirectorySeparatorChar), Me.SourcePath.Length - Me.SourcePath.LastIndexOf(Path.DirectorySeparatorChar))
            If Directory.Exists(dest) = False Then Directory.CreateDirectory(dest)
            delegateUpdateStatus.Invoke(Me, BackupStatus.TRANSFERRING)
            ' The True argument overwrites existing files, so rerunning a job replaces the earlier
            ' copy.
            If Directory.Exists(Me.SourcePath) Then
                My.Computer.FileSystem.CopyDirectory(Me.SourcePath, dest, True)
            Else
                My.Computer.FileSystem.CopyFile(Me.SourcePath, dest + "\" + Name, True)
            End If
            delegateUpdateStatus.Invoke(Me, BackupStatus.COMPLETE)
        Catch ex As Exception
            delegateUpdateStatus.Invoke(Me, BackupStatus.BakupERROR)
        End Try
    End Sub
    Public Property startDateTime() As Date
    Public Property EndDateTime() As Date
    Public Property ErrorStatus() As String
    Public Property RunStatus() As String

End Class
