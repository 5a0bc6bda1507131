' Application-wide shared state: the main form, one SQLite connection with its database path under
' App_data, and counters and flags.
Imports System.Data.SQLite

Module Globals
  Public frmmain1 As frmMain
    Public cn As New SQLiteConnection
    Public connectionString As String = "Data Source=" _
                                        + Application.StartupPath _
                                        + "\App_data\ProBackup.db3"
    Public demo As String
    Public tot As Integer
    Public Noc As Integer = 0
    Public res As Boolean = False

End Module
