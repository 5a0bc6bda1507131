Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.btnEncyption = New System.Windows.Forms.Button()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.pnlEncrptBtn = New System.Windows.Forms.Panel()
        Me.btnEncyptPanel = New System.Windows.Forms.Button()
        Me.btnDecyptpanel = New System.Windows.Forms.Button()
        Me.pnlLockButton = New System.Windows.Forms.Panel()
        Me.btnDiskLock = New System.Windows.Forms.Button()
        Me.btnDiskUnlock = New System.Windows.Forms.Button()
        Me.pnlBackButton = New System.Windows.Forms.Panel()
        Me.btnQuickBackup = New System.Windows.Forms.Button()
        Me.btnAdvanceBackup = New System.Windows.Forms.Button()
        Me.btnHotSync = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.PnlHotSync = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.grpSc = New System.Windows.Forms.GroupBox()
        Me.radHotSyncmanual = New System.Windows.Forms.RadioButton()
        Me.radHotSyncScheduled = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.optHotSync1 = New System.Windows.Forms.RadioButton()
        Me.OptHotSync2 = New System.Windows.Forms.RadioButton()
        Me.GrpSchedule = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHotSyncTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpHotSyncDate = New System.Windows.Forms.DateTimePicker()
        Me.CmdAddSyncGrid = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CmdAddSync = New System.Windows.Forms.Button()
        Me.CmdDeleteSync = New System.Windows.Forms.Button()
        Me.ListViewhotsync = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Direction = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.iD = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.HotSyncProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CmdChooseDestSync = New System.Windows.Forms.Button()
        Me.CmdChooseSourceSync = New System.Windows.Forms.Button()
        Me.TxtSyncDEst = New System.Windows.Forms.TextBox()
        Me.TxtSyncSource = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlQuickBackup = New System.Windows.Forms.Panel()
        Me.lblQuickBackup = New System.Windows.Forms.Label()
        Me.QuickbackProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnQuickBackupConfirm = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.expTreeQuickDestination = New ExplorerControls.ExpTree()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.expLvQuickSource = New ExplorerControls.ExpList()
        Me.ExpListColumn13 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn14 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn15 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn16 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn17 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn18 = New ExplorerControls.ExpListColumn()
        Me.expTreeQuickSource = New ExplorerControls.ExpTree()
        Me.pnlAdvancebackup = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblAdvacneBackup = New System.Windows.Forms.Label()
        Me.grpWhen = New System.Windows.Forms.GroupBox()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.grpFrequncy = New System.Windows.Forms.GroupBox()
        Me.cmbday = New System.Windows.Forms.ComboBox()
        Me.radSelDay = New System.Windows.Forms.RadioButton()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbWeekdays = New System.Windows.Forms.ComboBox()
        Me.cmbMonthly = New System.Windows.Forms.ComboBox()
        Me.radOnSelectedDay = New System.Windows.Forms.RadioButton()
        Me.radMonthly = New System.Windows.Forms.RadioButton()
        Me.radWeekdays = New System.Windows.Forms.RadioButton()
        Me.radDaily = New System.Windows.Forms.RadioButton()
        Me.pgAdvancebackup = New System.Windows.Forms.ProgressBar()
        Me.lblresult1 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.lblbackUpMsg = New System.Windows.Forms.Label()
        Me.CmdBack = New System.Windows.Forms.Button()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.ListViewBackup = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Time = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CmdAdd = New System.Windows.Forms.Button()
        Me.CmdChooseDest = New System.Windows.Forms.Button()
        Me.CmdChooseSource = New System.Windows.Forms.Button()
        Me.TxtBackDest = New System.Windows.Forms.TextBox()
        Me.TxtBackSource = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlBackup = New System.Windows.Forms.Panel()
        Me.pnlmain = New System.Windows.Forms.Panel()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.pnlDecypt = New System.Windows.Forms.Panel()
        Me.pgDecrypt = New System.Windows.Forms.ProgressBar()
        Me.lblDecrypt = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnDecryptConfirm = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDecryptConPass = New System.Windows.Forms.TextBox()
        Me.txtDecryptPass = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.expDecryptLV = New ExplorerControls.ExpList()
        Me.ExpListColumn7 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn8 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn9 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn10 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn11 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn12 = New ExplorerControls.ExpListColumn()
        Me.expDecryptTree = New ExplorerControls.ExpTree()
        Me.pnlEncryption = New System.Windows.Forms.Panel()
        Me.pgEncryption = New System.Windows.Forms.ProgressBar()
        Me.lblEncrypt = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnEncryptConfirm = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtEncryptConPass = New System.Windows.Forms.TextBox()
        Me.txtEncryptPass = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.expEncryptLV = New ExplorerControls.ExpList()
        Me.ExpListColumn1 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn2 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn3 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn4 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn5 = New ExplorerControls.ExpListColumn()
        Me.ExpListColumn6 = New ExplorerControls.ExpListColumn()
        Me.expEncryptTree = New ExplorerControls.ExpTree()
        Me.pnlUnlock = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnUnLockDiskData = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtConfirmPass1 = New System.Windows.Forms.TextBox()
        Me.txtPass1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lstdrive1 = New System.Windows.Forms.ListBox()
        Me.pnlLock = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnLockDiskData = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtConPass = New System.Windows.Forms.TextBox()
        Me.Txtpass = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.radWithEncryption = New System.Windows.Forms.RadioButton()
        Me.radNone = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lstdrive = New System.Windows.Forms.ListBox()
        Me.fd1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tnrHotSync = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAdvancebackup = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.pnlEncrptBtn.SuspendLayout()
        Me.pnlLockButton.SuspendLayout()
        Me.pnlBackButton.SuspendLayout()
        Me.PnlHotSync.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.grpSc.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GrpSchedule.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.pnlQuickBackup.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlAdvancebackup.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpWhen.SuspendLayout()
        Me.grpFrequncy.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.pnlDecypt.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlEncryption.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlUnlock.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.pnlLock.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImage = CType(resources.GetObject("SplitContainer1.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnLock)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnEncyption)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBackup)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(824, 541)
        Me.SplitContainer1.SplitterDistance = 94
        Me.SplitContainer1.TabIndex = 0
        '
        'btnLock
        '
        Me.btnLock.BackgroundImage = CType(resources.GetObject("btnLock.BackgroundImage"), System.Drawing.Image)
        Me.btnLock.FlatAppearance.BorderSize = 0
        Me.btnLock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLock.Location = New System.Drawing.Point(698, 69)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(102, 33)
        Me.btnLock.TabIndex = 3
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'btnEncyption
        '
        Me.btnEncyption.BackgroundImage = CType(resources.GetObject("btnEncyption.BackgroundImage"), System.Drawing.Image)
        Me.btnEncyption.FlatAppearance.BorderSize = 0
        Me.btnEncyption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncyption.Location = New System.Drawing.Point(590, 69)
        Me.btnEncyption.Name = "btnEncyption"
        Me.btnEncyption.Size = New System.Drawing.Size(102, 33)
        Me.btnEncyption.TabIndex = 1
        Me.btnEncyption.UseVisualStyleBackColor = True
        '
        'btnBackup
        '
        Me.btnBackup.BackgroundImage = CType(resources.GetObject("btnBackup.BackgroundImage"), System.Drawing.Image)
        Me.btnBackup.FlatAppearance.BorderSize = 0
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackup.ForeColor = System.Drawing.Color.White
        Me.btnBackup.Location = New System.Drawing.Point(482, 69)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(102, 33)
        Me.btnBackup.TabIndex = 0
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackgroundImage = CType(resources.GetObject("SplitContainer2.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.SplitContainer2.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlEncrptBtn)
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlLockButton)
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlBackButton)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnSettings)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnHome)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PnlHotSync)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlQuickBackup)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlAdvancebackup)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlBackup)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlmain)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlSetting)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlDecypt)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlEncryption)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlUnlock)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlLock)
        Me.SplitContainer2.Size = New System.Drawing.Size(824, 443)
        Me.SplitContainer2.SplitterDistance = 186
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'pnlEncrptBtn
        '
        Me.pnlEncrptBtn.Controls.Add(Me.btnEncyptPanel)
        Me.pnlEncrptBtn.Controls.Add(Me.btnDecyptpanel)
        Me.pnlEncrptBtn.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncrptBtn.Location = New System.Drawing.Point(0, 200)
        Me.pnlEncrptBtn.Name = "pnlEncrptBtn"
        Me.pnlEncrptBtn.Size = New System.Drawing.Size(186, 63)
        Me.pnlEncrptBtn.TabIndex = 11
        '
        'btnEncyptPanel
        '
        Me.btnEncyptPanel.BackgroundImage = CType(resources.GetObject("btnEncyptPanel.BackgroundImage"), System.Drawing.Image)
        Me.btnEncyptPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEncyptPanel.FlatAppearance.BorderSize = 0
        Me.btnEncyptPanel.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnEncyptPanel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnEncyptPanel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnEncyptPanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncyptPanel.Location = New System.Drawing.Point(10, -3)
        Me.btnEncyptPanel.Name = "btnEncyptPanel"
        Me.btnEncyptPanel.Size = New System.Drawing.Size(170, 33)
        Me.btnEncyptPanel.TabIndex = 15
        Me.btnEncyptPanel.UseVisualStyleBackColor = True
        '
        'btnDecyptpanel
        '
        Me.btnDecyptpanel.BackgroundImage = CType(resources.GetObject("btnDecyptpanel.BackgroundImage"), System.Drawing.Image)
        Me.btnDecyptpanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDecyptpanel.FlatAppearance.BorderSize = 0
        Me.btnDecyptpanel.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDecyptpanel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDecyptpanel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDecyptpanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDecyptpanel.Location = New System.Drawing.Point(10, 36)
        Me.btnDecyptpanel.Name = "btnDecyptpanel"
        Me.btnDecyptpanel.Size = New System.Drawing.Size(170, 33)
        Me.btnDecyptpanel.TabIndex = 14
        Me.btnDecyptpanel.UseVisualStyleBackColor = True
        '
        'pnlLockButton
        '
        Me.pnlLockButton.Controls.Add(Me.btnDiskLock)
        Me.pnlLockButton.Controls.Add(Me.btnDiskUnlock)
        Me.pnlLockButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLockButton.Location = New System.Drawing.Point(0, 134)
        Me.pnlLockButton.Name = "pnlLockButton"
        Me.pnlLockButton.Size = New System.Drawing.Size(186, 66)
        Me.pnlLockButton.TabIndex = 10
        '
        'btnDiskLock
        '
        Me.btnDiskLock.BackColor = System.Drawing.Color.Transparent
        Me.btnDiskLock.BackgroundImage = CType(resources.GetObject("btnDiskLock.BackgroundImage"), System.Drawing.Image)
        Me.btnDiskLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDiskLock.FlatAppearance.BorderSize = 0
        Me.btnDiskLock.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDiskLock.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDiskLock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDiskLock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDiskLock.Location = New System.Drawing.Point(10, -3)
        Me.btnDiskLock.Name = "btnDiskLock"
        Me.btnDiskLock.Size = New System.Drawing.Size(170, 33)
        Me.btnDiskLock.TabIndex = 15
        Me.btnDiskLock.UseVisualStyleBackColor = False
        '
        'btnDiskUnlock
        '
        Me.btnDiskUnlock.BackColor = System.Drawing.Color.Transparent
        Me.btnDiskUnlock.BackgroundImage = CType(resources.GetObject("btnDiskUnlock.BackgroundImage"), System.Drawing.Image)
        Me.btnDiskUnlock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDiskUnlock.FlatAppearance.BorderSize = 0
        Me.btnDiskUnlock.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDiskUnlock.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDiskUnlock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDiskUnlock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDiskUnlock.Location = New System.Drawing.Point(10, 36)
        Me.btnDiskUnlock.Name = "btnDiskUnlock"
        Me.btnDiskUnlock.Size = New System.Drawing.Size(170, 33)
        Me.btnDiskUnlock.TabIndex = 14
        Me.btnDiskUnlock.UseVisualStyleBackColor = False
        '
        'pnlBackButton
        '
        Me.pnlBackButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlBackButton.Controls.Add(Me.btnQuickBackup)
        Me.pnlBackButton.Controls.Add(Me.btnAdvanceBackup)
        Me.pnlBackButton.Controls.Add(Me.btnHotSync)
        Me.pnlBackButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBackButton.Location = New System.Drawing.Point(0, 0)
        Me.pnlBackButton.Name = "pnlBackButton"
        Me.pnlBackButton.Size = New System.Drawing.Size(186, 134)
        Me.pnlBackButton.TabIndex = 9
        '
        'btnQuickBackup
        '
        Me.btnQuickBackup.BackgroundImage = CType(resources.GetObject("btnQuickBackup.BackgroundImage"), System.Drawing.Image)
        Me.btnQuickBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnQuickBackup.FlatAppearance.BorderSize = 0
        Me.btnQuickBackup.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnQuickBackup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnQuickBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnQuickBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickBackup.Location = New System.Drawing.Point(10, 40)
        Me.btnQuickBackup.Name = "btnQuickBackup"
        Me.btnQuickBackup.Size = New System.Drawing.Size(170, 33)
        Me.btnQuickBackup.TabIndex = 13
        Me.btnQuickBackup.UseVisualStyleBackColor = True
        '
        'btnAdvanceBackup
        '
        Me.btnAdvanceBackup.BackgroundImage = CType(resources.GetObject("btnAdvanceBackup.BackgroundImage"), System.Drawing.Image)
        Me.btnAdvanceBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAdvanceBackup.FlatAppearance.BorderSize = 0
        Me.btnAdvanceBackup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAdvanceBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnAdvanceBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvanceBackup.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdvanceBackup.Location = New System.Drawing.Point(10, 3)
        Me.btnAdvanceBackup.Name = "btnAdvanceBackup"
        Me.btnAdvanceBackup.Size = New System.Drawing.Size(170, 33)
        Me.btnAdvanceBackup.TabIndex = 12
        Me.btnAdvanceBackup.UseVisualStyleBackColor = True
        '
        'btnHotSync
        '
        Me.btnHotSync.BackgroundImage = CType(resources.GetObject("btnHotSync.BackgroundImage"), System.Drawing.Image)
        Me.btnHotSync.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnHotSync.FlatAppearance.BorderSize = 0
        Me.btnHotSync.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnHotSync.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnHotSync.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnHotSync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHotSync.Location = New System.Drawing.Point(10, 79)
        Me.btnHotSync.Name = "btnHotSync"
        Me.btnHotSync.Size = New System.Drawing.Size(170, 33)
        Me.btnHotSync.TabIndex = 11
        Me.btnHotSync.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.BackgroundImage = CType(resources.GetObject("btnSettings.BackgroundImage"), System.Drawing.Image)
        Me.btnSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.ForeColor = System.Drawing.Color.White
        Me.btnSettings.Location = New System.Drawing.Point(10, 323)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(170, 33)
        Me.btnSettings.TabIndex = 8
        Me.btnSettings.UseVisualStyleBackColor = True
        Me.btnSettings.Visible = False
        '
        'btnHome
        '
        Me.btnHome.BackgroundImage = CType(resources.GetObject("btnHome.BackgroundImage"), System.Drawing.Image)
        Me.btnHome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnHome.FlatAppearance.BorderSize = 0
        Me.btnHome.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnHome.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnHome.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHome.ForeColor = System.Drawing.Color.White
        Me.btnHome.Location = New System.Drawing.Point(10, 284)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(170, 33)
        Me.btnHome.TabIndex = 7
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'PnlHotSync
        '
        Me.PnlHotSync.BackColor = System.Drawing.Color.Transparent
        Me.PnlHotSync.BackgroundImage = CType(resources.GetObject("PnlHotSync.BackgroundImage"), System.Drawing.Image)
        Me.PnlHotSync.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PnlHotSync.Controls.Add(Me.Label27)
        Me.PnlHotSync.Controls.Add(Me.GroupBox10)
        Me.PnlHotSync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlHotSync.Location = New System.Drawing.Point(0, 0)
        Me.PnlHotSync.Name = "PnlHotSync"
        Me.PnlHotSync.Size = New System.Drawing.Size(633, 443)
        Me.PnlHotSync.TabIndex = 12
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label27.Location = New System.Drawing.Point(11, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 13)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Hot Sync"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.grpSc)
        Me.GroupBox10.Controls.Add(Me.GroupBox8)
        Me.GroupBox10.Controls.Add(Me.GrpSchedule)
        Me.GroupBox10.Controls.Add(Me.CmdAddSyncGrid)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.HotSyncProgressBar)
        Me.GroupBox10.Controls.Add(Me.CmdChooseDestSync)
        Me.GroupBox10.Controls.Add(Me.CmdChooseSourceSync)
        Me.GroupBox10.Controls.Add(Me.TxtSyncDEst)
        Me.GroupBox10.Controls.Add(Me.TxtSyncSource)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox10.Location = New System.Drawing.Point(10, 22)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(597, 409)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Hot Sync Info"
        '
        'grpSc
        '
        Me.grpSc.Controls.Add(Me.radHotSyncmanual)
        Me.grpSc.Controls.Add(Me.radHotSyncScheduled)
        Me.grpSc.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.grpSc.Location = New System.Drawing.Point(48, 131)
        Me.grpSc.Name = "grpSc"
        Me.grpSc.Size = New System.Drawing.Size(310, 47)
        Me.grpSc.TabIndex = 17
        Me.grpSc.TabStop = False
        Me.grpSc.Text = "Action"
        '
        'radHotSyncmanual
        '
        Me.radHotSyncmanual.AutoSize = True
        Me.radHotSyncmanual.Checked = True
        Me.radHotSyncmanual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.radHotSyncmanual.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.radHotSyncmanual.Location = New System.Drawing.Point(11, 24)
        Me.radHotSyncmanual.Name = "radHotSyncmanual"
        Me.radHotSyncmanual.Size = New System.Drawing.Size(66, 17)
        Me.radHotSyncmanual.TabIndex = 13
        Me.radHotSyncmanual.TabStop = True
        Me.radHotSyncmanual.Text = "Manual"
        Me.radHotSyncmanual.UseVisualStyleBackColor = True
        '
        'radHotSyncScheduled
        '
        Me.radHotSyncScheduled.AutoSize = True
        Me.radHotSyncScheduled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.radHotSyncScheduled.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.radHotSyncScheduled.Location = New System.Drawing.Point(216, 24)
        Me.radHotSyncScheduled.Name = "radHotSyncScheduled"
        Me.radHotSyncScheduled.Size = New System.Drawing.Size(85, 17)
        Me.radHotSyncScheduled.TabIndex = 14
        Me.radHotSyncScheduled.Text = "Scheduled"
        Me.radHotSyncScheduled.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.optHotSync1)
        Me.GroupBox8.Controls.Add(Me.OptHotSync2)
        Me.GroupBox8.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox8.Location = New System.Drawing.Point(48, 84)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(310, 44)
        Me.GroupBox8.TabIndex = 16
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Direction"
        '
        'optHotSync1
        '
        Me.optHotSync1.AutoSize = True
        Me.optHotSync1.Checked = True
        Me.optHotSync1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.optHotSync1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optHotSync1.Location = New System.Drawing.Point(14, 17)
        Me.optHotSync1.Name = "optHotSync1"
        Me.optHotSync1.Size = New System.Drawing.Size(152, 17)
        Me.optHotSync1.TabIndex = 9
        Me.optHotSync1.TabStop = True
        Me.optHotSync1.Text = "Source To Destination"
        Me.optHotSync1.UseVisualStyleBackColor = True
        '
        'OptHotSync2
        '
        Me.OptHotSync2.AutoSize = True
        Me.OptHotSync2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptHotSync2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OptHotSync2.Location = New System.Drawing.Point(219, 17)
        Me.OptHotSync2.Name = "OptHotSync2"
        Me.OptHotSync2.Size = New System.Drawing.Size(71, 17)
        Me.OptHotSync2.TabIndex = 10
        Me.OptHotSync2.Text = "Bilateral"
        Me.OptHotSync2.UseVisualStyleBackColor = True
        '
        'GrpSchedule
        '
        Me.GrpSchedule.Controls.Add(Me.Label3)
        Me.GrpSchedule.Controls.Add(Me.Label1)
        Me.GrpSchedule.Controls.Add(Me.dtpHotSyncTime)
        Me.GrpSchedule.Controls.Add(Me.dtpHotSyncDate)
        Me.GrpSchedule.Enabled = False
        Me.GrpSchedule.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GrpSchedule.Location = New System.Drawing.Point(369, 82)
        Me.GrpSchedule.Name = "GrpSchedule"
        Me.GrpSchedule.Size = New System.Drawing.Size(189, 97)
        Me.GrpSchedule.TabIndex = 15
        Me.GrpSchedule.TabStop = False
        Me.GrpSchedule.Text = "Schedule"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(7, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Time  :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Date  :"
        '
        'dtpHotSyncTime
        '
        Me.dtpHotSyncTime.CustomFormat = "HH:mm"
        Me.dtpHotSyncTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHotSyncTime.Location = New System.Drawing.Point(81, 56)
        Me.dtpHotSyncTime.Name = "dtpHotSyncTime"
        Me.dtpHotSyncTime.ShowUpDown = True
        Me.dtpHotSyncTime.Size = New System.Drawing.Size(102, 21)
        Me.dtpHotSyncTime.TabIndex = 18
        '
        'dtpHotSyncDate
        '
        Me.dtpHotSyncDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHotSyncDate.Location = New System.Drawing.Point(81, 17)
        Me.dtpHotSyncDate.Name = "dtpHotSyncDate"
        Me.dtpHotSyncDate.Size = New System.Drawing.Size(102, 21)
        Me.dtpHotSyncDate.TabIndex = 17
        '
        'CmdAddSyncGrid
        '
        Me.CmdAddSyncGrid.BackgroundImage = CType(resources.GetObject("CmdAddSyncGrid.BackgroundImage"), System.Drawing.Image)
        Me.CmdAddSyncGrid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdAddSyncGrid.Location = New System.Drawing.Point(514, 19)
        Me.CmdAddSyncGrid.Name = "CmdAddSyncGrid"
        Me.CmdAddSyncGrid.Size = New System.Drawing.Size(67, 53)
        Me.CmdAddSyncGrid.TabIndex = 12
        Me.CmdAddSyncGrid.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CmdAddSync)
        Me.GroupBox11.Controls.Add(Me.CmdDeleteSync)
        Me.GroupBox11.Controls.Add(Me.ListViewhotsync)
        Me.GroupBox11.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox11.Location = New System.Drawing.Point(3, 185)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(579, 181)
        Me.GroupBox11.TabIndex = 11
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Hot Sync List"
        '
        'CmdAddSync
        '
        Me.CmdAddSync.BackgroundImage = CType(resources.GetObject("CmdAddSync.BackgroundImage"), System.Drawing.Image)
        Me.CmdAddSync.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdAddSync.Location = New System.Drawing.Point(460, 147)
        Me.CmdAddSync.Name = "CmdAddSync"
        Me.CmdAddSync.Size = New System.Drawing.Size(118, 27)
        Me.CmdAddSync.TabIndex = 7
        Me.CmdAddSync.UseVisualStyleBackColor = True
        '
        'CmdDeleteSync
        '
        Me.CmdDeleteSync.BackgroundImage = CType(resources.GetObject("CmdDeleteSync.BackgroundImage"), System.Drawing.Image)
        Me.CmdDeleteSync.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdDeleteSync.Location = New System.Drawing.Point(19, 147)
        Me.CmdDeleteSync.Name = "CmdDeleteSync"
        Me.CmdDeleteSync.Size = New System.Drawing.Size(115, 28)
        Me.CmdDeleteSync.TabIndex = 1
        Me.CmdDeleteSync.UseVisualStyleBackColor = True
        '
        'ListViewhotsync
        '
        Me.ListViewhotsync.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.Direction, Me.iD, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.ListViewhotsync.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewhotsync.FullRowSelect = True
        Me.ListViewhotsync.GridLines = True
        Me.ListViewhotsync.Location = New System.Drawing.Point(19, 20)
        Me.ListViewhotsync.Name = "ListViewhotsync"
        Me.ListViewhotsync.Size = New System.Drawing.Size(560, 122)
        Me.ListViewhotsync.TabIndex = 0
        Me.ListViewhotsync.UseCompatibleStateImageBehavior = False
        Me.ListViewhotsync.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Source"
        Me.ColumnHeader4.Width = 200
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Destination"
        Me.ColumnHeader5.Width = 200
        '
        'Direction
        '
        Me.Direction.DisplayIndex = 3
        Me.Direction.Text = "Direction"
        Me.Direction.Width = 100
        '
        'iD
        '
        Me.iD.DisplayIndex = 2
        Me.iD.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Action"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Scheduled Date"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Scheduled Time"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(206, 374)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(169, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Please Wait while Synchronizing..."
        Me.Label9.Visible = False
        '
        'HotSyncProgressBar
        '
        Me.HotSyncProgressBar.ForeColor = System.Drawing.Color.Red
        Me.HotSyncProgressBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HotSyncProgressBar.Location = New System.Drawing.Point(38, 390)
        Me.HotSyncProgressBar.Name = "HotSyncProgressBar"
        Me.HotSyncProgressBar.Size = New System.Drawing.Size(527, 13)
        Me.HotSyncProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.HotSyncProgressBar.TabIndex = 7
        Me.HotSyncProgressBar.Visible = False
        '
        'CmdChooseDestSync
        '
        Me.CmdChooseDestSync.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdChooseDestSync.Location = New System.Drawing.Point(461, 50)
        Me.CmdChooseDestSync.Name = "CmdChooseDestSync"
        Me.CmdChooseDestSync.Size = New System.Drawing.Size(41, 20)
        Me.CmdChooseDestSync.TabIndex = 5
        Me.CmdChooseDestSync.Text = "........."
        Me.CmdChooseDestSync.UseVisualStyleBackColor = True
        '
        'CmdChooseSourceSync
        '
        Me.CmdChooseSourceSync.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdChooseSourceSync.Location = New System.Drawing.Point(461, 20)
        Me.CmdChooseSourceSync.Name = "CmdChooseSourceSync"
        Me.CmdChooseSourceSync.Size = New System.Drawing.Size(41, 20)
        Me.CmdChooseSourceSync.TabIndex = 4
        Me.CmdChooseSourceSync.Text = "........."
        Me.CmdChooseSourceSync.UseVisualStyleBackColor = True
        '
        'TxtSyncDEst
        '
        Me.TxtSyncDEst.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtSyncDEst.Enabled = False
        Me.TxtSyncDEst.Location = New System.Drawing.Point(122, 49)
        Me.TxtSyncDEst.Name = "TxtSyncDEst"
        Me.TxtSyncDEst.Size = New System.Drawing.Size(333, 21)
        Me.TxtSyncDEst.TabIndex = 3
        '
        'TxtSyncSource
        '
        Me.TxtSyncSource.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtSyncSource.Enabled = False
        Me.TxtSyncSource.Location = New System.Drawing.Point(121, 20)
        Me.TxtSyncSource.Name = "TxtSyncSource"
        Me.TxtSyncSource.Size = New System.Drawing.Size(334, 21)
        Me.TxtSyncSource.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(13, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Between  :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Synchronize Files"
        '
        'pnlQuickBackup
        '
        Me.pnlQuickBackup.BackgroundImage = CType(resources.GetObject("pnlQuickBackup.BackgroundImage"), System.Drawing.Image)
        Me.pnlQuickBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlQuickBackup.Controls.Add(Me.lblQuickBackup)
        Me.pnlQuickBackup.Controls.Add(Me.QuickbackProgressBar)
        Me.pnlQuickBackup.Controls.Add(Me.Label24)
        Me.pnlQuickBackup.Controls.Add(Me.Label23)
        Me.pnlQuickBackup.Controls.Add(Me.Label22)
        Me.pnlQuickBackup.Controls.Add(Me.btnQuickBackupConfirm)
        Me.pnlQuickBackup.Controls.Add(Me.Panel4)
        Me.pnlQuickBackup.Controls.Add(Me.Panel3)
        Me.pnlQuickBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlQuickBackup.Location = New System.Drawing.Point(0, 0)
        Me.pnlQuickBackup.Name = "pnlQuickBackup"
        Me.pnlQuickBackup.Size = New System.Drawing.Size(633, 443)
        Me.pnlQuickBackup.TabIndex = 17
        '
        'lblQuickBackup
        '
        Me.lblQuickBackup.AutoSize = True
        Me.lblQuickBackup.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.lblQuickBackup.Location = New System.Drawing.Point(210, 403)
        Me.lblQuickBackup.Name = "lblQuickBackup"
        Me.lblQuickBackup.Size = New System.Drawing.Size(229, 13)
        Me.lblQuickBackup.TabIndex = 30
        Me.lblQuickBackup.Text = "Please wait while backup in progress..."
        Me.lblQuickBackup.Visible = False
        '
        'QuickbackProgressBar
        '
        Me.QuickbackProgressBar.Location = New System.Drawing.Point(144, 419)
        Me.QuickbackProgressBar.Name = "QuickbackProgressBar"
        Me.QuickbackProgressBar.Size = New System.Drawing.Size(346, 14)
        Me.QuickbackProgressBar.TabIndex = 29
        Me.QuickbackProgressBar.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label24.Location = New System.Drawing.Point(389, 33)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Select Destination:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label23.Location = New System.Drawing.Point(9, 34)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Select Source:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label22.Location = New System.Drawing.Point(9, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(94, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Quick Backup"
        '
        'btnQuickBackupConfirm
        '
        Me.btnQuickBackupConfirm.BackgroundImage = CType(resources.GetObject("btnQuickBackupConfirm.BackgroundImage"), System.Drawing.Image)
        Me.btnQuickBackupConfirm.FlatAppearance.BorderSize = 0
        Me.btnQuickBackupConfirm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickBackupConfirm.ForeColor = System.Drawing.Color.White
        Me.btnQuickBackupConfirm.Location = New System.Drawing.Point(9, 408)
        Me.btnQuickBackupConfirm.Name = "btnQuickBackupConfirm"
        Me.btnQuickBackupConfirm.Size = New System.Drawing.Size(115, 27)
        Me.btnQuickBackupConfirm.TabIndex = 25
        Me.btnQuickBackupConfirm.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.expTreeQuickDestination)
        Me.Panel4.Location = New System.Drawing.Point(354, 52)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(257, 344)
        Me.Panel4.TabIndex = 24
        '
        'expTreeQuickDestination
        '
        Me.expTreeQuickDestination.AllowDrop = True
        Me.expTreeQuickDestination.AllowFolderRename = False
        Me.expTreeQuickDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.expTreeQuickDestination.Dock = System.Windows.Forms.DockStyle.Fill
        Me.expTreeQuickDestination.Location = New System.Drawing.Point(0, 0)
        Me.expTreeQuickDestination.Name = "expTreeQuickDestination"
        Me.expTreeQuickDestination.ShowRootLines = False
        Me.expTreeQuickDestination.Size = New System.Drawing.Size(257, 344)
        Me.expTreeQuickDestination.StartUpDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.expTreeQuickDestination.TabIndex = 22
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.expLvQuickSource)
        Me.Panel3.Controls.Add(Me.expTreeQuickSource)
        Me.Panel3.Location = New System.Drawing.Point(9, 52)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(289, 344)
        Me.Panel3.TabIndex = 23
        '
        'expLvQuickSource
        '
        Me.expLvQuickSource.AllowColumnReorder = True
        Me.expLvQuickSource.AllowDrop = True
        Me.expLvQuickSource.Columns.AddRange(New ExplorerControls.ExpListColumn() {Me.ExpListColumn13, Me.ExpListColumn14, Me.ExpListColumn15, Me.ExpListColumn16, Me.ExpListColumn17, Me.ExpListColumn18})
        Me.expLvQuickSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.expLvQuickSource.ExplorerTree = Me.expTreeQuickSource
        Me.expLvQuickSource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expLvQuickSource.FullRowSelect = True
        Me.expLvQuickSource.LabelEdit = True
        Me.expLvQuickSource.Location = New System.Drawing.Point(0, 142)
        Me.expLvQuickSource.MultiSelect = False
        Me.expLvQuickSource.Name = "expLvQuickSource"
        Me.expLvQuickSource.ShowHiddenFiles = False
        Me.expLvQuickSource.ShowItemToolTips = True
        Me.expLvQuickSource.Size = New System.Drawing.Size(289, 202)
        Me.expLvQuickSource.TabIndex = 23
        Me.expLvQuickSource.UseCompatibleStateImageBehavior = False
        Me.expLvQuickSource.ViewStyle = ExplorerControls.ExpListView.Details
        '
        'ExpListColumn13
        '
        Me.ExpListColumn13.ColumnType = ExplorerControls.ExpListColumnType.Name
        Me.ExpListColumn13.ExpList = Me.expLvQuickSource
        Me.ExpListColumn13.Text = "Name"
        Me.ExpListColumn13.Width = 130
        '
        'ExpListColumn14
        '
        Me.ExpListColumn14.ColumnType = ExplorerControls.ExpListColumnType.Type
        Me.ExpListColumn14.ExpList = Me.expLvQuickSource
        Me.ExpListColumn14.Text = "Type"
        Me.ExpListColumn14.Width = 90
        '
        'ExpListColumn15
        '
        Me.ExpListColumn15.ColumnType = ExplorerControls.ExpListColumnType.Size
        Me.ExpListColumn15.ExpList = Me.expLvQuickSource
        Me.ExpListColumn15.Text = "Size"
        Me.ExpListColumn15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExpListColumn15.Width = 50
        '
        'ExpListColumn16
        '
        Me.ExpListColumn16.ColumnType = ExplorerControls.ExpListColumnType.DateModified
        Me.ExpListColumn16.ExpList = Me.expLvQuickSource
        Me.ExpListColumn16.Text = "Date Modified"
        Me.ExpListColumn16.Width = 232
        '
        'ExpListColumn17
        '
        Me.ExpListColumn17.ColumnType = ExplorerControls.ExpListColumnType.DateCreated
        Me.ExpListColumn17.ExpList = Me.expLvQuickSource
        Me.ExpListColumn17.Text = "Date Created"
        Me.ExpListColumn17.Width = 0
        '
        'ExpListColumn18
        '
        Me.ExpListColumn18.ColumnType = ExplorerControls.ExpListColumnType.Path
        Me.ExpListColumn18.ExpList = Me.expLvQuickSource
        Me.ExpListColumn18.Text = "Path"
        Me.ExpListColumn18.Width = 563
        '
        'expTreeQuickSource
        '
        Me.expTreeQuickSource.AllowDrop = True
        Me.expTreeQuickSource.AllowFolderRename = False
        Me.expTreeQuickSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.expTreeQuickSource.Dock = System.Windows.Forms.DockStyle.Top
        Me.expTreeQuickSource.Location = New System.Drawing.Point(0, 0)
        Me.expTreeQuickSource.Name = "expTreeQuickSource"
        Me.expTreeQuickSource.ShowRootLines = False
        Me.expTreeQuickSource.Size = New System.Drawing.Size(289, 142)
        Me.expTreeQuickSource.StartUpDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.expTreeQuickSource.TabIndex = 22
        '
        'pnlAdvancebackup
        '
        Me.pnlAdvancebackup.BackgroundImage = CType(resources.GetObject("pnlAdvancebackup.BackgroundImage"), System.Drawing.Image)
        Me.pnlAdvancebackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlAdvancebackup.Controls.Add(Me.Label28)
        Me.pnlAdvancebackup.Controls.Add(Me.GroupBox9)
        Me.pnlAdvancebackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdvancebackup.Location = New System.Drawing.Point(0, 0)
        Me.pnlAdvancebackup.Name = "pnlAdvancebackup"
        Me.pnlAdvancebackup.Size = New System.Drawing.Size(633, 443)
        Me.pnlAdvancebackup.TabIndex = 16
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label28.Location = New System.Drawing.Point(14, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(114, 13)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "Advance Backup"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblAdvacneBackup)
        Me.GroupBox9.Controls.Add(Me.grpWhen)
        Me.GroupBox9.Controls.Add(Me.grpFrequncy)
        Me.GroupBox9.Controls.Add(Me.pgAdvancebackup)
        Me.GroupBox9.Controls.Add(Me.lblresult1)
        Me.GroupBox9.Controls.Add(Me.GroupBox12)
        Me.GroupBox9.Controls.Add(Me.CmdAdd)
        Me.GroupBox9.Controls.Add(Me.CmdChooseDest)
        Me.GroupBox9.Controls.Add(Me.CmdChooseSource)
        Me.GroupBox9.Controls.Add(Me.TxtBackDest)
        Me.GroupBox9.Controls.Add(Me.TxtBackSource)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox9.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(597, 412)
        Me.GroupBox9.TabIndex = 14
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Backup Info"
        '
        'lblAdvacneBackup
        '
        Me.lblAdvacneBackup.AutoSize = True
        Me.lblAdvacneBackup.Location = New System.Drawing.Point(194, 384)
        Me.lblAdvacneBackup.Name = "lblAdvacneBackup"
        Me.lblAdvacneBackup.Size = New System.Drawing.Size(246, 13)
        Me.lblAdvacneBackup.TabIndex = 18
        Me.lblAdvacneBackup.Text = "Please wait while backup is in progress...." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblAdvacneBackup.Visible = False
        '
        'grpWhen
        '
        Me.grpWhen.Controls.Add(Me.dtpTime)
        Me.grpWhen.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.grpWhen.Location = New System.Drawing.Point(385, 126)
        Me.grpWhen.Name = "grpWhen"
        Me.grpWhen.Size = New System.Drawing.Size(192, 41)
        Me.grpWhen.TabIndex = 17
        Me.grpWhen.TabStop = False
        Me.grpWhen.Text = "Time To Backup"
        '
        'dtpTime
        '
        Me.dtpTime.CustomFormat = "HH:mm"
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(12, 14)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(167, 21)
        Me.dtpTime.TabIndex = 9
        '
        'grpFrequncy
        '
        Me.grpFrequncy.Controls.Add(Me.cmbday)
        Me.grpFrequncy.Controls.Add(Me.radSelDay)
        Me.grpFrequncy.Controls.Add(Me.dtpDate)
        Me.grpFrequncy.Controls.Add(Me.cmbWeekdays)
        Me.grpFrequncy.Controls.Add(Me.cmbMonthly)
        Me.grpFrequncy.Controls.Add(Me.radOnSelectedDay)
        Me.grpFrequncy.Controls.Add(Me.radMonthly)
        Me.grpFrequncy.Controls.Add(Me.radWeekdays)
        Me.grpFrequncy.Controls.Add(Me.radDaily)
        Me.grpFrequncy.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.grpFrequncy.Location = New System.Drawing.Point(22, 80)
        Me.grpFrequncy.Name = "grpFrequncy"
        Me.grpFrequncy.Size = New System.Drawing.Size(340, 147)
        Me.grpFrequncy.TabIndex = 16
        Me.grpFrequncy.TabStop = False
        Me.grpFrequncy.Text = "Select Frequency"
        '
        'cmbday
        '
        Me.cmbday.Enabled = False
        Me.cmbday.FormattingEnabled = True
        Me.cmbday.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.cmbday.Location = New System.Drawing.Point(160, 93)
        Me.cmbday.Name = "cmbday"
        Me.cmbday.Size = New System.Drawing.Size(168, 21)
        Me.cmbday.TabIndex = 11
        '
        'radSelDay
        '
        Me.radSelDay.AutoSize = True
        Me.radSelDay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSelDay.Location = New System.Drawing.Point(6, 94)
        Me.radSelDay.Name = "radSelDay"
        Me.radSelDay.Size = New System.Drawing.Size(150, 17)
        Me.radSelDay.TabIndex = 10
        Me.radSelDay.Text = "After Each Select Day"
        Me.radSelDay.UseVisualStyleBackColor = True
        '
        'dtpDate
        '
        Me.dtpDate.Enabled = False
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(160, 118)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(167, 21)
        Me.dtpDate.TabIndex = 8
        '
        'cmbWeekdays
        '
        Me.cmbWeekdays.Enabled = False
        Me.cmbWeekdays.FormattingEnabled = True
        Me.cmbWeekdays.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thrusday", "Friday", "Saturday"})
        Me.cmbWeekdays.Location = New System.Drawing.Point(160, 41)
        Me.cmbWeekdays.Name = "cmbWeekdays"
        Me.cmbWeekdays.Size = New System.Drawing.Size(168, 21)
        Me.cmbWeekdays.TabIndex = 7
        '
        'cmbMonthly
        '
        Me.cmbMonthly.Enabled = False
        Me.cmbMonthly.FormattingEnabled = True
        Me.cmbMonthly.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.cmbMonthly.Location = New System.Drawing.Point(160, 66)
        Me.cmbMonthly.Name = "cmbMonthly"
        Me.cmbMonthly.Size = New System.Drawing.Size(168, 21)
        Me.cmbMonthly.TabIndex = 6
        '
        'radOnSelectedDay
        '
        Me.radOnSelectedDay.AutoSize = True
        Me.radOnSelectedDay.Location = New System.Drawing.Point(6, 117)
        Me.radOnSelectedDay.Name = "radOnSelectedDay"
        Me.radOnSelectedDay.Size = New System.Drawing.Size(121, 17)
        Me.radOnSelectedDay.TabIndex = 5
        Me.radOnSelectedDay.Text = "On Selected Day"
        Me.radOnSelectedDay.UseVisualStyleBackColor = True
        '
        'radMonthly
        '
        Me.radMonthly.AutoSize = True
        Me.radMonthly.Location = New System.Drawing.Point(6, 70)
        Me.radMonthly.Name = "radMonthly"
        Me.radMonthly.Size = New System.Drawing.Size(69, 17)
        Me.radMonthly.TabIndex = 4
        Me.radMonthly.Text = "Monthly"
        Me.radMonthly.UseVisualStyleBackColor = True
        '
        'radWeekdays
        '
        Me.radWeekdays.AutoSize = True
        Me.radWeekdays.Location = New System.Drawing.Point(6, 44)
        Me.radWeekdays.Name = "radWeekdays"
        Me.radWeekdays.Size = New System.Drawing.Size(84, 17)
        Me.radWeekdays.TabIndex = 3
        Me.radWeekdays.Text = "Weekdays"
        Me.radWeekdays.UseVisualStyleBackColor = True
        '
        'radDaily
        '
        Me.radDaily.AutoSize = True
        Me.radDaily.Location = New System.Drawing.Point(6, 20)
        Me.radDaily.Name = "radDaily"
        Me.radDaily.Size = New System.Drawing.Size(54, 17)
        Me.radDaily.TabIndex = 2
        Me.radDaily.Text = "Daily"
        Me.radDaily.UseVisualStyleBackColor = True
        '
        'pgAdvancebackup
        '
        Me.pgAdvancebackup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pgAdvancebackup.Location = New System.Drawing.Point(141, 399)
        Me.pgAdvancebackup.Name = "pgAdvancebackup"
        Me.pgAdvancebackup.Size = New System.Drawing.Size(348, 12)
        Me.pgAdvancebackup.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgAdvancebackup.TabIndex = 15
        Me.pgAdvancebackup.Visible = False
        '
        'lblresult1
        '
        Me.lblresult1.AutoSize = True
        Me.lblresult1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblresult1.Location = New System.Drawing.Point(463, 238)
        Me.lblresult1.Name = "lblresult1"
        Me.lblresult1.Size = New System.Drawing.Size(0, 13)
        Me.lblresult1.TabIndex = 14
        Me.lblresult1.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblbackUpMsg)
        Me.GroupBox12.Controls.Add(Me.CmdBack)
        Me.GroupBox12.Controls.Add(Me.CmdDelete)
        Me.GroupBox12.Controls.Add(Me.ListViewBackup)
        Me.GroupBox12.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox12.Location = New System.Drawing.Point(21, 233)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(559, 148)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Backup List"
        '
        'lblbackUpMsg
        '
        Me.lblbackUpMsg.AutoSize = True
        Me.lblbackUpMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblbackUpMsg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblbackUpMsg.Location = New System.Drawing.Point(177, 144)
        Me.lblbackUpMsg.Name = "lblbackUpMsg"
        Me.lblbackUpMsg.Size = New System.Drawing.Size(0, 13)
        Me.lblbackUpMsg.TabIndex = 16
        '
        'CmdBack
        '
        Me.CmdBack.BackgroundImage = CType(resources.GetObject("CmdBack.BackgroundImage"), System.Drawing.Image)
        Me.CmdBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdBack.Location = New System.Drawing.Point(440, 121)
        Me.CmdBack.Name = "CmdBack"
        Me.CmdBack.Size = New System.Drawing.Size(115, 27)
        Me.CmdBack.TabIndex = 2
        Me.CmdBack.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.BackgroundImage = CType(resources.GetObject("CmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.CmdDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdDelete.Location = New System.Drawing.Point(6, 121)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(115, 27)
        Me.CmdDelete.TabIndex = 1
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'ListViewBackup
        '
        Me.ListViewBackup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.Time, Me.ColumnHeader8})
        Me.ListViewBackup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListViewBackup.FullRowSelect = True
        Me.ListViewBackup.Location = New System.Drawing.Point(3, 17)
        Me.ListViewBackup.MultiSelect = False
        Me.ListViewBackup.Name = "ListViewBackup"
        Me.ListViewBackup.Size = New System.Drawing.Size(553, 102)
        Me.ListViewBackup.TabIndex = 0
        Me.ListViewBackup.UseCompatibleStateImageBehavior = False
        Me.ListViewBackup.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Source"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Destination"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Next Run"
        Me.ColumnHeader3.Width = 75
        '
        'Time
        '
        Me.Time.Text = "Time"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Id"
        Me.ColumnHeader8.Width = 0
        '
        'CmdAdd
        '
        Me.CmdAdd.BackgroundImage = CType(resources.GetObject("CmdAdd.BackgroundImage"), System.Drawing.Image)
        Me.CmdAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdAdd.Location = New System.Drawing.Point(513, 20)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(66, 50)
        Me.CmdAdd.TabIndex = 6
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'CmdChooseDest
        '
        Me.CmdChooseDest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdChooseDest.Location = New System.Drawing.Point(461, 48)
        Me.CmdChooseDest.Name = "CmdChooseDest"
        Me.CmdChooseDest.Size = New System.Drawing.Size(38, 22)
        Me.CmdChooseDest.TabIndex = 5
        Me.CmdChooseDest.Text = "......."
        Me.CmdChooseDest.UseVisualStyleBackColor = True
        '
        'CmdChooseSource
        '
        Me.CmdChooseSource.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdChooseSource.Location = New System.Drawing.Point(461, 20)
        Me.CmdChooseSource.Name = "CmdChooseSource"
        Me.CmdChooseSource.Size = New System.Drawing.Size(38, 22)
        Me.CmdChooseSource.TabIndex = 4
        Me.CmdChooseSource.Text = "......."
        Me.CmdChooseSource.UseVisualStyleBackColor = True
        '
        'TxtBackDest
        '
        Me.TxtBackDest.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtBackDest.Enabled = False
        Me.TxtBackDest.Location = New System.Drawing.Point(154, 47)
        Me.TxtBackDest.Name = "TxtBackDest"
        Me.TxtBackDest.ReadOnly = True
        Me.TxtBackDest.Size = New System.Drawing.Size(286, 21)
        Me.TxtBackDest.TabIndex = 3
        '
        'TxtBackSource
        '
        Me.TxtBackSource.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtBackSource.Enabled = False
        Me.TxtBackSource.Location = New System.Drawing.Point(154, 21)
        Me.TxtBackSource.Name = "TxtBackSource"
        Me.TxtBackSource.ReadOnly = True
        Me.TxtBackSource.Size = New System.Drawing.Size(286, 21)
        Me.TxtBackSource.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(32, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Backup To"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(32, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Backup Source"
        '
        'pnlBackup
        '
        Me.pnlBackup.BackgroundImage = CType(resources.GetObject("pnlBackup.BackgroundImage"), System.Drawing.Image)
        Me.pnlBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBackup.Location = New System.Drawing.Point(0, 0)
        Me.pnlBackup.Name = "pnlBackup"
        Me.pnlBackup.Size = New System.Drawing.Size(633, 443)
        Me.pnlBackup.TabIndex = 1
        '
        'pnlmain
        '
        Me.pnlmain.BackgroundImage = CType(resources.GetObject("pnlmain.BackgroundImage"), System.Drawing.Image)
        Me.pnlmain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlmain.Location = New System.Drawing.Point(0, 0)
        Me.pnlmain.Name = "pnlmain"
        Me.pnlmain.Size = New System.Drawing.Size(633, 443)
        Me.pnlmain.TabIndex = 0
        '
        'pnlSetting
        '
        Me.pnlSetting.BackgroundImage = CType(resources.GetObject("pnlSetting.BackgroundImage"), System.Drawing.Image)
        Me.pnlSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSetting.Location = New System.Drawing.Point(0, 0)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(633, 443)
        Me.pnlSetting.TabIndex = 5
        '
        'pnlDecypt
        '
        Me.pnlDecypt.Controls.Add(Me.pgDecrypt)
        Me.pnlDecypt.Controls.Add(Me.lblDecrypt)
        Me.pnlDecypt.Controls.Add(Me.Label25)
        Me.pnlDecypt.Controls.Add(Me.btnDecryptConfirm)
        Me.pnlDecypt.Controls.Add(Me.GroupBox5)
        Me.pnlDecypt.Controls.Add(Me.Panel5)
        Me.pnlDecypt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDecypt.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.pnlDecypt.Location = New System.Drawing.Point(0, 0)
        Me.pnlDecypt.Name = "pnlDecypt"
        Me.pnlDecypt.Size = New System.Drawing.Size(633, 443)
        Me.pnlDecypt.TabIndex = 18
        '
        'pgDecrypt
        '
        Me.pgDecrypt.Location = New System.Drawing.Point(147, 418)
        Me.pgDecrypt.Name = "pgDecrypt"
        Me.pgDecrypt.Size = New System.Drawing.Size(258, 13)
        Me.pgDecrypt.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgDecrypt.TabIndex = 31
        Me.pgDecrypt.Visible = False
        '
        'lblDecrypt
        '
        Me.lblDecrypt.AutoSize = True
        Me.lblDecrypt.Location = New System.Drawing.Point(150, 402)
        Me.lblDecrypt.Name = "lblDecrypt"
        Me.lblDecrypt.Size = New System.Drawing.Size(248, 13)
        Me.lblDecrypt.TabIndex = 30
        Me.lblDecrypt.Text = "Please wait while decryption in progress..."
        Me.lblDecrypt.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(136, 13)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "Decrypt File/Folder"
        '
        'btnDecryptConfirm
        '
        Me.btnDecryptConfirm.BackgroundImage = CType(resources.GetObject("btnDecryptConfirm.BackgroundImage"), System.Drawing.Image)
        Me.btnDecryptConfirm.Location = New System.Drawing.Point(495, 395)
        Me.btnDecryptConfirm.Name = "btnDecryptConfirm"
        Me.btnDecryptConfirm.Size = New System.Drawing.Size(115, 27)
        Me.btnDecryptConfirm.TabIndex = 25
        Me.btnDecryptConfirm.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDecryptConPass)
        Me.GroupBox5.Controls.Add(Me.txtDecryptPass)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox5.Location = New System.Drawing.Point(14, 323)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(595, 68)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Enter Password"
        '
        'txtDecryptConPass
        '
        Me.txtDecryptConPass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDecryptConPass.Location = New System.Drawing.Point(325, 41)
        Me.txtDecryptConPass.MaxLength = 10
        Me.txtDecryptConPass.Name = "txtDecryptConPass"
        Me.txtDecryptConPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDecryptConPass.Size = New System.Drawing.Size(230, 21)
        Me.txtDecryptConPass.TabIndex = 7
        '
        'txtDecryptPass
        '
        Me.txtDecryptPass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDecryptPass.Location = New System.Drawing.Point(20, 41)
        Me.txtDecryptPass.MaxLength = 10
        Me.txtDecryptPass.Name = "txtDecryptPass"
        Me.txtDecryptPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDecryptPass.Size = New System.Drawing.Size(205, 21)
        Me.txtDecryptPass.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(322, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Confirm Password:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(17, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Your Password:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.expDecryptLV)
        Me.Panel5.Controls.Add(Me.expDecryptTree)
        Me.Panel5.Location = New System.Drawing.Point(12, 23)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(591, 285)
        Me.Panel5.TabIndex = 22
        '
        'expDecryptLV
        '
        Me.expDecryptLV.AllowColumnReorder = True
        Me.expDecryptLV.AllowDrop = True
        Me.expDecryptLV.Columns.AddRange(New ExplorerControls.ExpListColumn() {Me.ExpListColumn7, Me.ExpListColumn8, Me.ExpListColumn9, Me.ExpListColumn10, Me.ExpListColumn11, Me.ExpListColumn12})
        Me.expDecryptLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.expDecryptLV.ExplorerTree = Me.expDecryptTree
        Me.expDecryptLV.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expDecryptLV.FullRowSelect = True
        Me.expDecryptLV.LabelEdit = True
        Me.expDecryptLV.Location = New System.Drawing.Point(0, 96)
        Me.expDecryptLV.MultiSelect = False
        Me.expDecryptLV.Name = "expDecryptLV"
        Me.expDecryptLV.ShowHiddenFiles = False
        Me.expDecryptLV.ShowItemToolTips = True
        Me.expDecryptLV.Size = New System.Drawing.Size(591, 189)
        Me.expDecryptLV.TabIndex = 23
        Me.expDecryptLV.UseCompatibleStateImageBehavior = False
        Me.expDecryptLV.ViewStyle = ExplorerControls.ExpListView.Details
        '
        'ExpListColumn7
        '
        Me.ExpListColumn7.ColumnType = ExplorerControls.ExpListColumnType.Name
        Me.ExpListColumn7.ExpList = Me.expDecryptLV
        Me.ExpListColumn7.Text = "Name"
        Me.ExpListColumn7.Width = 130
        '
        'ExpListColumn8
        '
        Me.ExpListColumn8.ColumnType = ExplorerControls.ExpListColumnType.Type
        Me.ExpListColumn8.ExpList = Me.expDecryptLV
        Me.ExpListColumn8.Text = "Type"
        Me.ExpListColumn8.Width = 90
        '
        'ExpListColumn9
        '
        Me.ExpListColumn9.ColumnType = ExplorerControls.ExpListColumnType.Size
        Me.ExpListColumn9.ExpList = Me.expDecryptLV
        Me.ExpListColumn9.Text = "Size"
        Me.ExpListColumn9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExpListColumn9.Width = 50
        '
        'ExpListColumn10
        '
        Me.ExpListColumn10.ColumnType = ExplorerControls.ExpListColumnType.DateModified
        Me.ExpListColumn10.ExpList = Me.expDecryptLV
        Me.ExpListColumn10.Text = "Date Modified"
        Me.ExpListColumn10.Width = 232
        '
        'ExpListColumn11
        '
        Me.ExpListColumn11.ColumnType = ExplorerControls.ExpListColumnType.DateCreated
        Me.ExpListColumn11.ExpList = Me.expDecryptLV
        Me.ExpListColumn11.Text = "Date Created"
        Me.ExpListColumn11.Width = 0
        '
        'ExpListColumn12
        '
        Me.ExpListColumn12.ColumnType = ExplorerControls.ExpListColumnType.Path
        Me.ExpListColumn12.ExpList = Me.expDecryptLV
        Me.ExpListColumn12.Text = "Path"
        Me.ExpListColumn12.Width = 563
        '
        'expDecryptTree
        '
        Me.expDecryptTree.AllowDrop = True
        Me.expDecryptTree.AllowFolderRename = False
        Me.expDecryptTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.expDecryptTree.Dock = System.Windows.Forms.DockStyle.Top
        Me.expDecryptTree.Location = New System.Drawing.Point(0, 0)
        Me.expDecryptTree.Name = "expDecryptTree"
        Me.expDecryptTree.ShowRootLines = False
        Me.expDecryptTree.Size = New System.Drawing.Size(591, 96)
        Me.expDecryptTree.StartUpDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.expDecryptTree.TabIndex = 22
        '
        'pnlEncryption
        '
        Me.pnlEncryption.Controls.Add(Me.pgEncryption)
        Me.pnlEncryption.Controls.Add(Me.lblEncrypt)
        Me.pnlEncryption.Controls.Add(Me.Label26)
        Me.pnlEncryption.Controls.Add(Me.btnEncryptConfirm)
        Me.pnlEncryption.Controls.Add(Me.GroupBox2)
        Me.pnlEncryption.Controls.Add(Me.Panel1)
        Me.pnlEncryption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEncryption.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.pnlEncryption.Location = New System.Drawing.Point(0, 0)
        Me.pnlEncryption.Name = "pnlEncryption"
        Me.pnlEncryption.Size = New System.Drawing.Size(633, 443)
        Me.pnlEncryption.TabIndex = 14
        '
        'pgEncryption
        '
        Me.pgEncryption.Location = New System.Drawing.Point(160, 414)
        Me.pgEncryption.Name = "pgEncryption"
        Me.pgEncryption.Size = New System.Drawing.Size(258, 13)
        Me.pgEncryption.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgEncryption.TabIndex = 29
        Me.pgEncryption.Visible = False
        '
        'lblEncrypt
        '
        Me.lblEncrypt.AutoSize = True
        Me.lblEncrypt.Location = New System.Drawing.Point(162, 398)
        Me.lblEncrypt.Name = "lblEncrypt"
        Me.lblEncrypt.Size = New System.Drawing.Size(248, 13)
        Me.lblEncrypt.TabIndex = 28
        Me.lblEncrypt.Text = "Please wait while encryption in progress..."
        Me.lblEncrypt.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(10, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(135, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Encrypt File/Folder"
        '
        'btnEncryptConfirm
        '
        Me.btnEncryptConfirm.BackgroundImage = CType(resources.GetObject("btnEncryptConfirm.BackgroundImage"), System.Drawing.Image)
        Me.btnEncryptConfirm.Location = New System.Drawing.Point(495, 395)
        Me.btnEncryptConfirm.Name = "btnEncryptConfirm"
        Me.btnEncryptConfirm.Size = New System.Drawing.Size(115, 27)
        Me.btnEncryptConfirm.TabIndex = 25
        Me.btnEncryptConfirm.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtEncryptConPass)
        Me.GroupBox2.Controls.Add(Me.txtEncryptPass)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox2.Location = New System.Drawing.Point(14, 323)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 68)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter Password"
        '
        'txtEncryptConPass
        '
        Me.txtEncryptConPass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtEncryptConPass.Location = New System.Drawing.Point(325, 41)
        Me.txtEncryptConPass.MaxLength = 10
        Me.txtEncryptConPass.Name = "txtEncryptConPass"
        Me.txtEncryptConPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEncryptConPass.Size = New System.Drawing.Size(230, 21)
        Me.txtEncryptConPass.TabIndex = 7
        '
        'txtEncryptPass
        '
        Me.txtEncryptPass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtEncryptPass.Location = New System.Drawing.Point(20, 41)
        Me.txtEncryptPass.MaxLength = 10
        Me.txtEncryptPass.Name = "txtEncryptPass"
        Me.txtEncryptPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEncryptPass.Size = New System.Drawing.Size(205, 21)
        Me.txtEncryptPass.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(322, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Confirm Password:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(17, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Your Password:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.expEncryptLV)
        Me.Panel1.Controls.Add(Me.expEncryptTree)
        Me.Panel1.Location = New System.Drawing.Point(12, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(591, 285)
        Me.Panel1.TabIndex = 22
        '
        'expEncryptLV
        '
        Me.expEncryptLV.AllowColumnReorder = True
        Me.expEncryptLV.AllowDrop = True
        Me.expEncryptLV.Columns.AddRange(New ExplorerControls.ExpListColumn() {Me.ExpListColumn1, Me.ExpListColumn2, Me.ExpListColumn3, Me.ExpListColumn4, Me.ExpListColumn5, Me.ExpListColumn6})
        Me.expEncryptLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.expEncryptLV.ExplorerTree = Me.expEncryptTree
        Me.expEncryptLV.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expEncryptLV.FullRowSelect = True
        Me.expEncryptLV.LabelEdit = True
        Me.expEncryptLV.Location = New System.Drawing.Point(0, 96)
        Me.expEncryptLV.MultiSelect = False
        Me.expEncryptLV.Name = "expEncryptLV"
        Me.expEncryptLV.ShowHiddenFiles = False
        Me.expEncryptLV.ShowItemToolTips = True
        Me.expEncryptLV.Size = New System.Drawing.Size(591, 189)
        Me.expEncryptLV.TabIndex = 23
        Me.expEncryptLV.UseCompatibleStateImageBehavior = False
        Me.expEncryptLV.ViewStyle = ExplorerControls.ExpListView.Details
        '
        'ExpListColumn1
        '
        Me.ExpListColumn1.ColumnType = ExplorerControls.ExpListColumnType.Name
        Me.ExpListColumn1.ExpList = Me.expEncryptLV
        Me.ExpListColumn1.Text = "Name"
        Me.ExpListColumn1.Width = 130
        '
        'ExpListColumn2
        '
        Me.ExpListColumn2.ColumnType = ExplorerControls.ExpListColumnType.Type
        Me.ExpListColumn2.ExpList = Me.expEncryptLV
        Me.ExpListColumn2.Text = "Type"
        Me.ExpListColumn2.Width = 90
        '
        'ExpListColumn3
        '
        Me.ExpListColumn3.ColumnType = ExplorerControls.ExpListColumnType.Size
        Me.ExpListColumn3.ExpList = Me.expEncryptLV
        Me.ExpListColumn3.Text = "Size"
        Me.ExpListColumn3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExpListColumn3.Width = 50
        '
        'ExpListColumn4
        '
        Me.ExpListColumn4.ColumnType = ExplorerControls.ExpListColumnType.DateModified
        Me.ExpListColumn4.ExpList = Me.expEncryptLV
        Me.ExpListColumn4.Text = "Date Modified"
        Me.ExpListColumn4.Width = 232
        '
        'ExpListColumn5
        '
        Me.ExpListColumn5.ColumnType = ExplorerControls.ExpListColumnType.DateCreated
        Me.ExpListColumn5.ExpList = Me.expEncryptLV
        Me.ExpListColumn5.Text = "Date Created"
        Me.ExpListColumn5.Width = 0
        '
        'ExpListColumn6
        '
        Me.ExpListColumn6.ColumnType = ExplorerControls.ExpListColumnType.Path
        Me.ExpListColumn6.ExpList = Me.expEncryptLV
        Me.ExpListColumn6.Text = "Path"
        Me.ExpListColumn6.Width = 563
        '
        'expEncryptTree
        '
        Me.expEncryptTree.AllowDrop = True
        Me.expEncryptTree.AllowFolderRename = False
        Me.expEncryptTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.expEncryptTree.Dock = System.Windows.Forms.DockStyle.Top
        Me.expEncryptTree.Location = New System.Drawing.Point(0, 0)
        Me.expEncryptTree.Name = "expEncryptTree"
        Me.expEncryptTree.ShowRootLines = False
        Me.expEncryptTree.Size = New System.Drawing.Size(591, 96)
        Me.expEncryptTree.StartUpDirectory = ExplorerControls.ExpTree.StartDir.Desktop
        Me.expEncryptTree.TabIndex = 22
        '
        'pnlUnlock
        '
        Me.pnlUnlock.BackColor = System.Drawing.Color.Transparent
        Me.pnlUnlock.Controls.Add(Me.Label14)
        Me.pnlUnlock.Controls.Add(Me.GroupBox1)
        Me.pnlUnlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUnlock.Location = New System.Drawing.Point(0, 0)
        Me.pnlUnlock.Name = "pnlUnlock"
        Me.pnlUnlock.Size = New System.Drawing.Size(633, 443)
        Me.pnlUnlock.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(16, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Disk Data unLock"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnUnLockDiskData)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(592, 388)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'btnUnLockDiskData
        '
        Me.btnUnLockDiskData.BackgroundImage = CType(resources.GetObject("btnUnLockDiskData.BackgroundImage"), System.Drawing.Image)
        Me.btnUnLockDiskData.Location = New System.Drawing.Point(460, 296)
        Me.btnUnLockDiskData.Name = "btnUnLockDiskData"
        Me.btnUnLockDiskData.Size = New System.Drawing.Size(115, 27)
        Me.btnUnLockDiskData.TabIndex = 22
        Me.btnUnLockDiskData.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtConfirmPass1)
        Me.GroupBox6.Controls.Add(Me.txtPass1)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox6.Location = New System.Drawing.Point(14, 208)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(561, 85)
        Me.GroupBox6.TabIndex = 21
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Enter Password"
        '
        'txtConfirmPass1
        '
        Me.txtConfirmPass1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtConfirmPass1.Location = New System.Drawing.Point(336, 39)
        Me.txtConfirmPass1.MaxLength = 10
        Me.txtConfirmPass1.Name = "txtConfirmPass1"
        Me.txtConfirmPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPass1.Size = New System.Drawing.Size(219, 21)
        Me.txtConfirmPass1.TabIndex = 7
        '
        'txtPass1
        '
        Me.txtPass1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPass1.Location = New System.Drawing.Point(20, 41)
        Me.txtPass1.MaxLength = 10
        Me.txtPass1.Name = "txtPass1"
        Me.txtPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass1.Size = New System.Drawing.Size(205, 21)
        Me.txtPass1.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(333, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Confirm Password:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(17, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Your Password:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(13, 358)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(459, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Please close all  the  application windows  before you attempt to unlock a drive"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lstdrive1)
        Me.GroupBox7.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox7.Location = New System.Drawing.Point(163, 37)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(228, 170)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Select Drive"
        '
        'lstdrive1
        '
        Me.lstdrive1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstdrive1.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.lstdrive1.FormattingEnabled = True
        Me.lstdrive1.Location = New System.Drawing.Point(3, 17)
        Me.lstdrive1.Name = "lstdrive1"
        Me.lstdrive1.Size = New System.Drawing.Size(222, 147)
        Me.lstdrive1.TabIndex = 0
        '
        'pnlLock
        '
        Me.pnlLock.BackColor = System.Drawing.Color.Transparent
        Me.pnlLock.Controls.Add(Me.Label6)
        Me.pnlLock.Controls.Add(Me.GroupBox3)
        Me.pnlLock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLock.Location = New System.Drawing.Point(0, 0)
        Me.pnlLock.Name = "pnlLock"
        Me.pnlLock.Size = New System.Drawing.Size(633, 443)
        Me.pnlLock.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(20, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Disk Data Lock"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnLockDiskData)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.radWithEncryption)
        Me.GroupBox3.Controls.Add(Me.radNone)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.GroupBox13)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 37)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(592, 388)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'btnLockDiskData
        '
        Me.btnLockDiskData.BackgroundImage = CType(resources.GetObject("btnLockDiskData.BackgroundImage"), System.Drawing.Image)
        Me.btnLockDiskData.Location = New System.Drawing.Point(460, 296)
        Me.btnLockDiskData.Name = "btnLockDiskData"
        Me.btnLockDiskData.Size = New System.Drawing.Size(115, 27)
        Me.btnLockDiskData.TabIndex = 22
        Me.btnLockDiskData.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtConPass)
        Me.GroupBox4.Controls.Add(Me.Txtpass)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox4.Location = New System.Drawing.Point(14, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(561, 85)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Enter Password"
        '
        'TxtConPass
        '
        Me.TxtConPass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtConPass.Location = New System.Drawing.Point(336, 39)
        Me.TxtConPass.MaxLength = 10
        Me.TxtConPass.Name = "TxtConPass"
        Me.TxtConPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtConPass.Size = New System.Drawing.Size(219, 21)
        Me.TxtConPass.TabIndex = 7
        '
        'Txtpass
        '
        Me.Txtpass.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtpass.Location = New System.Drawing.Point(20, 41)
        Me.Txtpass.MaxLength = 10
        Me.Txtpass.Name = "Txtpass"
        Me.Txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txtpass.Size = New System.Drawing.Size(205, 21)
        Me.Txtpass.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(333, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Confirm Password:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(17, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Your Password:"
        '
        'radWithEncryption
        '
        Me.radWithEncryption.AutoSize = True
        Me.radWithEncryption.Checked = True
        Me.radWithEncryption.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.radWithEncryption.Location = New System.Drawing.Point(287, 14)
        Me.radWithEncryption.Name = "radWithEncryption"
        Me.radWithEncryption.Size = New System.Drawing.Size(114, 17)
        Me.radWithEncryption.TabIndex = 19
        Me.radWithEncryption.TabStop = True
        Me.radWithEncryption.Text = "With Encryption"
        Me.radWithEncryption.UseVisualStyleBackColor = True
        '
        'radNone
        '
        Me.radNone.AutoSize = True
        Me.radNone.Checked = True
        Me.radNone.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.radNone.Location = New System.Drawing.Point(149, 13)
        Me.radNone.Name = "radNone"
        Me.radNone.Size = New System.Drawing.Size(132, 17)
        Me.radNone.TabIndex = 18
        Me.radNone.TabStop = True
        Me.radNone.Text = "Without Encryption"
        Me.radNone.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(13, 358)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(445, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Please close all  the  application windows  before you attempt to lock a drive"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lstdrive)
        Me.GroupBox13.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.GroupBox13.Location = New System.Drawing.Point(163, 37)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(228, 170)
        Me.GroupBox13.TabIndex = 8
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Select Drive"
        '
        'lstdrive
        '
        Me.lstdrive.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstdrive.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.lstdrive.FormattingEnabled = True
        Me.lstdrive.Location = New System.Drawing.Point(3, 17)
        Me.lstdrive.Name = "lstdrive"
        Me.lstdrive.Size = New System.Drawing.Size(222, 147)
        Me.lstdrive.TabIndex = 0
        '
        'tnrHotSync
        '
        Me.tnrHotSync.Interval = 60000
        '
        'tmrAdvancebackup
        '
        Me.tmrAdvancebackup.Interval = 60000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Pro Backup"
        Me.NotifyIcon1.Visible = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(824, 541)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome to Brightvale Pro Backup"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.pnlEncrptBtn.ResumeLayout(False)
        Me.pnlLockButton.ResumeLayout(False)
        Me.pnlBackButton.ResumeLayout(False)
        Me.PnlHotSync.ResumeLayout(False)
        Me.PnlHotSync.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.grpSc.ResumeLayout(False)
        Me.grpSc.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GrpSchedule.ResumeLayout(False)
        Me.GrpSchedule.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.pnlQuickBackup.ResumeLayout(False)
        Me.pnlQuickBackup.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlAdvancebackup.ResumeLayout(False)
        Me.pnlAdvancebackup.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpWhen.ResumeLayout(False)
        Me.grpFrequncy.ResumeLayout(False)
        Me.grpFrequncy.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.pnlDecypt.ResumeLayout(False)
        Me.pnlDecypt.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.pnlEncryption.ResumeLayout(False)
        Me.pnlEncryption.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlUnlock.ResumeLayout(False)
        Me.pnlUnlock.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.pnlLock.ResumeLayout(False)
        Me.pnlLock.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
