Imports Microsoft.Win32
Imports System.Management
Imports System.Web.Services.Protocols
Imports System.Net
Imports Pro_Backup.com.jalrevo

''' <summary>
''' Collects name, company, country, email and licence key, checks them in the Register click
''' handler, then sends them with the processor ID and C: volume serial to a web registration
''' service through Register. Register turns network and SOAP failures into small return codes, so
''' the click handler branches on one integer only. On code 1001 the handler writes Crypt-encrypted
''' licence values under HKCU\SOFTWARE, and every outcome then calls Application.Restart. The Clear
''' button and Load both empty the five text boxes.
''' </summary>
Public Class Registration
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim RetVal As Integer
        ' Fields are checked in the order key, name, company, email, and the first empty one stops
        ' the handler; the country box (txtContact) is never required.
        If txtkey.Text = "" Then
            MessageBox.Show("Please Enter Serial Key", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If txtName.Text = "" Then
            MessageBox.Show("Please Enter Name", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If txtCompany.Text = "" Then
            MessageBox.Show("Please Enter Company", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If txtAddress.Text = "" Then
            MessageBox.Show("Please Enter Address", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim m As System.Text.RegularExpressions.Match

        m = System.Text.RegularExpressions.Regex.Match(Trim(txtAddress.Text), "^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,3})$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        If Not m.Success Then
            MessageBox.Show("Please Enter a valid Email-Address ", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtAddress.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim clientNo As Integer
        Dim days As Integer
        ' clientNo and days are filled ByRef by the service call and stay 0 if Register returns
        ' one of its catch codes.
        RetVal = Register(txtkey.Text, GetProcessorId(), GetHDSerial(), txtName.Text, txtCompany.Text, txtContact.Text, txtAddress.Text, clientNo, days)

        ' 1001 is the only success code; 11 to 14 come from Register's own catch blocks, the rest
        ' from the service.
        If RetVal = 1001 Then

            Dim clsCrypt As New Crypt

            Dim keypath As String
            ' The registry key name, every value name and every value are all passed through
            ' Crypt.Encrypt, so code reading them back must use the same Crypt to find them.
            keypath = clsCrypt.Encrypt("ProBackupLicence")
            'now add the registry info

            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" + keypath, False)

            ' Either branch ends with the key reopened writable; a missing key is created first,
            ' so the SetValue calls below get a writable handle.
            If regKey Is Nothing = True Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\" + keypath, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" + keypath, True)
            Else
                regKey = Nothing
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" + keypath, True)
            End If

            keypath = clsCrypt.Encrypt("demo")
            ' Both branches write the same value, so an existing demo flag is simply overwritten
            ' with N.
            If regKey.GetValue(keypath) Is Nothing = True Then
                regKey.SetValue(keypath, clsCrypt.Encrypt("N"))
            Else
                regKey.SetValue(keypath, clsCrypt.Encrypt("N"))
            End If


            keypath = clsCrypt.Encrypt("insdate")
            ' The install date is stored in the current culture's short date format, so its text
            ' depends on the machine's regional settings.
            regKey.SetValue(keypath, clsCrypt.Encrypt(Date.Now.ToShortDateString()))

            ' write Client No
            keypath = clsCrypt.Encrypt("nc")
            regKey.SetValue(keypath, clsCrypt.Encrypt(clientNo.ToString))

            ' Write Exp Info
            keypath = clsCrypt.Encrypt("exp")
            regKey.SetValue(keypath, clsCrypt.Encrypt("N"))

            ' Write Days Left
            keypath = clsCrypt.Encrypt("days")
            regKey.SetValue(keypath, clsCrypt.Encrypt(days.ToString))

            MessageBox.Show("Successfully Registered,Application will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            res = True
            Application.Restart()

        Else
            res = True
            ' Codes 11, 12 and 13 all show the same network message; 14, from any other exception,
            ' falls through to the generic message.
            If RetVal = 11 Then
                MessageBox.Show("Registeration not Successfull!Lan is Disabled,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                res = True
                Application.Restart()
            ElseIf RetVal = 12 Then
                MessageBox.Show("Registeration not Successfull!Lan is Disabled,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            ElseIf RetVal = 13 Then
                MessageBox.Show("Registeration not Successfull!Lan is Disabled,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            ElseIf RetVal = 101 Then
                MessageBox.Show("Registeration not Successfull!Invalid AppID,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            ElseIf RetVal = 111 Then
                MessageBox.Show("Registeration not Successfull!Invalid Serial Key Or Email Address,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            ElseIf RetVal = 1111 Then
                MessageBox.Show("Registeration not Successfull!Server Error,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            ElseIf RetVal = 1501 Then
                MessageBox.Show("Registeration not Successfull!You Already Registed this serial No 2 times,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            Else
                MessageBox.Show("Registeration not Successfull!,Application Will Restart", "Fabrikam Pro PC Protector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Restart()
            End If

        End If
        ' Reached after every branch, because Application.Restart returns to this handler before
        ' the process ends.
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub
    Public Function Register(ByVal key As String, ByVal PID As String, ByVal HID As String, _
            ByVal Name As String, ByVal Company As String, _
            ByVal ContactNO As String, ByVal Address As String, _
            ByRef ClientNo As Integer, ByRef days As Integer) As Integer

        Try
            Dim registr As New com.jalrevo.ProductRegistration
            ' The product name and version are fixed here; ClientNo and days are passed on ByRef
            ' so the service's values reach the caller.
            Return registr.RegisterFull("YOUR_SERVICE_USER", "YOUR_SERVICE_PASSWORD", key, PID, HID, Name, Company, _
            ContactNO, Address, "Pro Backup", "1.0", ClientNo, days)

        Catch ex As WebException
            Return 11
        Catch ex As SoapHeaderException
            ' SoapHeaderException derives from SoapException, so this catch must stay before the
            ' SoapException one or it would never be reached.
            Return 12
        Catch ex As SoapException
            Return 13
        Catch ex As Exception
            Return 14
        End Try
    End Function

    Public Function GetProcessorId() As String
        ' If several processors are reported, each pass overwrites str, so the returned ID is the
        ' last one enumerated.
        Dim searcher As New ManagementObjectSearcher("Select * From Win32_Processor")
        Dim info As ManagementObjectCollection = searcher.Get()
        Dim MDoj As ManagementObject
        Dim str As String = ""
        For Each MDoj In info
            str = (MDoj("ProcessorID").ToString)
        Next
        searcher.Dispose()
        searcher = Nothing
        MDoj.Dispose()
        MDoj = Nothing
        Return str
    End Function

    Public Function GetHDSerial() As String
        ' This reads the serial of the C: volume, not of a physical drive, so reformatting C:
        ' changes the value sent to the service.
        Dim disk As New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
        Dim details As PropertyData = disk.Properties("VolumeSerialNumber")
        Return details.Value.ToString
    End Function

    ''' <summary>
    ''' Clears the same five fields that Registration_Load empties when the form opens.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtAddress.Text = ""
        txtCompany.Text = ""
        txtContact.Text = ""
        txtkey.Text = ""
        txtName.Text = ""
    End Sub

    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAddress.Text = ""
        txtCompany.Text = ""
        txtContact.Text = ""
        txtkey.Text = ""
        txtName.Text = ""
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' When frmmain1 has not been set the whole application exits; otherwise only this form
        ' closes.
        If frmmain1 Is Nothing Then
            Application.Exit()
        Else
            Me.Close()
        End If
    End Sub


End Class
