' Checks the program's start and registration windows, with a Ui clicker that answers message
' boxes and closes modal windows while recording both. The start test shows the splash screen
' twice on one fresh database. It expects each start to end with Registration closed and still
' only one install row. The other tests cover field validation, a Register call against a locally
' started licence service, and the trial reminder.
Imports LicenceService

''' <summary>Start, registration and the trial reminder.</summary>
Public Class StartTests
    Implements IDisposable
    ''' <summary>
    ''' One clicker per test instance, stopped in Dispose.
    ''' </summary>
    Private ReadOnly ui As New Ui

    Private Function InstallRows() As Long
        Return CLng(Query("select count(*) from InstallInformation"))
    End Function

    <Fact>
    Public Sub StartRecordsOneInstallRowAndOpensRegistrationThenEnds()
        ' One database for both starts, so the second start sees the row the first one wrote and
        ' must not add another.
        FreshDatabase()
        For start As Integer = 1 To 2
            Dim splash As New ProSplashScreen
            splash.Timer2.Interval = 600000 ' the test process must outlive the end it schedules
            splash.Show()
            ' Timer2 becoming enabled marks the end of the start; by then the clicker has closed
            ' Registration.
            ui.WaitFor(Function() splash.Timer2.Enabled, "the start did not finish")
            Assert.Equal(start, ui.Closed.Count)
            Assert.Equal("Registration", ui.Closed(start - 1))
            Assert.Equal(1L, InstallRows())
            ' Stopped before disposal so the scheduled end never fires inside the test process.
            splash.Timer2.Enabled = False
            splash.Dispose()
        Next
        Assert.Empty(ui.Messages)
    End Sub

    <Fact>
    Public Sub RegisterChecksEachFieldBeforeCallingAnything()
        Dim reg As New Registration
        reg.Show()
        ' Each case leaves exactly one field wrong, in field order; the fourth box holds the
        ' email, and ann@example is refused as an address.
        For Each c In {({"", "Ann", "Acme", "ann@example.com"}, "Please Enter Serial Key"),
                       ({"K-1", "", "Acme", "ann@example.com"}, "Please Enter Name"),
                       ({"K-1", "Ann", "", "ann@example.com"}, "Please Enter Company"),
                       ({"K-1", "Ann", "Acme", ""}, "Please Enter Address"),
                       ({"K-1", "Ann", "Acme", "ann@example"}, "Please Enter a valid Email-Address")}
            reg.txtkey.Text = c.Item1(0)
            reg.txtName.Text = c.Item1(1)
            reg.txtCompany.Text = c.Item1(2)
            reg.txtAddress.Text = c.Item1(3)
            ui.Messages.Clear()
            reg.btnRegister.PerformClick()
            ' Each click must raise exactly one box, compared without surrounding spaces.
            Assert.Equal(c.Item2, Assert.Single(ui.Messages).Trim())
        Next
        reg.btnCancel.PerformClick()
        ' Cancel must empty all four boxes.
        Assert.Equal("", reg.txtkey.Text & reg.txtName.Text & reg.txtCompany.Text & reg.txtAddress.Text)
        reg.Dispose()
    End Sub

    <Fact>
    Public Sub RegisterReachesTheLicenceServiceWhichRefuses()
        ' Starts a local licence service at the address held in the program's settings.
        Dim service = LicenceServer.Start(Global.Pro_Backup.My.MySettings.Default.Pro_Backup_com_jalrevo_ProductRegistration)
        Try
            Dim reg As New Registration
            Dim clientNo, days As Integer
            ' clientNo and days are filled by reference; the expected result is code 111 with zero
            ' days.
            Dim code = reg.Register("K-1", reg.GetProcessorId(), reg.GetHDSerial(), "Ann", "Acme", "Nowhere", "ann@example.com", clientNo, days)
            Assert.Equal(111, code)
            Assert.Equal(0, days)
        Finally
            service.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrialReminderOpensRegistrationAndCloses()
        Dim reminder As New frmDemoDisplay
        reminder.Show()
        reminder.Button1.PerformClick()
        ' The reminder's button opens Registration modally, which the clicker closes and records.
        Assert.Equal("Registration", Assert.Single(ui.Closed))
        reminder.btnClose.PerformClick()
        ' Either closing outcome counts.
        Assert.True(reminder.IsDisposed OrElse Not reminder.Visible)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ui.Dispose()
    End Sub
End Class
