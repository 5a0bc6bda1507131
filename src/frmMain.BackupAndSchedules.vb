Imports System.IO
Imports System.Data
Imports System.Text
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Timers
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Data.SQLite



Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On each tick, compares every row's stored date and hour:minute with the current clock and,
    ''' on a match, starts a hotSync worker for that row on its own thread.
    ''' </summary>
    Private Sub tnrHotSync_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnrHotSync.Tick
        ' Set on every tick, so whatever first interval the timer starts with, later ticks come
        ' once a minute.
        tnrHotSync.Interval = 60000
        If dshotsync.Tables.Count > 0 Then
            If dshotsync.Tables(0).Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To dshotsync.Tables(0).Rows.Count - 1
                    If dshotsync.Tables(0).Rows(i).Item(3).ToString.Trim.ToLower = "scheduled" Then
                        Dim sdate As String = dshotsync.Tables(0).Rows(i).Item(4).ToString
                        Dim stime As String = dshotsync.Tables(0).Rows(i).Item(5).ToString
                        Dim asgntime As String
                        ' Builds the current time as "H:mm" with no leading zero on the hour, e.g.
                        ' 9:05 gives "9:05" and 14:30 gives "14:30", the shape CmdAddSyncGrid_Click
                        ' stores once its seconds are cut below.
                        Dim hrs As String = DateTime.Now.TimeOfDay.Hours.ToString
                        If DateTime.Now.TimeOfDay.Minutes < 10 Then
                            hrs = hrs & ":0" & DateTime.Now.TimeOfDay.Minutes.ToString
                        Else
                            hrs = hrs & ":" & DateTime.Now.TimeOfDay.Minutes.ToString
                        End If
                        ' Today's date is compared with the stored string, which Visual Basic
                        ' converts to a date for the comparison.
                        If DateTime.Now.Date = sdate Then
                            ' Drops the seconds part after the last colon, e.g. "14:05:00" becomes
                            ' "14:05", so it can equal the current-time string.
                            asgntime = stime.Substring(0, stime.LastIndexOf(":"))
                            If asgntime = hrs Then
                                Dim sy As New hotSync
                                sy._source = dshotsync.Tables(0).Rows(i).Item(0).ToString
                                sy._Destination = dshotsync.Tables(0).Rows(i).Item(1).ToString
                                sy._id = Integer.Parse(dshotsync.Tables(0).Rows(i).Item(6).ToString)
                                sy._Direction = dshotsync.Tables(0).Rows(i).Item(2).ToString
                                sy._action = dshotsync.Tables(0).Rows(i).Item(3).ToString
                                sy._HotSyncDate = dshotsync.Tables(0).Rows(i).Item(4).ToString
                                sy._HotSyncTime = dshotsync.Tables(0).Rows(i).Item(5).ToString
                                ' The worker reports progress back through this delegate into the
                                ' form's hotsync update handler.
                                sy.up = AddressOf UpadteHotsyncUpdate
                                ' A separate thread keeps the form responsive while the
                                ' synchronization runs; several matching rows each get their own
                                ' thread.
                                Dim t As New Thread(AddressOf sy.Sync)
                                t.Start()
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the quick-backup source and destination, asks the user to confirm, then runs a
    ''' Quickbackup copy on a worker thread.
    ''' </summary>
    Private Sub btnQuickBackupConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuickBackupConfirm.Click
        Dim DestinationPath As String
        Dim quick As Quickbackup
        Dim SourcePath As String = ""
        ' A selected list item takes priority as the source; without one the folder selected in
        ' the source tree is used.
        If expLvQuickSource.SelectedItems.Count > 0 Then
            If expLvQuickSource.SelectedItems(0).SubItems(1).Text.ToUpper = "SYSTEM FOLDER" Then
                MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' Sub-item 5 of the selected list item holds the item's path.
                SourcePath = expLvQuickSource.SelectedItems(0).SubItems(5).Text
            End If
        Else
            If expTreeQuickSource.SelectedItem.IsNetworkDrive = True Then
                MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expTreeQuickSource.SelectedItem.IsSystem = True Then
                MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expTreeQuickSource.SelectedItem.DisplayName.ToUpper = "DESKTOP" Then
                ' The Desktop node is a shell item rather than a plain folder, so its file-system
                ' directory path is used instead.
                SourcePath = ExplorerControls.CShItem.DesktopDirectoryPath
            ElseIf expTreeQuickSource.SelectedItem.DisplayName.ToUpper = "MY COMPUTER" Then
                MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expTreeQuickSource.SelectedItem.DisplayName.ToUpper = "RECYCLE BIN" Then
                MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf Directory.Exists(expTreeQuickSource.SelectedItem.Path) = True Then
                SourcePath = expTreeQuickSource.SelectedItem.Path
            End If
        End If
        If SourcePath = "" Then
            MessageBox.Show("Please select a normal folder as source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Destination comes only from the tree and goes through the same checks as the source.
        If expTreeQuickDestination.SelectedItem.IsNetworkDrive = True Then
            MessageBox.Show("Please select a normal folder as destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf expTreeQuickDestination.SelectedItem.IsSystem = True Then
            MessageBox.Show("Please select a normal folder as destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf expTreeQuickDestination.SelectedItem.DisplayName.ToUpper = "DESKTOP" Then
            DestinationPath = ExplorerControls.CShItem.DesktopDirectoryPath
        ElseIf expTreeQuickDestination.SelectedItem.DisplayName.ToUpper = "MY COMPUTER" Then
            MessageBox.Show("Please select a normal folder as destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf expTreeQuickDestination.SelectedItem.DisplayName.ToUpper = "RECYCLE BIN" Then
            MessageBox.Show("Please select a normal folder as destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Directory.Exists(expTreeQuickDestination.SelectedItem.Path) = True Then
            DestinationPath = expTreeQuickDestination.SelectedItem.Path
        End If

        ' If no branch above assigned DestinationPath it is Nothing, and in Visual Basic Nothing
        ' compares equal to "", so this check also catches that case.
        If DestinationPath = "" Then
            MessageBox.Show("Please select a normal folder as destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf SourcePath = DestinationPath Then
            MessageBox.Show("You have select same location as source and destination" & vbNewLine & "Please choose different", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf File.Exists(SourcePath) Then
            Dim destcheck As String = SourcePath.Substring(0, SourcePath.LastIndexOf(Path.DirectorySeparatorChar))
            If destcheck = DestinationPath Then
                MessageBox.Show("You have selected same Location!please select different", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            Dim destcheck As String = SourcePath.Substring(0, SourcePath.LastIndexOf(Path.DirectorySeparatorChar))
            If destcheck = DestinationPath Then
                MessageBox.Show("You have selected same Location!please select different", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        If MessageBox.Show("Selected source:" & SourcePath & vbNewLine & _
                           "Selected Destination:" & DestinationPath & vbNewLine & _
                           "Are you sure want to take quick backup", "Prominent Pro Backup", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The marquee is shown before the thread starts; UpadteQuickUpdate hides it again on
        ' completion or error.
        lblQuickBackup.Visible = True
        QuickbackProgressBar.Visible = True
        QuickbackProgressBar.Style = ProgressBarStyle.Marquee
        QuickbackProgressBar.Maximum = 100
        quick = New Quickbackup
        quick.SourcePath = SourcePath
        quick.DestinationPath = DestinationPath
        ' The worker calls back through this delegate to report its SyncStatus.
        quick.up = AddressOf UpadteQuickUpdate
        Dim t As New Thread(AddressOf quick.QuickBack)
        t.Start()
    End Sub
    ''' <summary>
    ''' Receives Quickbackup status: TRANSFERRING keeps the label and marquee visible, while
    ''' COMPLETE or ERROR hides them and tells the user the outcome.
    ''' A report from the worker's thread is handed to the window's thread first.
    ''' </summary>
    Private Sub UpadteQuickUpdate(ByVal str As Quickbackup, ByVal s As SyncStatus)
        If Me.InvokeRequired Then
            Me.Invoke(New UpdateQuickStatus(AddressOf UpadteQuickUpdate), str, s)
            Exit Sub
        End If


        If s = SyncStatus.TRANSFERRING Then
            lblQuickBackup.Visible = True
            QuickbackProgressBar.Visible = True
            QuickbackProgressBar.Style = ProgressBarStyle.Marquee
            QuickbackProgressBar.Maximum = 100

        ElseIf s = SyncStatus.COMPLETE Then
            lblQuickBackup.Visible = False
            QuickbackProgressBar.Visible = False
            QuickbackProgressBar.Style = ProgressBarStyle.Marquee
            QuickbackProgressBar.Maximum = 100
            MessageBox.Show("Quick backup completetd", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf s = SyncStatus.ERROR Then
            lblQuickBackup.Visible = False
            QuickbackProgressBar.Visible = False
            QuickbackProgressBar.Style = ProgressBarStyle.Marquee
            QuickbackProgressBar.Maximum = 100
            MessageBox.Show("Error during quick backup", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reloads ListViewBackup from tbl_Backup, listing only jobs whose Status is 'Y', which is how
    ''' deleted jobs disappear.
    ''' </summary>
    Private Sub FillTask()
        Dim cmd As New SQLiteCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        ' Select * returns columns in table order, which matches the value order of the insert in
        ' AddnewSchedule: 0 source, 1 destination, 8 run date, 9 run time, 10 status, 11 ID.
        cmd.CommandText = "Select * From tbl_Backup where Status='Y' "
        daTask.SelectCommand = cmd
        ' Without clearing, Fill would merge into the existing table instead of replacing it.
        dsTask.Tables.Clear()
        daTask.Fill(dsTask)
        ListViewBackup.Items.Clear()
        Dim i As Integer = 0
        For i = 0 To dsTask.Tables(0).Rows.Count - 1
            ' Source becomes the item text; the sub-items that follow are destination, run date,
            ' run time and ID, in that order.
            Dim lst As New ListViewItem(dsTask.Tables(0).Rows(i).Item(0).ToString, 0)
            lst.SubItems.Add(dsTask.Tables(0).Rows(i).Item(1).ToString)
            lst.SubItems.Add(dsTask.Tables(0).Rows(i).Item(8).ToString)
            lst.SubItems.Add(dsTask.Tables(0).Rows(i).Item(9).ToString)
            ' The ID ends up in sub-item 4, which CmdDelete_Click reads to identify the row to
            ' delete.
            lst.SubItems.Add(dsTask.Tables(0).Rows(i).Item(11).ToString)
            ListViewBackup.Items.Add(lst)
        Next
    End Sub

    ''' <summary>
    ''' Marks the job inactive by setting its status to 'N' instead of removing the row; returns
    ''' False on any exception and True otherwise.
    ''' </summary>
    Private Function Deletejob(ByVal slno As Integer) As Boolean
        Try
            Dim cmd As New SQLiteCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            ' slno is an Integer, so only a number is placed in the statement text.
            cmd.CommandText = "Update tbl_Backup set status='N' where ID=" & slno & " "
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        Finally
            ' Runs after both the success path and the Return False in Catch, so the shared
            ' connection is closed either way.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Deletes the job selected in ListViewBackup, after confirmation when pgAdvancebackup is
    ''' showing, and reloads the list on success.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        If ListViewBackup.SelectedItems.Count <= 0 Then
            MessageBox.Show("Please select a job to delete", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A visible advanced-backup progress bar is treated as a running job, so the user must
        ' confirm first.
        If pgAdvancebackup.Visible = True Then
            If MessageBox.Show("Some job is in progress, Do you want to delete", "Prominent Pro Backup", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' Sub-item 4 holds the ID column that FillTask placed there; CInt turns the text back into
        ' the key.
        If Deletejob(CInt(ListViewBackup.SelectedItems.Item(0).SubItems(4).Text)) = False Then
            MessageBox.Show("Error occured during deleteion of job!Please try again", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            FillTask()
            MessageBox.Show("Sucessfully deleted", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Runs the job selected in ListViewBackup now, from its source, destination and ID (sub-item 4).
    ''' </summary>
    Private Sub CmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBack.Click
        If ListViewBackup.SelectedItems.Count <= 0 Then
            MessageBox.Show("Please select a job to backup", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        With ListViewBackup.SelectedItems(0)
            StartBackupJob(.Text, .SubItems(1).Text, CInt(.SubItems(4).Text))
        End With
    End Sub

    ''' <summary>
    ''' Starts a BackupItem on its own thread, reporting to UpdateAdvanceBackup.
    ''' </summary>
    Private Sub StartBackupJob(ByVal source As String, ByVal destination As String, ByVal id As Integer)
        Dim job As New BackupItem
        job.SourcePath = source
        job.DestinationPath = destination
        job.slno = id
        job.delegateUpdateStatus = AddressOf UpdateAdvanceBackup
        pgAdvancebackup.Visible = True
        lblAdvacneBackup.Visible = True
        job.Startbackup()
    End Sub

    ''' <summary>
    ''' Receives BackupItem status: TRANSFERRING keeps the label and marquee visible, while COMPLETE
    ''' or BakupERROR hides them and tells the user the outcome.
    ''' A report from the worker's thread is handed to the window's thread first.
    ''' </summary>
    Private Sub UpdateAdvanceBackup(ByVal item As BackupItem, ByVal status As BackupStatus)
        If Me.InvokeRequired Then
            Me.Invoke(New updateStatusAdvance(AddressOf UpdateAdvanceBackup), item, status)
            Exit Sub
        End If
        pgAdvancebackup.Visible = (status = BackupStatus.TRANSFERRING)
        lblAdvacneBackup.Visible = pgAdvancebackup.Visible
        If status = BackupStatus.COMPLETE Then
            MessageBox.Show("Backup completed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf status = BackupStatus.BakupERROR Then
            MessageBox.Show("Error during backup", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Once a minute starts each active job whose run time, in the "H:mm" form CmdAdd stores, is
    ''' now and whose run date is today, or already past for a recurring job; a recurring job then
    ''' gets its next run date from today. A "Selected Date" job runs on its own date alone.
    ''' </summary>
    Private Sub tmrAdvancebackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdvancebackup.Tick
        tmrAdvancebackup.Interval = 60000
        If dsTask.Tables.Count = 0 Then Exit Sub
        Dim hrs As String = DateTime.Now.Hour.ToString & ":" & DateTime.Now.Minute.ToString("00")
        Dim due As New List(Of DataRow)
        For Each row As DataRow In dsTask.Tables(0).Rows
            If row.Item("Rundate").ToString <> "" AndAlso row.Item("Runtime").ToString = hrs AndAlso (DateTime.Now.Date = CDate(row.Item("Rundate")) OrElse
                    (DateTime.Now.Date > CDate(row.Item("Rundate")) AndAlso row.Item("FrequncyType").ToString <> "Selected Date")) Then
                due.Add(row)
            End If
        Next
        For Each row As DataRow In due
            StartBackupJob(row.Item(0).ToString, row.Item(1).ToString, CInt(row.Item("ID")))
            Dim nextRun As String = ""
            Select Case row.Item("FrequncyType").ToString
                Case "Daily"
                    nextRun = DateTime.Now.Date.AddDays(1)
                Case "Week"
                    nextRun = DateTime.Now.Date.AddDays(7)
                Case "Month"
                    nextRun = DateTime.Now.Date.AddMonths(1)
                Case "SelDay"
                    nextRun = DateTime.Now.Date.AddDays(CInt(row.Item("AfterDay")))
            End Select
            If nextRun <> "" Then
                Dim cmd As New SQLiteCommand("update tbl_Backup set Rundate=@Rundate where ID=@ID", cn)
                cmd.Parameters.AddWithValue("@Rundate", nextRun)
                cmd.Parameters.AddWithValue("@ID", CInt(row.Item("ID")))
                Try
                    If cn.State = ConnectionState.Closed Then cn.Open()
                    cmd.ExecuteNonQuery()
                Finally
                    If cn.State = ConnectionState.Open Then cn.Close()
                End Try
            End If
        Next
        If due.Count > 0 Then FillTask()
    End Sub

    ''' <summary>
    ''' Checks the form inputs, works out the first run date for the chosen frequency, formats the
    ''' run time and saves the job through AddnewSchedule.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        If TxtBackSource.Text = "" Then
            MessageBox.Show("Please select a backup source", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf TxtBackDest.Text = "" Then
            MessageBox.Show("Please select a backup destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf TxtBackSource.Text = TxtBackDest.Text Then
            MessageBox.Show("Please select different source and destination", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim rundat As String = ""
        Dim source As String
        Dim destination As String
        Dim frequency As String = ""
        Dim daily As String = ""
        Dim Weekdays As String = ""
        Dim monthly As String = ""
        Dim afterday As String = ""
        Dim selectdate As String = ""
        Dim tim As String = ""
        source = TxtBackSource.Text
        destination = TxtBackDest.Text
        If radDaily.Checked = True Then
            frequency = "Daily"
            ' Assigning a DateTime to a String uses the current culture's date format, so dates
            ' are stored as text in that format.
            daily = DateTime.Now.Date
            rundat = DateTime.Now.Date
        ElseIf radWeekdays.Checked = True Then
            frequency = "Week"
            If cmbWeekdays.Text = "" Then
                MessageBox.Show("Please select a weekdays", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Weekdays = cmbWeekdays.Text
            Dim chosenDay As Integer
            ' The combo index is compared with DayOfWeek, where Sunday is 0.
            chosenDay = cmbWeekdays.SelectedIndex
            Dim currentDay As Integer = DateTime.Now.Date.DayOfWeek
            ' A later weekday this week runs in chosenDay - currentDay days, e.g. Wednesday (3) to
            ' index 5 is 2 days; the same or an earlier weekday moves to next week, e.g. index 1
            ' gives 1 - 3 + 7 = 5 days.
            If chosenDay > currentDay Then
                rundat = DateTime.Now.Date.AddDays(cmbWeekdays.SelectedIndex - DateTime.Now.Date.DayOfWeek)
            Else
                rundat = DateTime.Now.Date.AddDays(cmbWeekdays.SelectedIndex - DateTime.Now.Date.DayOfWeek + 7)
            End If
        ElseIf radMonthly.Checked = True Then
            frequency = "Month"
            If cmbMonthly.Text = "" Then
                MessageBox.Show("Please select a month day", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' A day already past this month moves to next month, e.g. today the 20th and day 5:
            ' the 1st of next month, then 5 - 1 = 4 days on, giving the 5th of next month.
            If DateTime.Now.Date.Day > CDbl(cmbMonthly.Text) Then
                rundat = DateTime.Now.Date.AddDays(1 - DateTime.Now.Date.Day).AddMonths(1).AddDays(CInt(cmbMonthly.Text) - 1)
            Else
                ' Day not yet passed stays in this month, e.g. today the 10th and day 25 gives 15
                ' days ahead.
                rundat = DateTime.Now.Date.AddDays(CInt(cmbMonthly.Text) - DateTime.Now.Date.Day)
            End If
            monthly = cmbMonthly.Text
        ElseIf radSelDay.Checked = True Then
            frequency = "SelDay"
            If cmbday.Text = "" Then
                MessageBox.Show("Plese select days", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf DateTime.Now.TimeOfDay > dtpTime.Value.TimeOfDay Then
                rundat = DateTime.Now.Date.AddDays(CInt(cmbday.Text))
            Else
                rundat = DateTime.Now.Date
            End If
            afterday = cmbday.Text
        ElseIf radOnSelectedDay.Checked Then
            frequency = "Selected Date"
            ' Refuses a date earlier than today, or today with a time that is not later than now.
            If dtpDate.Value.Date < DateTime.Now.Date Or (dtpDate.Value.Date = DateTime.Now.Date And dtpTime.Value.TimeOfDay <= DateTime.Now.TimeOfDay) Then
                MessageBox.Show("Plese select valid date and time", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Only the day-of-month number is kept here; the full date goes into rundat.
            selectdate = dtpDate.Value.Day
            rundat = dtpDate.Value.Date
        End If
        ''For updating database
        tim = dtpTime.Value.TimeOfDay.Minutes.ToString
        ' Pads minutes to two digits but not hours, e.g. 9:05 is stored as "9:05" and 14:30 as
        ' "14:30", matching the format tnrHotSync_Tick builds.
        If Val(tim) < 10 Then
            tim = dtpTime.Value.TimeOfDay.Hours.ToString & ":0" & dtpTime.Value.TimeOfDay.Minutes.ToString
        Else
            tim = dtpTime.Value.TimeOfDay.Hours.ToString & ":" & dtpTime.Value.TimeOfDay.Minutes.ToString
        End If
        ' frequency stays empty when no frequency option is checked.
        If frequency = "" Then
            MessageBox.Show("Please select any frequency type", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf AddnewSchedule(source, destination, frequency, daily, Weekdays, monthly, afterday, selectdate, rundat, tim) Then
            ' Reloads the list so the newly saved job shows, and clears the path boxes for the
            ' next entry.
            FillTask()
            TxtBackDest.Text = ""
            TxtBackSource.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Inserts an active job row with the next free ID; returns False when no ID could be obtained
    ''' or the insert throws.
    ''' </summary>
    Private Function AddnewSchedule(ByVal SourcePath As String, ByVal DestinationPath As String, ByVal FrequncyType As String, ByVal Daily As String, ByVal WeekDays As String, ByVal Monthly As String, ByVal AfterDay As String, ByVal SelectedDate As String, ByVal Rundate As String, ByVal Runtime As String) As Boolean
        Dim iID As Integer
        Try
            ' GetSerialNo returns 0 only on failure, so 0 is treated as an error here.
            iID = GetSerialNo()
            If iID = 0 Then
                MessageBox.Show("Unknown error occued!Plase try again", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Dim cmd As New SQLiteCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            Dim builder As New StringBuilder
            ' The insert lists no column names, so the twelve values must follow the table's
            ' column order; the literal 'Y' marks the job active.
            builder.Append("Insert into tbl_Backup values(")
            builder.Append("@SourcePath,")
            builder.Append("@DestinationPath,")
            builder.Append("@FrequncyType,")
            builder.Append("@Daily,")
            builder.Append("@WeekDays,")
            builder.Append("@Monthly,")
            builder.Append("@AfterDay,")
            builder.Append("@SelectedDate,")
            builder.Append("@Rundate,")
            builder.Append("@Runtime,'Y',")
            builder.Append("@ID)")
            cmd.CommandText = builder.ToString
            cmd.Parameters.AddWithValue("@SourcePath", SourcePath)
            cmd.Parameters.AddWithValue("@DestinationPath", DestinationPath)
            cmd.Parameters.AddWithValue("@FrequncyType", FrequncyType)
            cmd.Parameters.AddWithValue("@Daily", Daily)
            cmd.Parameters.AddWithValue("@WeekDays", WeekDays)
            cmd.Parameters.AddWithValue("@Monthly", Monthly)
            cmd.Parameters.AddWithValue("@AfterDay", AfterDay)
            cmd.Parameters.AddWithValue("@SelectedDate", SelectedDate)
            cmd.Parameters.AddWithValue("@Rundate", Rundate)
            cmd.Parameters.AddWithValue("@Runtime", Runtime)
            cmd.Parameters.AddWithValue("@ID", CStr(iID))
            ' GetSerialNo closes the shared connection in its Finally block, so it normally has to
            ' be reopened here.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            cmd.ExecuteNonQuery()
            MessageBox.Show("Successfully inserted", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Sorry ! Error occured! Please try again", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Closes the connection whether the insert succeeded or failed.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the largest ID in tbl_Backup plus one, 1 when the table is empty, and 0 after
    ''' showing an error message.
    ''' </summary>
    Private Function GetSerialNo() As Integer
        Try
            Dim cmd As New SQLiteCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "select max(id) from  tbl_Backup "
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' max(id) over an empty table yields NULL, which arrives as DBNull.Value and gives the
            ' first ID, 1.
            Dim h As Object = cmd.ExecuteScalar
            If h Is DBNull.Value Then
                Return 1
            ElseIf h Is Nothing Then
                Return 1
            Else
                ' e.g. a largest ID of 7 gives 8; rows marked 'N' still count, so IDs of deleted
                ' jobs are not handed out again.
                Return CInt(h) + 1
            End If
        Catch ex As Exception
            MessageBox.Show("Sorry ! Error occured! Please try again", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the scheduled-job source box with the folder chosen in the shared folder dialog.
    ''' </summary>
    Private Sub CmdChooseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChooseSource.Click
        If fd1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtBackSource.Text = fd1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Same shared dialog as the source button, so it opens at the last folder chosen there.
    ''' </summary>
    Private Sub CmdChooseDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChooseDest.Click
        If fd1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtBackDest.Text = fd1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Enables the weekday list only while the weekday option is chosen.
    ''' </summary>
    Private Sub radWeekdays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWeekdays.CheckedChanged
        If radWeekdays.Checked = True Then
            cmbWeekdays.Enabled = True
        Else
            cmbWeekdays.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the month-day list only while the monthly option is chosen.
    ''' </summary>
    Private Sub radMonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMonthly.CheckedChanged
        If radMonthly.Checked = True Then
            cmbMonthly.Enabled = True
        Else
            cmbMonthly.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the every-N-days list only while that option is chosen.
    ''' </summary>
    Private Sub radSelDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSelDay.CheckedChanged
        If radSelDay.Checked = True Then
            cmbday.Enabled = True
        ElseIf radSelDay.Checked = False Then
            cmbday.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the date picker only for a one-time job on a selected date.
    ''' </summary>
    Private Sub radOnSelectedDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOnSelectedDay.CheckedChanged
        If radOnSelectedDay.Checked = True Then
            dtpDate.Enabled = True
        Else
            dtpDate.Enabled = False
        End If
    End Sub

End Class
