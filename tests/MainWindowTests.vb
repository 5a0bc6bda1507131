' Drives the main window directly. It clicks each header and side button and checks that its panel
' replaces the home panel, then feeds window messages straight into the form. Send wraps a message
' in a Message and invokes the protected WndProc by reflection, so no real message queue is
' involved. Broadcast builds the unmanaged device-interface record that a device-change message
' points at; the test frees that record in Finally.
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>The main window's panels, and how Windows' messages show and hide it.</summary>
Public Class MainWindowTests
    Inherits MainWindowTest

    <Fact>
    Public Sub HeaderAndSideButtonsShowTheirPanels()
        ' Each click must show its panel and hide pnlmain; the failure text names the button and
        ' panel pair that failed.
        Dim shows = Sub(b As Button, p As Panel)
                        b.PerformClick()
                        Assert.True(p.Visible AndAlso Not main.pnlmain.Visible, b.Name & " did not show " & p.Name)
                    End Sub
        shows(main.btnBackup, main.pnlAdvancebackup)
        shows(main.btnQuickBackup, main.pnlQuickBackup)
        shows(main.btnHotSync, main.PnlHotSync)
        shows(main.btnAdvanceBackup, main.pnlAdvancebackup)
        shows(main.btnEncyption, main.pnlEncryption)
        shows(main.btnDecyptpanel, main.pnlDecypt)
        shows(main.btnEncyptPanel, main.pnlEncryption)
        shows(main.btnLock, main.pnlLock)
        shows(main.btnDiskUnlock, main.pnlUnlock)
        shows(main.btnDiskLock, main.pnlLock)
        ' Home must bring pnlmain back and hide both lock panels left showing by the last click.
        main.btnHome.PerformClick()
        Assert.True(main.pnlmain.Visible)
        Assert.False(main.pnlLock.Visible OrElse main.pnlLockButton.Visible)
    End Sub

    ''' <summary>
    ''' wParam is widened to IntPtr and lParam passed through, matching what a real window message
    ''' would carry.
    ''' </summary>
    Private Sub Send(ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr)
        Dim args() As Object = {Message.Create(main.Handle, msg, New IntPtr(wParam), lParam)}
        GetType(frmMain).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, args)
    End Sub

    ''' <summary>A device-interface broadcast as Windows lays it out: the 28-byte head, then the UTF-16 name.</summary>
    Private Function Broadcast(ByVal name As String) As IntPtr
        ' Room for the 28-byte head plus a name of up to 255 UTF-16 characters and its terminator.
        ' The size field counts only what is used: the 23-character name below gives 28 + 24 * 2 =
        ' 76.
        Dim p As IntPtr = Marshal.AllocHGlobal(28 + 512)
        Marshal.WriteInt32(p, 0, 28 + (name.Length + 1) * 2)
        Marshal.WriteInt32(p, 4, Win32.DBT_DEVTYP_DEVICEINTERFACE)
        Marshal.WriteInt32(p, 8, 0)
        Marshal.Copy(Win32.GUID_IO_MEDIA_ARRIVAL.ToByteArray(), 0, p + 12, 16)
        ' The name goes at offset 28, after size, device type, reserved and the 16-byte class
        ' GUID, and includes its terminating null.
        Marshal.Copy((name & ChrW(0)).ToCharArray(), 0, p + 28, name.Length + 1)
        Return p
    End Function

    <Fact>
    Public Sub ClosingHidesAndHotkeyOrMediaShowsAgainRemovalHides()
        ' Closing must hide the form, not dispose it, so later messages can show it again.
        main.Close()
        Assert.False(main.Visible)
        Assert.False(main.IsDisposed)
        Send(&H312, 0, IntPtr.Zero)
        Assert.True(main.Visible)
        ' The same record serves both removal and arrival; only wParam tells them apart.
        Dim disk As IntPtr = Broadcast("\\?\STORAGE#Volume#{aa}")
        Try
            Send(Win32.WM_DEVICECHANGE, Win32.DBT_DEVICEREMOVECOMPLETE, disk)
            Assert.False(main.Visible)
            Send(Win32.WM_DEVICECHANGE, Win32.DBT_DEVICEARRIVAL, disk)
            Assert.True(main.Visible)
        Finally
            ' Freed in Finally so the unmanaged block is released even when an assert fails.
            Marshal.FreeHGlobal(disk)
        End Try
        ' None of these messages may raise a message box.
        Assert.Empty(ui.Messages)
    End Sub
End Class
