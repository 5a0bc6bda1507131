Imports System.Runtime.InteropServices

''' <summary>
''' Windows' device-change message values and layouts that frmMain registers for and reads in
''' OnDeviceChange.
''' </summary>
Public Class Win32
    Public Const WM_DEVICECHANGE As Integer = &H219
    Public Const DBT_DEVICEARRIVAL As Integer = &H8000
    Public Const DBT_DEVICEQUERYREMOVE As Integer = &H8001
    Public Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    Public Const DBT_DEVTYP_DEVICEINTERFACE As Integer = 5
    Public Shared ReadOnly GUID_IO_MEDIA_ARRIVAL As New Guid("d07433c0-a98e-11d2-917a-00a0c9068ff3")

    <DllImport("user32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Shared Function RegisterDeviceNotification(ByVal hRecipient As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Integer) As IntPtr
    End Function

    ''' <summary>The notification filter: the 28-byte head and a one-character name.</summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class DEV_BROADCAST_DEVICEINTERFACE
        Public dbcc_size As Integer
        Public dbcc_devicetype As Integer
        Public dbcc_reserved As Integer
        Public dbcc_classguid As Guid
        Public dbcc_name As Short
    End Class

    ''' <summary>The header every device-change broadcast starts with.</summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class DEV_BROADCAST_HDR
        Public dbcc_size As Integer
        Public dbcc_devicetype As Integer
        Public dbcc_reserved As Integer
    End Class

    ''' <summary>A device-interface broadcast with its UTF-16 name after the 28-byte head.</summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Class DEV_BROADCAST_DEVICEINTERFACE1
        Public dbcc_size As Integer
        Public dbcc_devicetype As Integer
        Public dbcc_reserved As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public dbcc_classguid() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=255)> _
        Public dbcc_name() As Char
    End Class
End Class
