Imports System.Data.SQLite
Imports System.Linq
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's message boxes (recording their text) and closes its other modal windows
''' (recording their type) while a test pumps the UI thread, as a user would click them away.
''' </summary>
Public Class Ui
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Closed As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>The threads, other than the test's own, that showed a box.</summary>
    Private ReadOnly workers As New List(Of Thread)
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly owner As Thread = Thread.CurrentThread
    Private ReadOnly clicker As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New()
        AddHandler clicker.Tick, AddressOf Answering
        clicker.Start()
    End Sub

    Private Sub Answering(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms As List(Of Form)
        SyncLock Application.OpenForms
            forms = Application.OpenForms.Cast(Of Form)().ToList()
        End SyncLock
        For Each f As Form In forms
            If f.GetType().Name = "MessageBoxForm" Then
                Dim box As Form = f
                If box.IsHandleCreated AndAlso answered.Add(box) Then box.BeginInvoke(New MethodInvoker(Sub() AnswerBox(box)))
            ElseIf f.Modal Then
                Closed.Add(f.GetType().Name)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs on the thread that owns the box: records its text and that thread, then answers it.</summary>
    Private Sub AnswerBox(ByVal box As Form)
        SyncLock Messages
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            If Thread.CurrentThread IsNot owner Then workers.Add(Thread.CurrentThread)
        End SyncLock
        box.DialogResult = Answer
    End Sub

    Private Function WorkersDone() As Boolean
        SyncLock Messages
            Return workers.All(Function(t) Not t.IsAlive)
        End SyncLock
    End Function

    Public Function Said(ByVal text As String) As Boolean
        SyncLock Messages
            Return Messages.Any(Function(m) m.Contains(text))
        End SyncLock
    End Function

    ''' <summary>
    ''' Pumps the UI thread until the condition holds and every worker seen so far has closed its
    ''' boxes and ended; fails after 30 seconds.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do Until condition() AndAlso WorkersDone()
            If Date.Now > deadline Then Throw New TimeoutException(what & "; boxes: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Sub WaitForMessage(ByVal text As String)
        WaitFor(Function() Said(text), "no message '" & text & "'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clicker.Stop()
        clicker.Dispose()
    End Sub
End Class

''' <summary>A test of a main-window job: the clicker and the main window, opened as LoadMain does.</summary>
Public MustInherit Class MainWindowTest
    Implements IDisposable
    Protected ReadOnly ui As New Ui
    Protected ReadOnly main As frmMain = OpenMain()

    Public Sub Dispose() Implements IDisposable.Dispose
        ui.WaitFor(Function() True, "a worker did not end")
        main.Dispose()
        ui.Dispose()
    End Sub
End Class

''' <summary>A fresh copy of the shipped database, a scratch folder, and the main window as LoadMain opens it.</summary>
Public Module Fixture
    Public Function FreshDatabase() As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "probackup-" & Guid.NewGuid().ToString("N") & ".db3")
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_data", "ProBackup.db3"), file)
        Pro_Backup.Globals.connectionString = "Data Source=" & file
        Return file
    End Function

    Public Function Query(ByVal sql As String, ParamArray values() As Object) As Object
        Using connection As New SQLiteConnection(Pro_Backup.Globals.connectionString)
            connection.Open()
            Using cmd As New SQLiteCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function ScratchFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "probackup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function MakeFile(ByVal file As String, ByVal text As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>Creates and shows frmMain as LoadMain does; its minute timers are left to the tests.</summary>
    Public Function OpenMain() As frmMain
        FreshDatabase()
        frmmain1 = New frmMain
        frmmain1.Show()
        frmmain1.tnrHotSync.Enabled = False
        frmmain1.tmrAdvancebackup.Enabled = False
        Return frmmain1
    End Function

    ''' <summary>Calls a handler the form wires to a timer, as its tick would.</summary>
    Public Sub Raise(ByVal form As Object, ByVal handler As String)
        Run(form, handler, form, EventArgs.Empty)
    End Sub

    Public Sub Run(ByVal form As Object, ByVal method As String, ParamArray args() As Object)
        form.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(form, args)
    End Sub

    ''' <summary>Waits out the last seconds of a minute so that a job set for now is still due when its tick runs.</summary>
    Public Sub AvoidMinuteTurn()
        If Date.Now.Second >= 55 Then Thread.Sleep((61 - Date.Now.Second) * 1000)
    End Sub

    ''' <summary>Selects the explorer list's row for a path, as a click on it does.</summary>
    Public Function SelectRow(ByVal list As ListView, ByVal fullPath As String) As ListViewItem
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(5).Text = fullPath)
        item.Selected = True
        item.Focused = True
        Return item
    End Function
End Module
