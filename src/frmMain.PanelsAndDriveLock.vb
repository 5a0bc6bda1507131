' Sets up the main window when it loads and switches its panels in response to the header and back
' buttons. It also runs the drive lock and unlock screens. Load registers Ctrl+Alt+F7 through
' RegisterGlobalHotKey, fills both drive lists and starts the two timers on the next whole minute.
' It then tests the database connection before FillHotSyncList and FillTask run. Each button
' handler shows one content panel plus its button bar and hides the rest. The lock handler
' validates the drive and password, then calls Lock. The unlock handler finds marker folders and a
' stored password file, checks the password and picks an Unlock method from the stored type.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " frmMain_Load "
    ' handles form load
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim drv As System.IO.DriveInfo

        ' MOD_ALT Or MOD_CONTROL combines the two modifier bit flags into one value; if
        ' registration fails, RegisterGlobalHotKey reports nothing and hotkeyID stays zero, so the
        ' form still loads.
        Me.RegisterGlobalHotKey(Keys.F7, MOD_ALT Or MOD_CONTROL)

        dtpTime.Value = DateTime.Now

        ' The start state shows only pnlmain, the same set of panel values that RestoreForm
        ' applies when the window is brought back.
        pnlmain.Visible = True
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlLockButton.Visible = False
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        pnlDecypt.Visible = False

        ' The same drive name goes into both lists, so lstdrive, read by the lock handler, and
        ' lstdrive1, read by the unlock handler, start with identical entries filled here at load.
        For Each drv In My.Computer.FileSystem.Drives
            lstdrive.Items.Add(drv.Name)
            lstdrive1.Items.Add(drv.Name)
        Next
        tnrHotSync.Enabled = True
        Dim sec As Double
        ' Example: loading at 12:00:45 gives sec = 15, so both timers first fire 15000 ms later at
        ' 12:01:00; at second 0 the interval is a full 60000 ms.
        sec = 60 - DateTime.Now.Second
        tnrHotSync.Interval = CInt(sec * 1000)
        tnrHotSync.Enabled = True
        tmrAdvancebackup.Interval = CInt(sec * 1000)
        tmrAdvancebackup.Enabled = True
        ' With this set to False, controls touched from other threads raise no cross-thread
        ' exception.
        Control.CheckForIllegalCrossThreadCalls = False
        Try
            ' The connection is opened only to prove it can be; Finally closes it again whether or
            ' not Open succeeded, so no connection stays open after load.
            cn = New SQLite.SQLiteConnection
            cn.ConnectionString = connectionString
            Try
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
            Catch ex As Exception
                MessageBox.Show("Database connecting problem", "Prominent Pro Backup", MessageBoxButtons.OK)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            End Try
            ' These run even after the connection test failed, because the inner Catch only shows
            ' a message; any exception they throw is caught by the outer Catch and shown with its
            ' own text.
            FillHotSyncList()
            FillTask()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Prominent Pro Backup", MessageBoxButtons.OK)
        End Try
        ' And evaluates both operands here; ShowDialog blocks the rest of Load until the demo
        ' window is closed.
        If demo = "Y" And tot = 0 Then
            Dim demoDisplay As New frmDemoDisplay
            demoDisplay.ShowDialog()

        End If


    End Sub
