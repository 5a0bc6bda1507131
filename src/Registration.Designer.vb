<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Registration))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblCompany = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.lblAddres = New System.Windows.Forms.Label
        Me.txtkey = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblLicence = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblContact = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Grouper1 = New CodeVendor.Controls.Grouper
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grouper1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.ForeColor = System.Drawing.Color.White
        Me.lblCompany.Location = New System.Drawing.Point(36, 78)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(62, 13)
        Me.lblCompany.TabIndex = 6
        Me.lblCompany.Text = "Company"
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(159, 50)
        Me.txtName.MaxLength = 150
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(282, 21)
        Me.txtName.TabIndex = 0
        '
        'txtCompany
        '
        Me.txtCompany.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(159, 76)
        Me.txtCompany.MaxLength = 150
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(282, 21)
        Me.txtCompany.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(36, 52)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(40, 13)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Name"
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(291, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Clear"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtContact
        '
        Me.txtContact.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContact.Location = New System.Drawing.Point(159, 102)
        Me.txtContact.MaxLength = 12
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(282, 21)
        Me.txtContact.TabIndex = 2
        '
        'btnRegister
        '
        Me.btnRegister.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegister.ForeColor = System.Drawing.Color.Black
        Me.btnRegister.Location = New System.Drawing.Point(212, 180)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(72, 23)
        Me.btnRegister.TabIndex = 5
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'lblAddres
        '
        Me.lblAddres.AutoSize = True
        Me.lblAddres.ForeColor = System.Drawing.Color.White
        Me.lblAddres.Location = New System.Drawing.Point(36, 131)
        Me.lblAddres.Name = "lblAddres"
        Me.lblAddres.Size = New System.Drawing.Size(88, 13)
        Me.lblAddres.TabIndex = 10
        Me.lblAddres.Text = "Email Address"
        '
        'txtkey
        '
        Me.txtkey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey.Location = New System.Drawing.Point(159, 153)
        Me.txtkey.MaxLength = 12
        Me.txtkey.Name = "txtkey"
        Me.txtkey.Size = New System.Drawing.Size(282, 21)
        Me.txtkey.TabIndex = 4
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(159, 127)
        Me.txtAddress.MaxLength = 200
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(282, 21)
        Me.txtAddress.TabIndex = 3
        '
        'lblLicence
        '
        Me.lblLicence.AutoSize = True
        Me.lblLicence.ForeColor = System.Drawing.Color.White
        Me.lblLicence.Location = New System.Drawing.Point(36, 158)
        Me.lblLicence.Name = "lblLicence"
        Me.lblLicence.Size = New System.Drawing.Size(75, 13)
        Me.lblLicence.TabIndex = 0
        Me.lblLicence.Text = "Licence Key"
        '
        'btnExit
        '
        Me.btnExit.ForeColor = System.Drawing.Color.Black
        Me.btnExit.Location = New System.Drawing.Point(368, 180)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 23)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.ForeColor = System.Drawing.Color.White
        Me.lblContact.Location = New System.Drawing.Point(36, 104)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(53, 13)
        Me.lblContact.TabIndex = 8
        Me.lblContact.Text = "Country"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(84, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(340, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Pro Backup demo version expired ! Please Register"
        '
        'Grouper1
        '
        Me.Grouper1.BackgroundColor = System.Drawing.Color.Gray
        Me.Grouper1.BackgroundGradientColor = System.Drawing.Color.Transparent
        Me.Grouper1.BackgroundGradientMode = CodeVendor.Controls.Grouper.GroupBoxGradientMode.Vertical
        Me.Grouper1.BorderColor = System.Drawing.Color.Black
        Me.Grouper1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grouper1.BorderThickness = 1.0!
        Me.Grouper1.Controls.Add(Me.Label1)
        Me.Grouper1.Controls.Add(Me.lblContact)
        Me.Grouper1.Controls.Add(Me.btnExit)
        Me.Grouper1.Controls.Add(Me.lblLicence)
        Me.Grouper1.Controls.Add(Me.txtAddress)
        Me.Grouper1.Controls.Add(Me.txtkey)
        Me.Grouper1.Controls.Add(Me.lblAddres)
        Me.Grouper1.Controls.Add(Me.btnRegister)
        Me.Grouper1.Controls.Add(Me.txtContact)
        Me.Grouper1.Controls.Add(Me.btnCancel)
        Me.Grouper1.Controls.Add(Me.lblName)
        Me.Grouper1.Controls.Add(Me.txtCompany)
        Me.Grouper1.Controls.Add(Me.txtName)
        Me.Grouper1.Controls.Add(Me.lblCompany)
        Me.Grouper1.CustomGroupBoxColor = System.Drawing.Color.White
        Me.Grouper1.ForeColor = System.Drawing.Color.Black
        Me.Grouper1.GroupImage = CType(resources.GetObject("Grouper1.GroupImage"), System.Drawing.Image)
        Me.Grouper1.GroupTitle = "Pro Backup Registration"
        Me.Grouper1.Location = New System.Drawing.Point(12, 12)
        Me.Grouper1.Name = "Grouper1"
        Me.Grouper1.Padding = New System.Windows.Forms.Padding(20)
        Me.Grouper1.PaintGroupBox = False
        Me.Grouper1.RoundCorners = 25
        Me.Grouper1.ShadowColor = System.Drawing.Color.Black
        Me.Grouper1.ShadowControl = True
        Me.Grouper1.ShadowThickness = 5
        Me.Grouper1.Size = New System.Drawing.Size(474, 212)
        Me.Grouper1.TabIndex = 12
        '
        'Registration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(501, 234)
        Me.Controls.Add(Me.Grouper1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Blue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Registration"
        Me.Opacity = 0.95
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grouper1.ResumeLayout(False)
        Me.Grouper1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Grouper1 As CodeVendor.Controls.Grouper
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblLicence As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtkey As System.Windows.Forms.TextBox
    Friend WithEvents lblAddres As System.Windows.Forms.Label
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
End Class
