Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading
Imports AKsxt

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does. A timer on
''' that thread answers each MessageBox (with Answer, else its first button) and keeps its text,
''' marked "(other thread)" when another thread showed the box.
''' </summary>
Friend Module Ui
    Private Pump As Control
    Private ReadOnly Boxes As New List(Of String)
    Public Answer As String = "Yes"

    Friend Function StartBoxTimer(ByVal seen As Action(Of String)) As Windows.Forms.Timer
        Dim tm As New Windows.Forms.Timer With {.Interval = 150}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType().Name <> "MessageBoxForm" Then Continue For
                                    seen(If(f.InvokeRequired, "(other thread) ", "") & f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                    Dim buttons = f.Controls.OfType(Of Button)()
                                    Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text = Answer), buttons.First())
                                    b.PerformClick()
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    Private Sub Start()
        If Pump IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Pump = New Control
                                Dim h As IntPtr = Pump.Handle
                                StartBoxTimer(AddressOf AddMessage)
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA) : t.IsBackground = True : t.Start()
        ready.WaitOne()
    End Sub

    Function Run(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Return Pump.Invoke(f)
    End Function

    Sub Run(ByVal a As Action)
        Start()
        Pump.Invoke(a)
    End Sub

    ''' <summary>Starts a handler that may open a modal window, without waiting for it.</summary>
    Sub Post(ByVal a As Action)
        Start()
        Pump.BeginInvoke(a)
    End Sub

    Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If Run(cond) Then Return
            Thread.Sleep(100)
        Loop While Now < until
        Assert.True(False, "timed out; messages: " & String.Join(" | ", Messages()) & "; windows: " &
                    Run(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & "(" & f.Visible & ")"))) &
                    "; info: " & Run(Function() Forms.KS_Login.Lb_info.Text) & "; db: " & KSDLConn.State.ToString & "; enabled: " & Run(Function() Forms.KS_Login.Enabled & "/" & Forms.KS_Login.CmdOK.Enabled & "/" & Forms.KS_Login.Panel2.Enabled))
    End Sub

    ''' <summary>
    ''' Waits until a posted hand-in has shown KS_View and closed KS_VB. Mono runs queued calls
    ''' while it maps a window, so KS_View is seen visible before its Show returns.
    ''' </summary>
    Sub WaitHandedIn()
        WaitFor(Function() Forms.KS_View.Visible AndAlso Not Application.OpenForms.OfType(Of KS_VB).Any())
    End Sub

    Private Sub AddMessage(ByVal s As String)
        SyncLock Boxes : Boxes.Add(s) : End SyncLock
    End Sub

    Function Messages() As String()
        SyncLock Boxes : Return Boxes.ToArray() : End SyncLock
    End Function

    Sub ClearMessages()
        SyncLock Boxes : Boxes.Clear() : End SyncLock
    End Sub

    Function Forms() As Global.AKsxt.My.MyProject.MyForms
        Return Global.AKsxt.My.MyProject.Forms
    End Function

    ''' <summary>Closes the program's windows and starts it again: KS_Login connected to the hosts.</summary>
    Sub CloseProgram()
        Run(Sub()
                KS_STATE = "6" ' as a hand-in sets it, so that KS_VB may close
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Visible AndAlso f.GetType().Name <> "KS_View" Then f.Close()
                Next
                ' Closed default instances start anew, as in a new run of the program.
                For Each fi As FieldInfo In GetType(Global.AKsxt.My.MyProject.MyForms).GetFields(BindingFlags.Public Or BindingFlags.Instance)
                    Dim f As Form = TryCast(fi.GetValue(Forms), Form)
                    If f IsNot Nothing AndAlso Not f.Visible Then fi.SetValue(Forms, Nothing)
                Next
            End Sub)
    End Sub

    Sub StartProgram(Optional ByVal waitConnected As Boolean = True)
        CloseProgram()
        Run(Sub()
                DS_TK = New DataSet
                Answer = "Yes"
                Handler(Global.AKsxt.My.MyProject.Application, "OnCreateMainForm")
                Forms.KS_Login.Show()
            End Sub)
        ClearMessages()
        If waitConnected Then WaitFor(Function() Forms.KS_Login.CmdOK.Enabled)
    End Sub

    ''' <summary>Types a student number and presses 确定; waits for the server's answer.</summary>
    Sub LookUp(ByVal xh As String)
        Run(Sub()
                Forms.KS_Login.CmdCancel.PerformClick()
                Forms.KS_Login.Text_XH.Text = xh
                Forms.KS_Login.Lb_info.Text = ""
                Forms.KS_Login.CmdOK.PerformClick()
            End Sub)
        WaitFor(Function() Forms.KS_Login.Lb_info.Text <> "" AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm"))
    End Sub

    ''' <summary>Calls one of a form's own handlers or subs by name.</summary>
    Function Handler(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Function Sql(ByVal text As String, ParamArray args() As Object) As DataTable
        Using c As New SqlConnection(KSDLConn.ConnectionString), cmd As New SqlCommand(text, c)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Dim dt As New DataTable
            c.Open()
            Using rd As SqlDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
            Return dt
        End Using
    End Function

    ''' <summary>Runs a step while the table is renamed, so that the program's commands on it fail.</summary>
    Sub WithoutTable(ByVal table As String, ByVal a As Action)
        Sql("ALTER TABLE " & table & " RENAME TO " & table & "_x")
        Try
            a()
        Finally
            Sql("ALTER TABLE " & table & "_x RENAME TO " & table)
        End Try
    End Sub

    Function Scalar(ByVal text As String, ParamArray args() As Object) As Object
        Dim dt As DataTable = Sql(text, args)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function
End Module

''' <summary>Ends the forms' thread after the last test, so that the test process can exit.</summary>
Public Class ProgramFixture
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        Run(Sub() Application.ExitThread())
    End Sub
End Class

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
