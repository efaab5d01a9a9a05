Imports System.Threading.Tasks
''' <summary>
''' A child process for the paths that call End: starts the program as its own start does, with
''' the MessageBox timer writing each message to standard output.
''' </summary>
Friend Module Child
    Sub Main(ByVal args As String())
        StartBoxTimer(Sub(s) Console.WriteLine("MSG " & s))
        If args.Contains("quit") Then QuitWhenConnected()
        Global.AKsxt.My.MyProject.Application.Run(args)
    End Sub

    ''' <summary>Presses 退出 once the login window has connected, as a student would.</summary>
    Private Sub QuitWhenConnected()
        Dim tm As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim f As KS_Login = Application.OpenForms.OfType(Of KS_Login)().FirstOrDefault()
                                If f Is Nothing OrElse Not f.CmdOK.Enabled Then Return
                                tm.Stop() : Console.WriteLine("QUIT") : f.CmdQuit.PerformClick()
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Runs the child with the program's start; returns what it printed.</summary>
    Function RunChild(Optional ByVal seconds As Integer = 60, Optional ByVal args As String = "") As String
        Dim exe As String = GetType(Child).Assembly.Location
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Environment.CurrentDirectory}}
        p.Start()
        Dim output As Task(Of String) = p.StandardOutput.ReadToEndAsync()
        Dim exited As Boolean = p.WaitForExit(seconds * 1000)
        If Not exited Then p.Kill()
        Return output.Result & If(exited, "", "TIMEOUT")
    End Function
End Module
