Imports System.Threading.Tasks
''' <summary>
''' A child process for the paths that call End: starts the program as its own start does, with
''' the MessageBox timer writing each message to standard output.
''' </summary>
Friend Module Child
    Sub Main(ByVal args As String())
        StartBoxTimer(Sub(s) Console.WriteLine("MSG " & s))
        Global.AKsxt.My.MyProject.Application.Run(args)
    End Sub

    ''' <summary>Runs the child with the program's start; returns what it printed.</summary>
    Function RunChild(Optional ByVal seconds As Integer = 60) As String
        Dim exe As String = GetType(Child).Assembly.Location
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Environment.CurrentDirectory}}
        p.Start()
        Dim output As Task(Of String) = p.StandardOutput.ReadToEndAsync()
        Dim exited As Boolean = p.WaitForExit(seconds * 1000)
        If Not exited Then p.Kill()
        Return output.Result & If(exited, "", "TIMEOUT")
    End Function
End Module
