''' <summary>Hot sync jobs: add, list, delete, run one way and both ways, and the scheduled run.</summary>
Public Class HotSyncTests
    Inherits MainWindowTest
    ''' <summary>
    ''' Each test gets its own scratch root, since xUnit builds a new instance per test; the source
    ''' is root\a\Data, so its folder name is Data.
    ''' </summary>
    Private ReadOnly root As String = ScratchFolder()
    Private ReadOnly source As String = Path.Combine(root, "a", "Data")

    ''' <summary>
    ''' Runs before every test, after the base class has opened the main window on a fresh database:
    ''' creates the source with new.txt, then clicks through to the hot sync panel.
    ''' </summary>
    Public Sub New()
        MakeFile(Path.Combine(source, "new.txt"), "new")
        main.btnBackup.PerformClick()
        main.btnHotSync.PerformClick()
    End Sub

    ''' <summary>
    ''' Adds a job from the source to the given destination. Both radio buttons are set so the mode
    ''' never depends on an earlier step. Clearing the success message lets callers assert on a
    ''' single later message.
    ''' </summary>
    Private Sub AddJob(ByVal destination As String, ByVal bothWays As Boolean)
        main.TxtSyncSource.Text = source
        main.TxtSyncDEst.Text = destination
        main.OptHotSync2.Checked = bothWays
        main.optHotSync1.Checked = Not bothWays
        main.CmdAddSyncGrid.PerformClick()
        Assert.Equal("Successfully added in hot sync list", ui.Messages.Last())
        ui.Messages.Clear()
    End Sub

    ''' <summary>
    ''' Runs the first listed job, then waits for the done message and for the list to empty.
    ''' </summary>
    Private Sub RunSelected()
        main.ListViewhotsync.Items(0).Selected = True
        main.CmdAddSync.PerformClick()
        ui.WaitForMessage("Hot sync done")
        ui.WaitFor(Function() main.ListViewhotsync.Items.Count = 0, "the finished job stayed listed")
    End Sub

    <Fact>
    Public Sub AddListAndDeleteAJob()
        ' With nothing filled in, adding is refused before any date check.
        main.CmdAddSyncGrid.PerformClick()
        Assert.Equal("Please select source and destination first", Assert.Single(ui.Messages))
        ui.Messages.Clear()
        main.TxtSyncSource.Text = source
        main.TxtSyncDEst.Text = root
        main.radHotSyncScheduled.Checked = True
        ' Yesterday's date is rejected for a scheduled job.
        main.dtpHotSyncDate.Value = Date.Today.AddDays(-1)
        main.CmdAddSyncGrid.PerformClick()
        Assert.Equal("Please choose valid date", Assert.Single(ui.Messages))
        ui.Messages.Clear()
        ' Back to manual, so the job below is added without a date check.
        main.radHotSyncmanual.Checked = True
        AddJob(Path.Combine(root, "b"), False)
        Dim job = Assert.Single(main.ListViewhotsync.Items.Cast(Of ListViewItem)())
        ' The first five columns hold source, destination, mode, 1 and schedule kind, in that
        ' order.
        Assert.Equal({source, Path.Combine(root, "b"), "UniDirection", "1", "Manual"}, job.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(5).Select(Function(s) s.Text).ToArray())
        job.Selected = True
        main.CmdDeleteSync.PerformClick()
        Assert.Equal("Successfully removed from hot sync list", Assert.Single(ui.Messages))
        Assert.Empty(main.ListViewhotsync.Items)
    End Sub

    <Fact>
    Public Sub RunNowNeedsASelectionAndAnExistingSource()
        main.CmdAddSync.PerformClick()
        Assert.Equal("You have not selected any record", Assert.Single(ui.Messages))
        ui.Messages.Clear()
        AddJob(root, False)
        ' The source is deleted after the job is saved, so the missing source is caught at run
        ' time and the progress bar must stay hidden.
        Directory.Delete(source, True)
        main.ListViewhotsync.Items(0).Selected = True
        main.CmdAddSync.PerformClick()
        Assert.Equal("Source was not found", Assert.Single(ui.Messages))
        Assert.False(main.HotSyncProgressBar.Visible)
    End Sub

    <Fact>
    Public Sub OneWayCopiesNewAndChangedFilesIntoTheSourcesName()
        Dim destination = Path.Combine(root, "b")
        ' The destination already holds changed.txt under Data, the source's folder name.
        ' Backdating it an hour makes the source's copy the newer one.
        Dim stale = MakeFile(Path.Combine(destination, "Data", "changed.txt"), "old")
        IO.File.SetLastWriteTimeUtc(stale, Date.UtcNow.AddHours(-1))
        MakeFile(Path.Combine(source, "changed.txt"), "fresh")
        AddJob(destination, False)
        RunSelected()
        Assert.Equal("new", IO.File.ReadAllText(Path.Combine(destination, "Data", "new.txt")))
        Assert.Equal("fresh", IO.File.ReadAllText(stale))
    End Sub

    <Fact>
    Public Sub BothWaysGivesEachSideTheOthersNewFile()
        ' Here the destination itself is named Data, like the source, so files are exchanged
        ' directly between the two folders.
        Dim destination = Path.Combine(root, "b", "Data")
        MakeFile(Path.Combine(destination, "theirs.txt"), "theirs")
        AddJob(destination, True)
        RunSelected()
        Assert.Equal("new", IO.File.ReadAllText(Path.Combine(destination, "new.txt")))
        Assert.Equal("theirs", IO.File.ReadAllText(Path.Combine(source, "theirs.txt")))
        ' Differently named folders: a folder found only in the destination's copy comes back as a folder.
        Dim other = Path.Combine(root, "c", "Backup")
        ' deep.txt sits in other\Data\Sub, the destination's copy of the source. It must return as
        ' source\Sub\deep.txt rather than flattened into the source.
        MakeFile(Path.Combine(other, "Data", "Sub", "deep.txt"), "deep")
        AddJob(other, True)
        RunSelected()
        Assert.Equal("deep", IO.File.ReadAllText(Path.Combine(source, "Sub", "deep.txt")))
        Assert.False(IO.File.Exists(Path.Combine(source, "deep.txt")))
        ' The source's own file reaches the copy under other\Data, not other itself.
        Assert.Equal("new", IO.File.ReadAllText(Path.Combine(other, "Data", "new.txt")))
    End Sub

    <Fact>
    Public Sub AScheduledJobDueThisMinuteStartsOnTheTickAndLeavesTheList()
        ' The time picker takes Date.Now, so the minute must not turn between here and the tick.
        AvoidMinuteTurn()
        main.radHotSyncScheduled.Checked = True
        main.dtpHotSyncDate.Value = Date.Today.AddDays(1)
        main.dtpHotSyncTime.Value = Date.Now
        AddJob(Path.Combine(root, "b"), False)
        ' The job was saved for tomorrow at this time; it becomes due as the day turns.
        Query("update tbl_hotsync set HotSyncDate=@p0", Date.Today.ToShortDateString)
        ' Reloads the list from the table after the direct update.
        main.FillHotSyncList()
        ' OpenMain disables tnrHotSync, so its handler is called directly, once.
        Raise(main, "tnrHotSync_Tick")
        ui.WaitFor(Function() main.ListViewhotsync.Items.Count = 0, "the scheduled job did not run")
        ' The copy lands in b\Data, and the row stays in the table with status N even though the
        ' list no longer shows it.
        Assert.Equal("new", IO.File.ReadAllText(Path.Combine(root, "b", "Data", "new.txt")))
        Assert.Equal("N", Query("select status from tbl_hotsync"))
    End Sub
End Class
