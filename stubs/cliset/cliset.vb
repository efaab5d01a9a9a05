' Stand-in for cliset.exe, the client settings tool that AKsxt starts when Ksxt.ini is missing or
' wrong. It only says where Ksxt.ini goes and what its four lines are.
Imports System.IO
Module cliset
    Sub Main()
        ' AKsxt starts it as "<exe folder>\cliset.exe"; Mono's BaseDirectory cuts that at the last "/".
        Dim ini As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location), "Ksxt.ini")
        Console.WriteLine("cliset stand-in: write " & ini & " with four lines:")
        Console.WriteLine("  1. the exam server's IP address, e.g. 127.0.0.1")
        Console.WriteLine("  2. the exam server's UDP port")
        Console.WriteLine("  3. this client's local UDP port")
        Console.WriteLine("  4. the root folder for the exam folders (KS_D)")
    End Sub
End Module
