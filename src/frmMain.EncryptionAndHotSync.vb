Imports Scripting
Imports ExplorerControls
Imports CodeVendor.Controls
Imports System.Data.SQLite
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: source, then password match, then empty password, then length,
    ''' then the user's confirmation. Nothing is started until every check passes.
    ''' </summary>
    Private Sub btnEncryptConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncryptConfirm.Click
        Dim strSource As String = ""
        ' A selection in the list view takes priority over the tree. The tree is used only when no
        ' list item is selected.
        If expEncryptLV.SelectedItems.Count > 0 Then
            If expEncryptLV.SelectedItems(0).SubItems(1).Text.ToUpper = "SYSTEM FOLDER" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Sub-item 5 of the selected list item is used as the full path.
            strSource = expEncryptLV.SelectedItems(0).SubItems(5).Text
        Else
            If expEncryptTree.SelectedItem.IsNetworkDrive Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expEncryptTree.SelectedItem.IsSystem Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            ElseIf expEncryptTree.SelectedItem.DisplayName.ToUpper = "DESKTOP" Then
                ' The Desktop node is mapped to the real desktop directory path, because its tree
                ' path is not an ordinary folder path.
                strSource = CShItem.DesktopDirectoryPath
            ElseIf expEncryptTree.SelectedItem.DisplayName.ToUpper = "MY COMPUTER" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expEncryptTree.SelectedItem.DisplayName.ToUpper = "RECYCLE BIN" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf (Not IO.Directory.Exists(expEncryptTree.SelectedItem.Path)) Then

            Else
                strSource = expEncryptTree.SelectedItem.Path
            End If
        End If
        If strSource = "" Then
            MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If txtEncryptPass.Text <> txtEncryptConPass.Text Then
            MessageBox.Show("Please provide password and confirm password same", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' This check can only fail when both boxes are empty, because the match check above has
        ' already passed. Lengths 1 and 2 are rejected by the next check instead.
        If txtEncryptPass.Text.Length = 0 Then
            MessageBox.Show("Please provide password!Blank password is not allowed", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtEncryptPass.Text.Length < 3 Then
            MessageBox.Show("Please provide password atleast three character long", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("All files and folders to be used for encryption or decryption should be closed or you may lose data" & vbCrLf & "The process may take some time, Press 'Yes' to continue", "Corvale Pro Backup", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The suffix test is case-sensitive, so "x.ENCRYPTED" is not treated as already encrypted.
        If strSource.EndsWith(".Encrypted") Then
            MessageBox.Show("This file is already encrypted", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf IO.File.Exists(strSource) Then

            Dim obj As New Encypt_DecryptItem
            obj.source = strSource
            obj.Direction = RijndaelManaged_Encryption.CryptoAction.ActionEncrypt
            obj.type = "file"
            obj.up = AddressOf UpdateProgressEncrypt
            obj.Password = txtEncryptPass.Text
            pgEncryption.Visible = True
            lblEncrypt.Visible = True
            obj.StartAction()

        Else
            Dim obj As New Encypt_DecryptItem
            obj.source = strSource
            obj.Direction = RijndaelManaged_Encryption.CryptoAction.ActionEncrypt
            obj.type = "folder"
            obj.up = AddressOf UpdateProgressEncrypt
            obj.Password = txtEncryptPass.Text
            pgEncryption.Visible = True
            lblEncrypt.Visible = True
            obj.StartAction()

        End If


    End Sub
    ''' <summary>
    ''' Walks a folder tree depth-first. It handles the files directly in folderName first, then
    ''' calls itself for each subfolder with the same direction and password. Returns False when a
    ''' file in the tree failed.
    ''' </summary>
    Private Function FolderEncryption_Decryption(ByVal folderName As String, ByVal Direction As RijndaelManaged_Encryption.CryptoAction, ByVal Password As String) As Boolean

        ' Create an instance of directory info.
        Dim di As New IO.DirectoryInfo(folderName)
        Dim fi As IO.FileInfo
        Dim dinext As IO.DirectoryInfo
        Dim objen As RijndaelManaged_Encryption
        FolderEncryption_Decryption = True

        ' Encrypt or decrypt the files in the directory.
        For Each fi In di.GetFiles()
            If Direction = RijndaelManaged_Encryption.CryptoAction.ActionEncrypt Then
                ' Files that already carry the suffix are skipped when encrypting, so running the
                ' method twice does not produce "a.txt.Encrypted.Encrypted".
                If fi.FullName.EndsWith(".Encrypted") Then

                Else
                    Try
                        objen = New RijndaelManaged_Encryption
                        ' Output is written beside the input with ".Encrypted" appended. An
                        ' exception on one file makes the result False, and the loop goes on with
                        ' the next file.
                        objen.EncryptOrDecryptFile(fi.FullName, fi.FullName & ".Encrypted", RijndaelManaged_Encryption.CryptoAction.ActionEncrypt, Password)
                    Catch ex As Exception
                        FolderEncryption_Decryption = False
                    End Try
                End If
            Else
                Dim objCrypt As New RijndaelManaged_Encryption
                If fi.FullName.EndsWith(".Encrypted") Then
                    Try
                        ' The output name drops everything after the last dot. For example,
                        ' "C:\d\a.txt.Encrypted" becomes "C:\d\a.txt".
                        Dim Result As Boolean = objCrypt.TryEncryptOrDecryptFile(fi.FullName, fi.FullName.Substring(0, fi.FullName.LastIndexOf(".")), RijndaelManaged_Encryption.CryptoAction.ActionDecrypt, Password)
                        ' A False result, which may come from a wrong password, stops this call and
                        ' returns False. The remaining files and subfolders of this folder are
                        ' skipped, while a parent call carries on with its other subfolders.
                        If Result = False Then Return False
                    Catch ex As Exception
                        FolderEncryption_Decryption = False
                    End Try
                Else

                End If

            End If
        Next

        ' The recursion has no depth limit other than the real folder nesting.
        For Each dinext In di.GetDirectories()
            If Not FolderEncryption_Decryption(dinext.FullName, Direction, Password) Then FolderEncryption_Decryption = False
        Next

    End Function

    ''' <summary>
    ''' Mirrors the encrypt handler in resolving the source and checking the password. It differs
    ''' only in the final file/folder split, where a single file must carry the ".Encrypted" suffix.
    ''' </summary>
    Private Sub btnDecryptConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecryptConfirm.Click
        Dim strSource As String = ""
        If expDecryptLV.SelectedItems.Count > 0 Then
            If expDecryptLV.SelectedItems(0).SubItems(1).Text.ToUpper = "SYSTEM FOLDER" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            strSource = expDecryptLV.SelectedItems(0).SubItems(5).Text

        Else
            If expDecryptTree.SelectedItem.IsNetworkDrive Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expDecryptTree.SelectedItem.IsSystem Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            ElseIf expDecryptTree.SelectedItem.DisplayName.ToUpper = "DESKTOP" Then
                strSource = CShItem.DesktopDirectoryPath
            ElseIf expDecryptTree.SelectedItem.DisplayName.ToUpper = "MY COMPUTER" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf expDecryptTree.SelectedItem.DisplayName.ToUpper = "RECYCLE BIN" Then
                MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf (Not IO.Directory.Exists(expDecryptTree.SelectedItem.Path)) Then

            Else
                strSource = expDecryptTree.SelectedItem.Path
            End If
        End If
        If strSource = "" Then
            MessageBox.Show("Please select a normal folder", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtDecryptPass.Text <> txtDecryptConPass.Text Then
            MessageBox.Show("Please provide password and confirm password same", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtDecryptPass.Text.Length = 0 Then
            MessageBox.Show("Please provide password!Blank password is not allowed", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtDecryptPass.Text.Length < 3 Then
            MessageBox.Show("Please provide password atleast three character long", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("All files and folders to be used for encryption or decryption should be closed or you may lose data" & vbCrLf & "The process may take some time, Press 'Yes' to continue", "Corvale Pro Backup", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If IO.File.Exists(strSource) Then

            ' Only single files are checked for the suffix. A folder is always passed on, and
            ' which of its files get decrypted is left to the worker.
            If Not strSource.EndsWith(".Encrypted") Then
                MessageBox.Show("This file is not encrypted", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim obj As New Encypt_DecryptItem
            obj.source = strSource
            obj.Direction = RijndaelManaged_Encryption.CryptoAction.ActionDecrypt
            obj.type = "file"
            ' Decryption reports through the same UpdateProgressEncrypt callback as encryption,
            ' while this handler makes pgDecrypt and lblDecrypt visible.
            obj.up = AddressOf UpdateProgressEncrypt
            obj.Password = txtDecryptPass.Text
            pgDecrypt.Visible = True
            lblDecrypt.Visible = True
            obj.StartAction()

        Else
            Dim obj As New Encypt_DecryptItem
            obj.source = strSource
            obj.Direction = RijndaelManaged_Encryption.CryptoAction.ActionDecrypt
            obj.type = "folder"
            obj.up = AddressOf UpdateProgressEncrypt
            obj.Password = txtDecryptPass.Text
            pgDecrypt.Visible = True
            lblDecrypt.Visible = True
            obj.StartAction()
        End If


    End Sub

    ''' <summary>
    ''' Receives Encypt_DecryptItem status for both confirm handlers: TRANSFERRING shows the bar and
    ''' label of the running direction, COMPLETE or BakupERROR hides them and tells the user.
    ''' A report from the worker's thread is handed to the window's thread first.
    ''' </summary>
    Private Sub UpdateProgressEncrypt(ByVal item As Encypt_DecryptItem, ByVal status As EncryptAction)
        If Me.InvokeRequired Then
            Me.Invoke(New updateStatusEncrypt(AddressOf UpdateProgressEncrypt), item, status)
            Exit Sub
        End If
        Dim pg As ProgressBar = pgEncryption
        Dim lbl As Label = lblEncrypt
        Dim work As String = "Encryption"
        If item.Direction = RijndaelManaged_Encryption.CryptoAction.ActionDecrypt Then
            pg = pgDecrypt
            lbl = lblDecrypt
            work = "Decryption"
        End If
        pg.Visible = (status = EncryptAction.TRANSFERRING)
        lbl.Visible = pg.Visible
        If status = EncryptAction.COMPLETE Then
            MessageBox.Show(work & " completed", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf status = EncryptAction.BakupERROR Then
            MessageBox.Show("Error during " & work.ToLower, "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next are identical. Switching the radio buttons raises CheckedChanged
    ''' on both, and either one keeps GrpSchedule enabled only for scheduled jobs.
    ''' </summary>
    Private Sub radHotSyncmanual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radHotSyncmanual.CheckedChanged
        If radHotSyncmanual.Checked = True Then
            GrpSchedule.Enabled = False
        ElseIf radHotSyncScheduled.Checked = True Then
            GrpSchedule.Enabled = True
        End If
    End Sub

    Private Sub radHotSyncScheduled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radHotSyncScheduled.CheckedChanged
        If radHotSyncmanual.Checked = True Then
            GrpSchedule.Enabled = False
        ElseIf radHotSyncScheduled.Checked = True Then
            GrpSchedule.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. Other handlers depend on the sub-item order set here: 0
    ''' source, 1 destination, 2 Direction, 3 id, 4 action, 5 date, 6 time.
    ''' </summary>
    Sub FillHotSyncList()
        Try
            dshotsync.Clear()
            ' Only rows with status 'Y' are loaded, so soft-deleted jobs never reappear in the
            ' list.
            Dim strSQL As String = "select * from  tbl_hotsync where status='Y'"
            da = New SQLiteDataAdapter(strSQL, cn)
            ' Fill opens cn itself when it is closed and closes it again, which is why callers
            ' close cn before calling this method.
            da.Fill(dshotsync)
            ListViewhotsync.Items.Clear()
            For Each row As DataRow In dshotsync.Tables(0).Rows

                ' Image index 0 is taken from the list view's image list, if one is assigned.
                Dim item As New ListViewItem(row.Item("source").ToString, 0)
                item.SubItems.Add(row.Item("destination").ToString)
                item.SubItems.Add(row.Item("Direction").ToString)
                item.SubItems.Add(row.Item("id").ToString)
                item.SubItems.Add(row.Item("action").ToString)
                item.SubItems.Add(row.Item("hotsyncdate").ToString)
                item.SubItems.Add(row.Item("hotsynctime").ToString)
                ListViewhotsync.Items.Add(item)


            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub CmdAddSyncGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddSyncGrid.Click

        If TxtSyncSource.Text = "" Then
            MessageBox.Show("Please select source and destination first", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If TxtSyncDEst.Text = "" Then
            MessageBox.Show("Please select source and destination first", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Direction stays empty if neither radio button is checked, and the empty value is stored
        ' as it is.
        Dim Direction As String = ""
        If optHotSync1.Checked = True Then
            Direction = "UniDirection"
        ElseIf OptHotSync2.Checked = True Then
            Direction = "BiDirection"
        End If
        Dim Action As String = ""
        Dim schDate As String = ""
        Dim SchTime As String = ""
        If radHotSyncmanual.Checked = True Then
            Action = "Manual"
            schDate = ""
            SchTime = ""
        ElseIf radHotSyncScheduled.Checked = True Then
            Action = "Scheduled"
            ' Stored as "H:mm:ss" with no leading zero on the hour, e.g. "9:05:00" for 9:05 AM, so
            ' that tnrHotSync_Tick, cutting the seconds, gets the "H:mm" form it builds for now.
            schDate = dtpHotSyncDate.Value.Date.ToShortDateString
            SchTime = dtpHotSyncTime.Value.TimeOfDay.ToString("h\:mm\:ss")

            ' Today's date needs a time later than now. Any future date accepts any time, and a
            ' past date is refused.
            If dtpHotSyncDate.Value.Date = System.DateTime.Now.Date Then
                If dtpHotSyncTime.Value.TimeOfDay <= System.DateTime.Now.TimeOfDay Then
                    MessageBox.Show("Please choose valid time", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            ElseIf dtpHotSyncDate.Value.Date < System.DateTime.Now.Date Then
                MessageBox.Show("Please choose valid date", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


        End If


        ' The values go in as parameters, so quotes in the folder paths cannot break the
        ' statement.
        Dim Cmd As New SQLiteCommand
        Cmd.Connection = cn
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = "insert into tbl_hotsync(source,destination,Direction,id,Action,HotSyncDate,HotSyncTime,status) values(@source,@destination,@direction,@id,@action,@hotsyncdate,@hotsynctime,'Y')"
        Cmd.Parameters.AddWithValue("@source", TxtSyncSource.Text)
        Cmd.Parameters.AddWithValue("@destination", TxtSyncDEst.Text)
        Cmd.Parameters.AddWithValue("@direction", Direction)
        ' GetNextID runs here, before the Try. It opens and closes cn on its own and never throws,
        ' so cn is closed again when the Try below reopens it.
        Cmd.Parameters.AddWithValue("@id", CStr(GetNextID()))
        Cmd.Parameters.AddWithValue("@action", Action)
        Cmd.Parameters.AddWithValue("@hotsyncdate", schDate)
        Cmd.Parameters.AddWithValue("@hotsynctime", SchTime)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Cmd.ExecuteNonQuery()
            ' The list is reloaded only after a successful insert. The form is then reset to its
            ' defaults: one-way, manual, now.
            FillHotSyncList()
            TxtSyncSource.Text = ""
            TxtSyncDEst.Text = ""
            optHotSync1.Checked = True
            radHotSyncmanual.Checked = True
            dtpHotSyncDate.Value = System.DateTime.Now.Date
            dtpHotSyncTime.Value = System.DateTime.Now
            MessageBox.Show("Successfully added in hot sync list", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Unexpected error occured", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' cn is closed on both success and failure. This matches the open-when-closed pattern
            ' that the other database methods expect.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub CmdChooseSourceSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChooseSourceSync.Click
        If fd1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtSyncSource.Text = fd1.SelectedPath
        End If
    End Sub

    Private Sub CmdChooseDestSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChooseDestSync.Click
        If fd1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtSyncDEst.Text = fd1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Takes the job id from sub-item 3 of the first selected row. A non-numeric value makes Parse
    ''' throw, and the handler reports it as an unexpected error.
    ''' </summary>
    Private Sub CmdDeleteSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDeleteSync.Click
        If ListViewhotsync.SelectedItems.Count <> 0 Then
            Try
                Dim id As Integer = Integer.Parse(ListViewhotsync.SelectedItems(0).SubItems(3).Text)
                If DeleteFromHotSyncList(id) = True Then
                    MessageBox.Show("Successfully removed from hot sync list", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Unexpected error occured", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Unexpected error occured", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            End Try
        Else
            MessageBox.Show("You have not selected any record", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Marks a job inactive instead of removing the row, then reloads the list. It returns False on
    ''' any failure and True otherwise.
    ''' </summary>
    Private Function DeleteFromHotSyncList(ByVal id As Integer) As Boolean
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()


            ElseIf cn.State = ConnectionState.Broken Then
                cn.Close()
                cn.Open()

            End If

            ' The id is an Integer, so only digits and a sign can reach the concatenated SQL. For
            ' example, 7 gives "where id=7".
            Dim cm As New SQLiteCommand("update tbl_hotsync set status='N' where id=" & id & "", cn)
            cm.ExecuteNonQuery()
            ' cn is closed before FillHotSyncList, so that the adapter's Fill opens and closes it
            ' on its own.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            FillHotSyncList()
            Return True
        Catch ex As Exception
            Return False
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest stored id plus one. For example, ids 1, 2 and 5 give 6.
    ''' </summary>
    Private Function GetNextID() As Integer
        Dim iVal As Integer

        Dim cmd As New SQLiteCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.CommandText = "select max(id)from tbl_hotsync"
            ' On an empty table max(id) is NULL. Converting DBNull to Integer throws, the
            ' exception is swallowed, iVal stays 0, and the method returns 1. Any other database
            ' failure also yields 1.
            iVal = cmd.ExecuteScalar
        Catch ex As Exception

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return iVal + 1
    End Function


    ''' <summary>
    ''' Runs the selected job. Every value is read from the list-view sub-items that FillHotSyncList
    ''' filled, not from the database.
    ''' </summary>
    Private Sub CmdAddSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddSync.Click

        Try
            If ListViewhotsync.SelectedItems.Count = 0 Then
                MessageBox.Show("You have not selected any record", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Both folders are checked when the job starts rather than when it was added, because
            ' they may have been moved or deleted since then.
            If Not IO.Directory.Exists(ListViewhotsync.SelectedItems(0).SubItems(0).Text) Then
                MessageBox.Show("Source was not found", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not IO.Directory.Exists(ListViewhotsync.SelectedItems(0).SubItems(1).Text) Then
                MessageBox.Show("Destination not found", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Label9.Visible = True
            HotSyncProgressBar.Visible = True
            ' The bar's maximum is set to 100 here and in every status branch, so progress values
            ' are read as percentages.
            HotSyncProgressBar.Maximum = 100

            Dim obj As New hotSync
            obj._source = ListViewhotsync.SelectedItems(0).SubItems(0).Text
            obj._Destination = ListViewhotsync.SelectedItems(0).SubItems(1).Text
            obj._id = CInt(ListViewhotsync.SelectedItems(0).SubItems(3).Text)
            obj._Direction = ListViewhotsync.SelectedItems(0).SubItems(2).Text
            obj._action = ListViewhotsync.SelectedItems(0).SubItems(4).Text
            obj._HotSyncDate = ListViewhotsync.SelectedItems(0).SubItems(5).Text
            obj._HotSyncTime = ListViewhotsync.SelectedItems(0).SubItems(6).Text
            ' The worker reports status through this callback, passing itself back so that the
            ' handler can read _id and _action.
            obj.up = AddressOf UpadteHotsyncUpdate

            ' A new Thread is not a background thread by default, so the process keeps running
            ' until Sync returns, even if the form is closed.
            Dim t As New Thread(AddressOf obj.Sync)
            t.Start()


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reacts to the status reports from a running job. Statuses other than TRANSFERRING, COMPLETE
    ''' and ERROR are ignored.
    ''' A report from the worker's thread is handed to the window's thread first.
    ''' </summary>
    Private Sub UpadteHotsyncUpdate(ByVal str As hotSync, ByVal s As SyncStatus)
        If Me.InvokeRequired Then
            Me.Invoke(New UpdateStatus(AddressOf UpadteHotsyncUpdate), str, s)
            Exit Sub
        End If
        If s = SyncStatus.TRANSFERRING Then
            Label9.Visible = True
            HotSyncProgressBar.Visible = True
            HotSyncProgressBar.Maximum = 100

        ElseIf s = SyncStatus.COMPLETE Then
            Label9.Visible = False
            HotSyncProgressBar.Visible = False
            HotSyncProgressBar.Maximum = 100
            ' Manual and scheduled jobs are both soft-deleted once they complete, so a finished
            ' job leaves the list either way. Only a manual run shows a message.
            If str._action = "Manual" Then
                DeleteFromHotSyncList(str._id)
                MessageBox.Show("Hot sync done", "Corvale Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If str._action = "Scheduled" Then
                DeleteFromHotSyncList(str._id)
            End If

        ElseIf s = SyncStatus.ERROR Then
            Label9.Visible = False
            HotSyncProgressBar.Visible = False
            HotSyncProgressBar.Maximum = 100
        End If
    End Sub
End Class
