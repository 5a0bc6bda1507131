Imports System
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Globalization
Imports System.Data.SQLite
Imports Microsoft.Win32

Public NotInheritable Class ProSplashScreen

    ''' <summary>
    ''' Runs before the splash is seen. It hides the form, makes sure InstallInformation holds a
    ''' row, then leaves the licence check to Timer1 so that Load can finish first. LoadMain later
    ''' reads the count kept in tot and uses cn again.
    ''' </summary>
    Private Sub ProSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Dim cmd As SQLiteCommand
        cn = New SQLiteConnection(connectionString)
        Try
            cmd = New SQLiteCommand
            cmd.CommandText = "select count(*) from InstallInformation"
            cmd.Connection = cn
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' tot keeps this count. A value of 0 marks the first run, and LoadMain picks its query
            ' and the main window's visibility by it.
            tot = cmd.ExecuteScalar
            If tot = 0 Then
                Dim cmd1 As SQLiteCommand
                cmd1 = New SQLiteCommand
                cmd1.Connection = cn
                ' Only one row, with InstallId '1', is ever written here, and only when the table
                ' is empty, so later starts keep the first date.
                cmd1.CommandText = "Insert into InstallInformation(InstallId,Installdate)values('1',@installdate) "
                ' Stores today's date without its time, turned into text by CStr under the current
                ' culture.
                cmd1.Parameters.AddWithValue("@installdate", CStr(Date.Now.Date))
                cmd1.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ' A database failure is reported but does not stop startup; the licence check still
            ' runs.
            MessageBox.Show(ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Closing in Finally leaves cn closed for LoadMain, which opens it again only when it
            ' is closed.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

        End Try
        Me.ShowInTaskbar = False
        ' Timer1 has a 50 ms interval, so ValidateDemo runs shortly after Load returns.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the check runs once, even while a modal Registration dialog keeps the
        ' message loop running.
        Timer1.Enabled = False
        ValidateDemo()

    End Sub

    ''' <summary>
    ''' Walks the values under HKCU\SOFTWARE\ plus the name from Crypt.Encrypt; value names and data
    ''' also pass through Crypt. Each path ends either in LoadMain or in enabling Timer2, which
    ''' closes the application 50 ms later, mostly after Registration is shown. The result is 0 on
    ''' every path, and Timer1_Tick ignores it.
    ''' </summary>
    Private Function ValidateDemo() As Integer
        Dim c As New Crypt
        Dim ls As String
        Dim regKey As Microsoft.Win32.RegistryKey

        ls = c.Encrypt("ProBackupLicence")

        ' Opened read-only only to test that the key exists. It is reopened writable below because
        ' the exp flag may be written.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" & ls, False)
        If regKey Is Nothing Then
            Dim reg As New Registration()
            reg.ShowDialog()
            Timer2.Enabled = True
            ValidateDemo = 0
        Else
            regKey = Nothing
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" & ls, True)
            ls = c.Encrypt("demo")

            ' A missing demo value is handled like a missing key.
            If regKey.GetValue(ls) Is Nothing Then
                Dim reg As New Registration()
                reg.ShowDialog()
                Timer2.Enabled = True
            Else
                demo = c.Decrypt(regKey.GetValue(c.Encrypt("demo")))
                ' Demo "Y" gives a fixed 15-day period counted from the insdate value in the
                ' registry, not from the database date.
                If c.Decrypt(regKey.GetValue(c.Encrypt("demo"))) = "Y" Then
                    ls = c.Encrypt("exp")
                    If regKey.GetValue(ls) Is Nothing Then
                        Dim reg As New Registration()
                        reg.ShowDialog()
                        Timer2.Enabled = True
                    Else
                        If c.Decrypt(regKey.GetValue(ls)) = "Y" Then
                            Dim reg As New Registration()
                            reg.ShowDialog()
                            Timer2.Enabled = True
                        Else
                            ' Example: with insdate on day 0 the limit is day 15. On day 16 today
                            ' is later, so exp is set to Y, and later starts go straight to
                            ' Registration at the exp check.
                            If Date.Now.Date > CDate(c.Decrypt(regKey.GetValue(c.Encrypt("insdate")))).AddDays(15).Date Then
                                ls = c.Encrypt("exp")
                                regKey.SetValue(ls, c.Encrypt("Y"))
                                Dim reg As New Registration()
                                reg.ShowDialog()
                                Timer2.Enabled = True
                            Else
                                ' An insdate later than today, as when the system clock is moved
                                ' back, is treated as expired too.
                                If CDate(c.Decrypt(regKey.GetValue(c.Encrypt("insdate")))).Date > Date.Now.Date Then
                                    ls = c.Encrypt("exp")
                                    regKey.SetValue(ls, c.Encrypt("Y"))
                                    Dim reg As New Registration()
                                    reg.ShowDialog()
                                    Timer2.Enabled = True
                                Else
                                    Timer1.Enabled = False
                                    Timer2.Enabled = False
                                    ' Noc is set to 0 before the main window opens for a period
                                    ' still running.
                                    Noc = 0
                                    LoadMain()
                                End If
                            End If
                        End If
                    End If
                Else
                    demo = c.Decrypt(regKey.GetValue(c.Encrypt("demo")))
                    ' Demo "N" takes its period from the days value instead of 15. Any demo value
                    ' other than Y or N reaches the final Else and closes without Registration.
                    If c.Decrypt(regKey.GetValue(c.Encrypt("demo"))) = "N" Then
                        ls = c.Encrypt("nc")

                        If regKey.GetValue(ls) Is Nothing Then
                            ' When nc is missing it is created as 5 and then read back, so Noc is
                            ' always taken from the registry.
                            regKey.SetValue(ls, c.Encrypt("5"))
                        End If
                        Noc = c.Decrypt(regKey.GetValue(ls))
                        ls = c.Encrypt("days")
                        Dim days As Integer = c.Decrypt(regKey.GetValue(ls))
                        ls = c.Encrypt("exp")
                        If c.Decrypt(regKey.GetValue(ls)) = "Y" Then
                            Dim reg As New Registration()
                            reg.ShowDialog()
                            Timer2.Enabled = True
                        Else
                            ' Same check as the "Y" branch, with the limit set at insdate plus
                            ' days. With days = 30 and insdate on day 0, expiry starts on day 31.
                            If Date.Now.Date > CDate(c.Decrypt(regKey.GetValue(c.Encrypt("insdate")))).AddDays(days).Date Then
                                ls = c.Encrypt("exp")
                                regKey.SetValue(ls, c.Encrypt("Y"))
                                Dim reg As New Registration()
                                reg.ShowDialog()
                                Timer2.Enabled = True
                            Else
                                If CDate(c.Decrypt(regKey.GetValue(c.Encrypt("insdate")))).Date > Date.Now.Date Then
                                    ls = c.Encrypt("exp")
                                    regKey.SetValue(ls, c.Encrypt("Y"))
                                    Dim reg As New Registration()
                                    reg.ShowDialog()
                                    Timer2.Enabled = True
                                Else
                                    Timer1.Enabled = False
                                    Timer2.Enabled = False
                                    ' Noc is reset to 0 here even though it was read from nc
                                    ' above.
                                    Noc = 0
                                    LoadMain()
                                End If
                            End If
                        End If
                    Else
                        ' For an unknown demo value the application exits through Timer2 without
                        ' showing any dialog.
                        Timer2.Enabled = True
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets the thread's UI culture from tbl_lang before frmMain is created. On the first run (tot
    ''' = 0) it reads languageName and shows frmMain. Otherwise it reads name and starts frmMain
    ''' fully transparent and then hidden.
    ''' </summary>
    Private Sub LoadMain()
        If tot = 0 Then
            Try
                Timer1.Enabled = False
                Dim cmd As SQLiteCommand
                Dim language As String
                Try
                    cmd = New SQLiteCommand
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "select languageName from  tbl_lang "
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' A query failure is swallowed. language stays Nothing, becomes "", and ends
                    ' as English.
                    language = cmd.ExecuteScalar
                Catch ex As Exception

                Finally
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If

                End Try
                If language Is Nothing Then
                    language = ""
                End If
                ' Names are upper-cased and trimmed before comparing, so " german" matches; an
                ' empty or unknown name falls back to en.
                If language.ToUpper.Trim = "GERMAN" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")
                ElseIf language.ToUpper.Trim = "ENGLISH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
                ElseIf language.ToUpper.Trim = "CHINESE" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-CHS")
                ElseIf language.ToUpper.Trim = "JAPANESE" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
                ElseIf language.ToUpper.Trim = "SPANISH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("es")
                ElseIf language.ToUpper.Trim = "FRENCH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-FR")
                Else
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
                End If
                frmmain1 = New frmMain
                frmmain1.Opacity = 100
                ' The splash is only hidden, not closed; frmmain1 holds the main window.
                Me.Hide()
                frmmain1.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Else
            Try
                Timer1.Enabled = False
                Dim cmd As SQLiteCommand
                Dim language As String
                Try
                    cmd = New SQLiteCommand
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "select name from  tbl_lang "
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' As above, an error leaves language Nothing, and the culture becomes en.
                    language = cmd.ExecuteScalar
                Catch ex As Exception

                Finally
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If

                End Try
                If language Is Nothing Then
                    language = ""
                End If
                If language.ToUpper = "GERMAN" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")
                ElseIf language.ToUpper = "ENGLISH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
                ElseIf language.ToUpper = "CHINESE" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-CHS")
                ElseIf language.ToUpper.Trim = "JAPANESE" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
                ElseIf language.ToUpper.Trim = "SPANISH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("es")
                ElseIf language.ToUpper.Trim = "FRENCH" Then
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-FR")

                Else
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
                End If
                frmmain1 = New frmMain
                Me.Hide()
                ' With Opacity 0 before Show and Visible False after it, frmMain goes through Show
                ' without appearing on screen.
                frmmain1.Opacity = 0
                frmmain1.Show()
                frmmain1.Visible = False
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Northwind Pro Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub ApplicationTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Timer2 is enabled only on the paths that do not open the main window, and its first tick
    ''' ends the application.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        System.Windows.Forms.Application.Exit()
    End Sub

End Class
