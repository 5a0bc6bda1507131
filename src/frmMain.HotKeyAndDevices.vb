Imports ExplorerControls
Imports System.Security.Cryptography
Imports System.Security.Cryptography.CryptoStream
Imports System.Runtime.InteropServices

Imports System.ComponentModel
Imports CodeVendor.Controls
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public daTask As New SQLite.SQLiteDataAdapter
    Public dshotsync As New DataSet
    Public dsTask As New DataSet

    ''' <summary>
    ''' Uses a global atom as the hotkey id, with a name built from the thread and the form. Either
    ''' failure throws into the local Catch, which rolls back through UnregisterGlobalHotKey and
    ''' swallows the error, so afterwards hotkeyID is zero and the caller gets no exception; test
    ''' hotkeyID &lt;&gt; 0 to learn whether the hotkey is live.
    ''' </summary>
    Public Sub RegisterGlobalHotKey(ByVal hotkey As Keys, ByVal modifiers As Integer)
        Try
            ' Example: native thread id 4660 formats as 00001234, giving 00001234frmMain when
            ' Me.Name is frmMain.
            Dim atomName As String = AppDomain.GetCurrentThreadId().ToString("X8") & Me.Name
            hotkeyID = GlobalAddAtom(atomName)

            ' GlobalAddAtom returns zero on failure, and zero is also the not-registered marker,
            ' so it must not reach RegisterHotKey.
            If hotkeyID = 0 Then
                Throw New Exception("Unable to generate unique hotkey ID. Error code: " & Marshal.GetLastWin32Error().ToString)
            End If

            ' Reading Me.Handle creates the window handle if it does not exist yet; a zero return
            ' means registration failed.
            If RegisterHotKey(Me.Handle, hotkeyID, modifiers, hotkey) = 0 Then
                Throw New Exception("Unable to register hotkey. Error code: " & Marshal.GetLastWin32Error().ToString)
            End If
        Catch ex As Exception
            UnregisterGlobalHotKey()
        End Try
    End Sub

    ''' <summary>
    ''' The zero check and the reset to zero make a second call do nothing, which the failure path
    ''' above and FormClosing both depend on; the hotkey is removed before the atom that serves as
    ''' its id is deleted.
    ''' </summary>
    Public Sub UnregisterGlobalHotKey()
        If hotkeyID <> 0 Then
            UnregisterHotKey(Me.Handle, hotkeyID)
            GlobalDeleteAtom(hotkeyID)
            hotkeyID = 0
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Must come after InitializeComponent; reading Me.Handle inside forces the handle to
        ' exist, so device messages reach WndProc from the start.
        RegisterHidNotification()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Fills a DEV_BROADCAST_DEVICEINTERFACE filter for the class GUID_IO_MEDIA_ARRIVAL, copies it
    ''' to unmanaged memory and registers this window for WM_DEVICECHANGE; exceptions are swallowed,
    ''' so the constructor always completes.
    ''' </summary>
    Public Sub RegisterHidNotification()
        Dim pointerToDeviceNotification As IntPtr
        Try
            Dim notificationFilter As New Win32.DEV_BROADCAST_DEVICEINTERFACE
            Dim devBroadcastDeviceInterfaceSize As Integer = Marshal.SizeOf(notificationFilter)

            ' dbcc_size must hold the marshalled size of the structure, which Marshal.SizeOf
            ' supplies.
            notificationFilter.dbcc_size = devBroadcastDeviceInterfaceSize
            notificationFilter.dbcc_devicetype = Win32.DBT_DEVTYP_DEVICEINTERFACE
            notificationFilter.dbcc_reserved = 0
            notificationFilter.dbcc_classguid = Win32.GUID_IO_MEDIA_ARRIVAL
            pointerToDeviceNotification = Marshal.AllocHGlobal(devBroadcastDeviceInterfaceSize)
            Marshal.StructureToPtr(notificationFilter, pointerToDeviceNotification, True)
            ' Zero tells RegisterDeviceNotification that the recipient is a window handle, not a
            ' service status handle.
            Const DEVICE_NOTIFY_WINDOW_HANDLE As Integer = 0
            Win32.RegisterDeviceNotification(Me.Handle, pointerToDeviceNotification, DEVICE_NOTIFY_WINDOW_HANDLE)
            Marshal.PtrToStructure(pointerToDeviceNotification, notificationFilter)
        Catch ex As Exception
        Finally
            Marshal.FreeHGlobal(pointerToDeviceNotification)
        End Try
    End Sub
    ''' <summary>
    ''' Device and hotkey messages are handled first, but every message still goes on to
    ''' MyBase.WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = Win32.WM_DEVICECHANGE Then
            OnDeviceChange(m)
        End If
        ' &H312 is WM_HOTKEY, which Windows posts to this handle when the combination registered
        ' in RegisterGlobalHotKey is pressed.
        If m.Msg = &H312 Then
            Me.Invoke(New ShowForm(AddressOf RestoreForm))
        End If
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Opacity 0, Visible False and the minimised state together hide the window; RestoreForm
    ''' reverses each of these.
    ''' </summary>
    Private Sub HideForm()
        frmmain1.Opacity = 0
        Me.Visible = False
        WindowState = FormWindowState.Minimized
        Me.Visible = False
    End Sub


    ''' <summary>
    ''' Returns the window to its start page by showing pnlmain and hiding every other panel, then
    ''' makes the window visible in the normal state.
    ''' </summary>
    Private Sub RestoreForm()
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
        Dim demoshow As Boolean = False 'added on 19.05.2011
        ' demoshow records whether the window was already on screen, so frmDemoDisplay opens only
        ' on a hidden-to-shown change while demo is Y, and ShowDialog blocks until the user closes
        ' it.
        If Me.Visible = True Then demoshow = True
        frmmain1.Opacity = 100
        Me.Visible = True
        WindowState = FormWindowState.Normal
        Me.Visible = True
        If demoshow = False Then
            If demo = "Y" Then
                Dim frm As New frmDemoDisplay
                frm.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts only on arrival and remove-complete; query-remove is matched and ignored, and other
    ''' wParam values fall through. Errors go to a message box instead of escaping WndProc.
    ''' </summary>
    Private Sub OnDeviceChange(ByVal msg As Message)
        Try
            Dim wParam As Int32 = msg.WParam.ToInt32
            If wParam = Win32.DBT_DEVICEARRIVAL Then 'A device has been attached

                Dim dbhMediaDisk As New Win32.DEV_BROADCAST_HDR()
                Dim dbdMediaDisk As New Win32.DEV_BROADCAST_DEVICEINTERFACE1()
                Dim diskname As String
                ' Only the common header is read first, so the device type is checked before the
                ' larger layout at LParam is used.
                Marshal.PtrToStructure(msg.LParam, dbhMediaDisk)
                If dbhMediaDisk.dbcc_devicetype = Win32.DBT_DEVTYP_DEVICEINTERFACE Then
                    ' The 28 bytes are dbcc_size, dbcc_devicetype and dbcc_reserved (4 each) plus
                    ' the 16-byte class GUID; the rest is the UTF-16 name. Example: dbcc_size 128
                    ' gives (128 - 28) / 2 = 50 characters, since / yields a Double that is
                    ' rounded to Integer.
                    Dim charCount As Integer = (dbhMediaDisk.dbcc_size - 28) / 2
                    ' ReDim with upper bound charCount allocates charCount + 1 elements, and the
                    ' string below takes only the first charCount.
                    ReDim dbdMediaDisk.dbcc_name(charCount)
                    Marshal.PtrToStructure(msg.LParam, dbdMediaDisk)

                    diskname = New String(dbdMediaDisk.dbcc_name, 0, charCount)
                    ' Any device-interface arrival of the registered class shows the window;
                    ' diskname plays no part in the choice.
                    Me.Invoke(New ShowForm(AddressOf RestoreForm))
                End If

            ElseIf wParam = Win32.DBT_DEVICEQUERYREMOVE Then
            ElseIf wParam = Win32.DBT_DEVICEREMOVECOMPLETE Then


                Dim dbhMediaDisk As New Win32.DEV_BROADCAST_HDR()
                Dim dbdMediaDisk As New Win32.DEV_BROADCAST_DEVICEINTERFACE1()
                Dim diskname As String
                Marshal.PtrToStructure(msg.LParam, dbhMediaDisk)
                If dbhMediaDisk.dbcc_devicetype = Win32.DBT_DEVTYP_DEVICEINTERFACE Then
                    Dim charCount As Integer = (dbhMediaDisk.dbcc_size - 28) / 2
                    ReDim dbdMediaDisk.dbcc_name(charCount)
                    Marshal.PtrToStructure(msg.LParam, dbdMediaDisk)

                    diskname = New String(dbdMediaDisk.dbcc_name, 0, charCount)

                    ' A completed removal hides the window through HideForm, which matches the
                    ' ShowForm delegate signature like RestoreForm.
                    Me.Invoke(New ShowForm(AddressOf HideForm))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Or evaluates both operands; only a shutdown or res being True lets the close proceed,
        ' and the hotkey atom and tray icon are released first.
        If e.CloseReason = CloseReason.WindowsShutDown Or res = True Then
            UnregisterGlobalHotKey()
            NotifyIcon1.Dispose()
        Else
            ' Any other close is cancelled and the window hidden, so the hotkey and device
            ' notifications can bring it back later.
            e.Cancel = True
            Me.Visible = False
            WindowState = FormWindowState.Minimized
            Me.Visible = False

        End If
    End Sub

    
End Class
