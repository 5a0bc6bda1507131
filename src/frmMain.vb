Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is true only when Dispose is called from code rather than from the
        ' finalizer, so managed components are released only on that path; components stays
        ' Nothing if the designer never created a container.
        If disposing AndAlso components IsNot Nothing Then
            ' This releases every component added to the container in one call, so those objects
            ' need no separate cleanup here.
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the window handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnDecryptConfirm As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDecryptConPass As System.Windows.Forms.TextBox
    Friend WithEvents txtDecryptPass As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents expDecryptLV As ExplorerControls.ExpList
    Friend WithEvents ExpListColumn7 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn8 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn9 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn10 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn11 As ExplorerControls.ExpListColumn
    Friend WithEvents ExpListColumn12 As ExplorerControls.ExpListColumn
    Friend WithEvents expDecryptTree As ExplorerControls.ExpTree
    Friend WithEvents btnLockDiskData As System.Windows.Forms.Button
    Friend WithEvents pnlUnlock As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUnLockDiskData As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtConfirmPass1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPass1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lstdrive1 As System.Windows.Forms.ListBox
    Friend WithEvents grpSc As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A single FolderBrowserDialog instance exists here, so its SelectedPath keeps whatever the
    ''' last caller left in it until it is set again.
    ''' </summary>
    Friend WithEvents fd1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly, but a long copy inside Tick freezes the window until it returns.
    ''' </summary>
    Friend WithEvents tnrHotSync As System.Windows.Forms.Timer
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblQuickBackup As System.Windows.Forms.Label
    Friend WithEvents QuickbackProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblAdvacneBackup As System.Windows.Forms.Label
    ''' <summary>
    ''' This timer also ticks on the UI thread, and ticks do not overlap, so a slow handler delays
    ''' the next tick instead of running it in parallel.
    ''' </summary>
    Friend WithEvents tmrAdvancebackup As System.Windows.Forms.Timer
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pgEncryption As System.Windows.Forms.ProgressBar
    Friend WithEvents lblEncrypt As System.Windows.Forms.Label
    Friend WithEvents pgDecrypt As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDecrypt As System.Windows.Forms.Label
    ''' <summary>
    ''' A NotifyIcon shows in the tray only while Visible is True, and if it is not hidden or
    ''' disposed before exit, its icon can stay in the tray until the pointer passes over it.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Public da As System.Data.SQLite.SQLiteDataAdapter
#End Region
    ''' <summary>
    ''' These are the fsModifiers bit flags for RegisterHotKey, combined with Or; for example,
    ''' MOD_CONTROL Or MOD_SHIFT gives &amp;H6, and Ctrl+Alt gives &amp;H3.
    ''' </summary>
    Const MOD_ALT As Int32 = &H1
    Const MOD_CONTROL As Int32 = &H2
    Const MOD_SHIFT As Int32 = &H4
    ''' <summary>
    ''' MOD_WIN adds the Windows key, and Windows reserves many Win-key combinations for itself, so
    ''' registration with this flag can fail.
    ''' </summary>
    Const MOD_WIN As Int32 = &H8
    ''' <summary>
    ''' This returns nonzero on success and zero when another window already owns the same key and
    ''' modifiers. On success, Windows posts WM_HOTKEY, with the id in wParam, to the window whose
    ''' handle is passed. Strings in VB Declare statements are marshaled as ANSI by default.
    ''' </summary>
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Int32, ByVal fsModifiers As Int32, ByVal vk As Int32) As Int32
    ''' <summary>
    ''' The hwnd and id must match the earlier RegisterHotKey call, and this must run before the
    ''' form's handle is destroyed, or the key stays reserved for that window.
    ''' </summary>
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Int32) As Int32
    ''' <summary>
    ''' The A alias takes an ANSI string. A string atom falls in the range &amp;HC000 to &amp;HFFFF,
    ''' and the return is zero on failure, so a zero here means no usable id was obtained.
    ''' </summary>
    Private Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    ''' <summary>
    ''' Deleting an atom lowers its reference count, and the atom is freed only when the count
    ''' reaches zero. The function returns zero on success and returns the atom itself on failure.
    ''' </summary>
    Private Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short

    ''' <summary>
    ''' This Short holds the atom used as the hotkey id, so the same value must reach
    ''' RegisterHotKey, UnregisterHotKey and the WM_HOTKEY check. A string atom such as &amp;HC001
    ''' reads as -16383 in a Short and is sign-extended when widened to Int32, so every call has to
    ''' convert it the same way to match.
    ''' </summary>
    Private hotkeyID As Short

End Class
