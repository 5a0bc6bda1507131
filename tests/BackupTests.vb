''' <summary>Quick backup, and the advance backup's saved jobs: add, list, delete, run now and on schedule.</summary>
Public Class BackupTests
    Inherits MainWindowTest
    ''' <summary>
    ''' Each test instance gets its own scratch folder, with the source and the destination side by
    ''' side under it, so the destination never lies inside the source.
    ''' </summary>
    Private ReadOnly root As String = ScratchFolder()
    Private ReadOnly source As String = Path.Combine(root, "Data")
    Private ReadOnly destination As String = Path.Combine(root, "Backup")

    ''' <summary>
    ''' The source holds one file at the top and one in a subfolder, so the copy checks below also
    ''' cover subfolders. The destination exists before any test picks it.
    ''' </summary>
    Public Sub New()
        MakeFile(Path.Combine(source, "a.txt"), "alpha")
        MakeFile(Path.Combine(source, "sub", "b.txt"), "beta")
        Directory.CreateDirectory(destination)
    End Sub

    Private Sub QuickBackup()
        ' Clearing first makes WaitForMessage match only this run's message and not one left over
        ' from an earlier run.
        ui.Messages.Clear()
        main.expTreeQuickDestination.SelectedItem = New ExplorerControls.CShItem(destination)
        main.btnQuickBackupConfirm.PerformClick()
        ' The outcome is read from the completion message, waited for rather than checked at once.
        ' A hidden progress bar afterwards confirms the run has ended.
        ui.WaitForMessage("Quick backup completetd")
        Assert.False(main.QuickbackProgressBar.Visible)
    End Sub

    <Fact>
    Public Sub QuickBackupOfAFolderAndOfAFileLandsUnderTheDestination()
        main.btnBackup.PerformClick()
        main.btnQuickBackup.PerformClick()
        main.expTreeQuickSource.SelectedItem = New ExplorerControls.CShItem(source)
        QuickBackup()
        ' A folder source lands as destination\Data\Data\..., with the source folder's name twice.
        ' The single file below lands as destination\a.txt\a.txt.
        Assert.Equal("beta", IO.File.ReadAllText(Path.Combine(destination, "Data", "Data", "sub", "b.txt")))
        ' Selecting a.txt in the file list makes the second run back up that one file instead of
        ' the whole folder chosen in the tree.
        SelectRow(main.expLvQuickSource, Path.Combine(source, "a.txt"))
        QuickBackup()
        Assert.Equal("alpha", IO.File.ReadAllText(Path.Combine(destination, "a.txt", "a.txt")))
    End Sub

    <Fact>
    Public Sub QuickBackupRefusesTheSourcesOwnFolder()
        main.btnBackup.PerformClick()
        main.btnQuickBackup.PerformClick()
        main.expTreeQuickSource.SelectedItem = New ExplorerControls.CShItem(source)
        ' The destination is the source's parent folder. This is refused, and the refusal is the
        ' only message raised.
        main.expTreeQuickDestination.SelectedItem = New ExplorerControls.CShItem(root)
        main.btnQuickBackupConfirm.PerformClick()
        Assert.Equal("You have selected same Location!please select different", Assert.Single(ui.Messages))
    End Sub

    ''' <summary>Saves a daily job for the time on the picker through CmdAdd.</summary>
    Private Sub AddDailyJob()
        main.btnBackup.PerformClick()
        main.TxtBackSource.Text = source
        main.TxtBackDest.Text = destination
        main.radDaily.Checked = True
        ' Setting the time to now makes the saved job due in the current minute, which
        ' AJobDueNowRunsOnTheTickAndMovesToItsNextDate relies on.
        main.dtpTime.Value = Date.Now
        main.CmdAdd.PerformClick()
        Assert.Equal("Successfully inserted", Assert.Single(ui.Messages))
        ui.Messages.Clear()
    End Sub

    <Fact>
    Public Sub AddListAndDeleteAJob()
        AddDailyJob()
        ' Text is the source path, sub-item 2 the next run date (today for a new daily job) and
        ' sub-item 4 the job's ID, which is 1 for the first row in a fresh table.
        Dim job = Assert.Single(main.ListViewBackup.Items.Cast(Of ListViewItem)())
        Assert.Equal(source, job.Text)
        Assert.Equal(CStr(Date.Today), job.SubItems(2).Text)
        Assert.Equal("1", job.SubItems(4).Text)
        ' After a successful add the source box no longer holds a source, so a second click with
        ' no new input gets the source prompt.
        main.CmdAdd.PerformClick()
        Assert.Equal("Please select a backup source", Assert.Single(ui.Messages))
        job.Selected = True
        main.CmdDelete.PerformClick()
        Assert.Equal("Sucessfully deleted", ui.Messages.Last())
        Assert.Empty(main.ListViewBackup.Items)
        ' Deleting keeps the row and sets its Status to 'N', and the list then shows no job.
        Assert.Equal("N", Query("select Status from tbl_Backup where ID=1"))
        ' This SQLite trigger aborts every insert into tbl_Backup. The next save therefore fails
        ' with the error message, and the typed source stays in its box.
        Query("create trigger refuse before insert on tbl_Backup begin select raise(abort, 'locked'); end")
        main.TxtBackSource.Text = source
        main.TxtBackDest.Text = destination
        ui.Messages.Clear()
        main.CmdAdd.PerformClick()
        Assert.Equal("Sorry ! Error occured! Please try again", Assert.Single(ui.Messages))
        Assert.Equal(source, main.TxtBackSource.Text)
    End Sub

    <Fact>
    Public Sub RunNowCopiesTheSelectedJob()
        main.btnBackup.PerformClick()
        main.CmdBack.PerformClick()
        ' With no job selected, CmdBack stops at this prompt.
        Assert.Equal("Please select a job to backup", Assert.Single(ui.Messages))
        ui.Messages.Clear()
        AddDailyJob()
        main.ListViewBackup.Items(0).Selected = True
        main.CmdBack.PerformClick()
        ui.WaitForMessage("Backup completed")
        ' A folder job copies into destination\Data, with the folder name once.
        Assert.Equal("alpha", IO.File.ReadAllText(Path.Combine(destination, "Data", "a.txt")))
        Assert.Equal("beta", IO.File.ReadAllText(Path.Combine(destination, "Data", "sub", "b.txt")))
        Assert.False(main.pgAdvancebackup.Visible)
        ' A job whose source is one file copies that file.
        Query("insert into tbl_Backup values(@p0,@p1,'Daily','','','','','','','','Y',2)", Path.Combine(source, "a.txt"), destination)
        Run(main, "FillTask")
        main.ListViewBackup.Items(1).Selected = True
        ui.Messages.Clear()
        main.CmdBack.PerformClick()
        ui.WaitForMessage("Backup completed")
        Assert.Equal("alpha", IO.File.ReadAllText(Path.Combine(destination, "a.txt", "a.txt")))
    End Sub

    <Fact>
    Public Sub EachFrequencyMovesToItsNextDateAndASelectedDateStays()
        AvoidMinuteTurn()
        ' The time is stored as an unpadded hour and a two-digit minute, e.g. 9:05.
        ' AvoidMinuteTurn is called first because the jobs are due at this exact minute.
        Dim now As String = Date.Now.Hour & ":" & Date.Now.ToString("mm")
        ' Each tuple holds the frequency, the seventh column's value (the day count for SelDay)
        ' and the expected Rundate after the run. These are a week on, a month on, three days on,
        ' or today unchanged for a selected date.
        Dim jobs = {("Week", "", Date.Today.AddDays(7)), ("Month", "", Date.Today.AddMonths(1)),
                    ("SelDay", "3", Date.Today.AddDays(3)), ("Selected Date", "", Date.Today)}
        For i As Integer = 0 To jobs.Length - 1
            ' Each job gets its own destination subfolder, numbered by index, and ID i + 1, which
            ' the Rundate check below reads back.
            Query("insert into tbl_Backup values(@p0,@p1,@p2,'','','',@p3,'',@p4,@p5,'Y',@p6)", source,
                  Path.Combine(destination, CStr(i)), jobs(i).Item1, jobs(i).Item2, CStr(Date.Today), now, i + 1)
        Next
        Run(main, "FillTask")
        Raise(main, "tmrAdvancebackup_Tick")
        ' All four jobs are due, so one tick must run them all, each adding one "Backup
        ' completed".
        ui.WaitFor(Function() ui.Messages.Count = jobs.Length, "not every due job ran")
        Assert.All(ui.Messages, Sub(m) Assert.Equal("Backup completed", m))
        For i As Integer = 0 To jobs.Length - 1
            Assert.Equal(CStr(jobs(i).Item3), Query("select Rundate from tbl_Backup where ID=@p0", i + 1))
        Next
    End Sub

    <Fact>
    Public Sub AMissedDailyJobRunsOnTheTickButAMissedSelectedDateDoesNot()
        AvoidMinuteTurn()
        Dim now As String = Date.Now.Hour & ":" & Date.Now.ToString("mm")
        Dim yesterday As String = CStr(Date.Today.AddDays(-1))
        ' Both jobs fell due yesterday at the current minute. Only the daily job catches up and
        ' moves to tomorrow. The selected-date job copies nothing and keeps yesterday's Rundate.
        Query("insert into tbl_Backup values(@p0,@p1,'Daily','','','','','',@p2,@p3,'Y',1)", source, Path.Combine(destination, "daily"), yesterday, now)
        Query("insert into tbl_Backup values(@p0,@p1,'Selected Date','','','','','',@p2,@p3,'Y',2)", source, Path.Combine(destination, "once"), yesterday, now)
        Run(main, "FillTask")
        Raise(main, "tmrAdvancebackup_Tick")
        ui.WaitForMessage("Backup completed")
        Assert.Equal("Backup completed", Assert.Single(ui.Messages))
        Assert.True(IO.File.Exists(Path.Combine(destination, "daily", "Data", "a.txt")))
        Assert.False(Directory.Exists(Path.Combine(destination, "once")))
        Assert.Equal(CStr(Date.Today.AddDays(1)), Query("select Rundate from tbl_Backup where ID=1"))
        Assert.Equal(yesterday, Query("select Rundate from tbl_Backup where ID=2"))
    End Sub

    <Fact>
    Public Sub AJobDueNowRunsOnTheTickAndMovesToItsNextDate()
        AvoidMinuteTurn()
        ' The job is saved for today at the current minute, so the very next tick finds it due.
        AddDailyJob()
        Raise(main, "tmrAdvancebackup_Tick")
        ui.WaitForMessage("Backup completed")
        Assert.True(IO.File.Exists(Path.Combine(destination, "Data", "a.txt")))
        Assert.Equal(CStr(Date.Today.AddDays(1)), Query("select Rundate from tbl_Backup where ID=1"))
        Assert.Equal(CStr(Date.Today.AddDays(1)), main.ListViewBackup.Items(0).SubItems(2).Text)
        ' After the run, the timer's interval is one minute (60000 ms).
        Assert.Equal(60000, main.tmrAdvancebackup.Interval)
    End Sub
End Class