#End Region
#Region " Herder menu button click"
   ''' <summary>
   ''' Each header handler sets all thirteen panel flags, so the resulting screen does not depend on
   ''' which panel was visible before; this one shows pnlAdvancebackup with the pnlBackButton bar,
   ''' the same state as btnAdvanceBackup.
   ''' </summary>
   Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlSetting.Visible = False
        pnlBackButton.Visible = True
        pnlLockButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlUnlock.Visible = False
        pnlDecypt.Visible = False
        pnlAdvancebackup.Visible = True
        pnlQuickBackup.Visible = False
        pnlLock.Visible = False
  End Sub

    ''' <summary>
    ''' Shows the encryption panel with its pnlEncrptBtn bar; unlike btnEncyptPanel below, it does
    ''' not refresh expEncryptLV.
    ''' </summary>
    Private Sub btnEncyption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEncyption.Click
         pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = True
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlDecypt.Visible = False
        pnlLockButton.Visible = False
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = True
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
  End Sub

    ''' <summary>
    ''' The HotSync panel shares the pnlBackButton bar with the backup panels, so the backup buttons
    ''' stay reachable from it.
    ''' </summary>
    Private Sub btnHotSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHotSync.Click
         pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = True
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlDecypt.Visible = False
        pnlLockButton.Visible = False
        pnlBackButton.Visible = True
        pnlEncrptBtn.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        pnlUnlock.Visible = False
  End Sub
    ''' <summary>
    ''' Produces the same panel state as btnDiskLock_Click: pnlLock together with the pnlLockButton
    ''' bar.
    ''' </summary>
    Private Sub btnLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLock.Click
         pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = True
        pnlSetting.Visible = False
        pnlLockButton.Visible = True
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
  End Sub

    ''' <summary>
    ''' Home restores the load state, with pnlmain alone visible.
    ''' </summary>
    Private Sub btnHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHome.Click
         pnlmain.Visible = True
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlLockButton.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        pnlUnlock.Visible = False
  End Sub

  ''' <summary>
  ''' Settings shows pnlSetting with no button bar at all.
  ''' </summary>
  Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click
         pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = True
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlLockButton.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        pnlUnlock.Visible = False
  End Sub
#End Region
#Region " Back Button"
    ''' <summary>
    ''' The two back-bar buttons differ only in whether pnlAdvancebackup or pnlQuickBackup is shown;
    ''' pnlBackButton stays visible in both, so the user can switch between them.
    ''' </summary>
    Private Sub btnAdvanceBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdvanceBackup.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlDecypt.Visible = False
        pnlSetting.Visible = False
        pnlBackButton.Visible = True
        pnlLockButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = True
        pnlQuickBackup.Visible = False
        pnlLock.Visible = False

    End Sub

    Private Sub btnQuickBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuickBackup.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlUnlock.Visible = False
        pnlSetting.Visible = False
        pnlBackButton.Visible = True
        pnlLockButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = True
        pnlLock.Visible = False
    End Sub
#End Region
#Region " Encryption Button click"
     ''' <summary>
     ''' Besides switching panels, this refreshes expEncryptLV so the list shows the current folder
     ''' contents each time the panel opens.
     ''' </summary>
     Private Sub btnEncyptPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEncyptPanel.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = True
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlDecypt.Visible = False
        pnlLockButton.Visible = False
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = True
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        expEncryptLV.RefreshList()
    End Sub
#End Region
#Region " Decryption Button click"
     ''' <summary>
     ''' The decrypt panel reuses the pnlEncrptBtn bar, keeping the encrypt and decrypt buttons
     ''' available side by side; expDecryptLV is refreshed on each visit.
     ''' </summary>
     Private Sub btnDecyptpanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDecyptpanel.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlDecypt.Visible = True
        pnlLockButton.Visible = False
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = True
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
        expDecryptLV.RefreshList()
    End Sub
#End Region
#Region " Lock Dissk"
    Private Sub btnDiskLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskLock.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = True
        pnlSetting.Visible = False
        pnlLockButton.Visible = True
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlUnlock.Visible = False
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
    End Sub

    ''' <summary>
    ''' The unlock panel keeps the shared pnlLockButton bar, so the user can move between the lock
    ''' and unlock screens.
    ''' </summary>
    Private Sub btnDiskUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskUnlock.Click
        pnlmain.Visible = False
        pnlBackup.Visible = False
        pnlEncryption.Visible = False
        PnlHotSync.Visible = False
        pnlLock.Visible = False
        pnlSetting.Visible = False
        pnlLockButton.Visible = True
        pnlBackButton.Visible = False
        pnlEncrptBtn.Visible = False
        pnlDecypt.Visible = False
        pnlUnlock.Visible = True
        pnlAdvancebackup.Visible = False
        pnlQuickBackup.Visible = False
    End Sub

    Private Sub btnLockDiskData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockDiskData.Click
        ' The empty Then branch acts as a negated test; only the first selected item is used
        ' later.
        If lstdrive.SelectedItems.Count > 0 Then
        Else
            MessageBox.Show("Please select a drive to lock data", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' One of the two radio buttons must be checked; any other state stops here before any
        ' drive checks run.
        If radNone.Checked = True Then
        ElseIf radWithEncryption.Checked = True Then
        Else
            MessageBox.Show("Please select any option", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Only the encrypted mode asks for confirmation, and Cancel leaves the password boxes
        ' untouched.
        If radWithEncryption.Checked = True Then


            Dim MyRes As DialogResult
            MyRes = MessageBox.Show("Locking/Unlocking the drive with encryption may take a long time, Press ok to Continue", "Prominent Pro Backup", MessageBoxButtons.OKCancel)
            If MyRes = DialogResult.Cancel Then
                Return
            End If
        End If
        ' The first character of the system directory is the Windows drive letter, for example
        ' C:\Windows\system32 gives C. The list entry D:\ gives D, and ToUpper makes the
        ' comparison case-insensitive.
        Dim envPath As String
        envPath = System.Environment.SystemDirectory
        envPath = envPath.Substring(0, 1)
        Dim lockDriveLetter As String
        lockDriveLetter = lstdrive.SelectedItems(0).ToString
        lockDriveLetter = lockDriveLetter.Substring(0, 1)
        If envPath.ToUpper = lockDriveLetter.ToUpper Then
            MessageBox.Show("Locking windows drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A and B are refused by letter alone, before the drive type is looked at.
        If lockDriveLetter.ToUpper = "A" Or lockDriveLetter.ToUpper = "B" Then
            MessageBox.Show("Locking a floopy drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The Scripting FileSystemObject supplies the drive type; only the drive whose letter
        ' matches is tested, and CDRom, RamDisk, Remote and UnknownType stop the handler, while
        ' other types fall through.
        Dim fso As New Scripting.FileSystemObject
        Dim d As Scripting.Drive
        For Each d In fso.Drives
            ' CD-Rom drives
            If d.DriveLetter.ToUpper = lockDriveLetter.ToUpper Then
                If d.DriveType = Scripting.DriveTypeConst.CDRom Then
                    MessageBox.Show("Locking a CD/DVD drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.RamDisk Then
                    MessageBox.Show("Locking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.Remote Then
                    MessageBox.Show("Locking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.UnknownType Then
                    MessageBox.Show("Locking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            End If
        Next d
        fso = Nothing
        ' Password rules: it must not be empty, its length must be 2 to 10 characters inclusive,
        ' so lengths 1 and 11 are refused, and it must equal the confirmation text exactly.
        If Txtpass.Text.Length = 0 Then
            MessageBox.Show("Please enter password", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Txtpass.Text.Length < 2 Or Txtpass.Text.Length > 10 Then
            MessageBox.Show("Invalid password ", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Txtpass.Text <> TxtConPass.Text Then
            MessageBox.Show("Password and confirmed password is not same", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The plain branch ends with Exit Sub, so the encrypted code below runs only when
        ' radWithEncryption is checked; both outcomes clear the password boxes.
        If radNone.Checked = True Then
            Dim plainLock As New Lock
            Dim plainLocked As Boolean
            plainLocked = plainLock.LockDisk(lockDriveLetter, Txtpass.Text)
            If plainLocked = True Then
                MessageBox.Show("Locked successfully", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Txtpass.Text = ""
                TxtConPass.Text = ""
            Else
                MessageBox.Show("Error occured", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Txtpass.Text = ""
                TxtConPass.Text = ""
            End If
            Exit Sub
        End If
        Dim encryptedLock As New Lock
        Dim encryptedLocked As Boolean
        ' The algorithm is passed by name, and this handler always sends RijndaelManaged; the
        ' unlock handler later reads a type back from the lock file and compares it with such
        ' names.
        encryptedLocked = encryptedLock.LockDiskWithEncyption(lockDriveLetter, Txtpass.Text, "RijndaelManaged")
        If encryptedLocked = True Then
            MessageBox.Show("Locked successfully", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Txtpass.Text = ""
            TxtConPass.Text = ""
        Else
            MessageBox.Show("Error occured", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Txtpass.Text = ""
            TxtConPass.Text = ""
        End If
        Exit Sub
    End Sub

    Private Sub btnUnLockDiskData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnLockDiskData.Click
        ' Unlocking repeats the lock handler's drive checks, but reads lstdrive1 and the txtPass1
        ' and txtConfirmPass1 boxes instead.
        If lstdrive1.SelectedItems.Count > 0 Then
        Else
            MessageBox.Show("Please select a drive to lock data", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim envPath As String
        envPath = System.Environment.SystemDirectory
        Dim flaglock As Boolean
        flaglock = False
        envPath = envPath.Substring(0, 1)
        Dim lockDriveLetter As String
        lockDriveLetter = lstdrive1.SelectedItems(0).ToString
        lockDriveLetter = lockDriveLetter.Substring(0, 1)
        If envPath.ToUpper = lockDriveLetter.ToUpper Then
            MessageBox.Show("Unlocking windows drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If lockDriveLetter.ToUpper = "A" Or lockDriveLetter.ToUpper = "B" Then
            MessageBox.Show("Unlocking a floopy drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim fso As New Scripting.FileSystemObject
        Dim d As Scripting.Drive
        For Each d In fso.Drives
            ' CD-Rom drives
            If d.DriveLetter.ToUpper = lockDriveLetter.ToUpper Then
                If d.DriveType = Scripting.DriveTypeConst.CDRom Then
                    MessageBox.Show("Unlocking a CD/DVD drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.RamDisk Then
                    MessageBox.Show("Unlocking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.Remote Then
                    MessageBox.Show("Unlocking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                ElseIf d.DriveType = Scripting.DriveTypeConst.UnknownType Then
                    MessageBox.Show("Unlocking a ram drive is not allowed", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            End If
        Next d
        fso = Nothing

        If txtPass1.Text.Length = 0 Then
            MessageBox.Show("Please enter password", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtPass1.Text.Length < 2 Or txtPass1.Text.Length > 10 Then
            MessageBox.Show("Invalid password ", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtPass1.Text <> txtConfirmPass1.Text Then
            MessageBox.Show("Password and confirmed password is not same", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A drive counts as locked when any of four folders exists at its root: recycler or
        ' ~~bp~~, each with or without Lock.LOCK_SUFFIX appended; if none exists, the handler
        ' stops here.
        Dim flag As Boolean
        flag = False
        If System.IO.Directory.Exists(lockDriveLetter & ":\recycler" & Lock.LOCK_SUFFIX) = True Then
            flag = True
        ElseIf System.IO.Directory.Exists(lockDriveLetter & ":\recycler") = True Then
            flag = True
        ElseIf System.IO.Directory.Exists(lockDriveLetter & ":\~~bp~~" & Lock.LOCK_SUFFIX) = True Then
            flag = True
        ElseIf System.IO.Directory.Exists(lockDriveLetter & ":\~~bp~~") = True Then
            flag = True
        Else
            flaglock = True
            MessageBox.Show("This drive is not locked", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPass1.Text = ""
            txtConfirmPass1.Text = ""
            Exit Sub
        End If
        If flaglock = True Then
            MessageBox.Show("This drive is not locked", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPass1.Text = ""
            txtConfirmPass1.Text = ""
        Else
            Dim strFolderLocation As String
            ' The five candidate paths for the pF\p file are tried in this order and the first
            ' existing one wins. For drive E the first candidate is E:\recycler, then the suffix,
            ' then \~~bp~~, the suffix again and \pF\p.
            If System.IO.File.Exists(lockDriveLetter & ":\recycler" & Lock.LOCK_SUFFIX & "\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p") Then
                strFolderLocation = lockDriveLetter & ":\recycler" & Lock.LOCK_SUFFIX & "\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p"
            ElseIf System.IO.File.Exists(lockDriveLetter & ":\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p") Then
                strFolderLocation = lockDriveLetter & ":\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p"
            ElseIf System.IO.File.Exists(lockDriveLetter & ":\recycler\~~bp~~" & "\pF\p") Then
                strFolderLocation = lockDriveLetter & ":\recycler\~~bp~~" & "\pF\p"
            ElseIf System.IO.File.Exists(lockDriveLetter & ":\~~bp~~" & "\pF\p") Then
                strFolderLocation = lockDriveLetter & ":\~~bp~~" & "\pF\p"
            ElseIf System.IO.File.Exists(lockDriveLetter & ":\recycler\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p") Then
                strFolderLocation = lockDriveLetter & ":\recycler\~~bp~~" & Lock.LOCK_SUFFIX & "\pF\p"
            Else
                strFolderLocation = ""
            End If
            ' A marker folder without any pF\p file in the expected places ends the unlock with a
            ' general error and no password check.
            If strFolderLocation = "" Then
                MessageBox.Show("Unexpected error occured", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPass1.Text = ""
                txtConfirmPass1.Text = ""
                Exit Sub
            End If

            Dim sr As System.IO.StreamReader
            Dim strtype As String
            Dim strPass As String
            ' The file holds the stored password on its first line and the lock type on its
            ' second. With only one line, strtype is Nothing, which equals none of the type names
            ' and so reaches the plain UnLockDisk branch.
            sr = System.IO.File.OpenText(strFolderLocation)

            strPass = sr.ReadLine
            strtype = sr.ReadLine
            sr.Close()
            ' decryption returns nothing used here; its result is read from the shared field
            ' Encryption_decrypt.globalfinal, so it must run before the comparison, which is exact
            ' and case-sensitive.
            Encryption_decrypt.decryption(strPass)
            If txtPass1.Text <> Encryption_decrypt.globalfinal Then


                MessageBox.Show("Wrong password", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPass1.Text = ""
                txtConfirmPass1.Text = ""
                Exit Sub
            End If

            Dim flagUnlock As Boolean
            ' NONE tries the plain unlock a second time if the first attempt returns False. The
            ' two cipher names pass the typed password and the stored type to
            ' UnLockDiskWithEncryption, and any other type falls back to the plain unlock.
            If strtype = "NONE" Then
                Dim unlocker As New Unlock
                flagUnlock = unlocker.UnLockDisk(lockDriveLetter)
                If flagUnlock = False Then
                    flagUnlock = unlocker.UnLockDisk(lockDriveLetter)
                End If
            ElseIf strtype = "RijndaelManaged" Then
                Dim unlocker As New Unlock
                flagUnlock = unlocker.UnLockDiskWithEncryption(lockDriveLetter, txtPass1.Text, strtype)
            ElseIf strtype = "DESCryptoServiceProvider" Then
                Dim unlocker As New Unlock
                flagUnlock = unlocker.UnLockDiskWithEncryption(lockDriveLetter, txtPass1.Text, strtype)
            Else
                Dim unlocker As New Unlock
                flagUnlock = unlocker.UnLockDisk(lockDriveLetter)
            End If

            ' Whatever the result, both password boxes are cleared, so the next attempt always
            ' needs the password typed again.
            If flagUnlock = True Then
                MessageBox.Show("Unlocked successfully", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPass1.Text = ""
                txtConfirmPass1.Text = ""
            Else
                MessageBox.Show("Error occured", "Prominent Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtPass1.Text = ""
                txtConfirmPass1.Text = ""
            End If
        End If
    End Sub
#End Region

End Class
