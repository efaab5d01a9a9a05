' Stand-in for the exam management server of AKsxt and for the SQL Server it hands out. Not the
' real server: it answers the client's UDP "CONA" with the database login (KSZB) and "SQKA" with
' whether the exam has started (KSKS / KSDD), enciphered with the protocol's SubCipher, and runs
' a small TDS listener (Tds.vb) that hands the client's SQL on to PostgreSQL.
' Settings: ExamServer.ini beside the program, or the file named as the first argument; it is
' read again for every request, so Started can be changed while the server runs.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module ExamServer
    Dim SettingsFile As String

    Function Settings() As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In File.ReadAllLines(SettingsFile)
            Dim p As Integer = line.IndexOf("="c)
            If p > 0 Then d(line.Substring(0, p).Trim) = line.Substring(p + 1).Trim
        Next
        Return d
    End Function

    Sub Main(ByVal args As String())
        SettingsFile = If(args.Length > 0, args(0), Path.Combine(AppContext.BaseDirectory, "ExamServer.ini"))
        Dim s As Dictionary(Of String, String) = Settings()
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Any, CInt(s("UdpPort"))))
        Dim t As New Thread(Sub() UdpLoop(udp)) With {.IsBackground = True}
        t.Start()
        Console.WriteLine("exam server: UDP " & s("UdpPort") & ", TDS " & s("TdsPort") & " -> PostgreSQL " & s("PgHost") & ":" & s("PgPort"))
        TdsSession.Listen(CInt(s("TdsPort")), s("PgHost"), CInt(s("PgPort")))
    End Sub

    ' The client splits the KSZB answer on commas, so it carries the host alone: SqlClient then
    ' reaches the TDS listener on SQL Server's default port, 1433.
    Function Answer(ByVal request As String) As String
        Dim s As Dictionary(Of String, String) = Settings()
        Select Case request
            Case "CONA" : Return "KSZB," & s("TdsHost") & "," & s("Database") & "," & s("User") & "," & s("Password")
            Case "SQKA" : Return If(s("Started") = "1", "KSKS", "KSDD")
        End Select
        Return Nothing
    End Function

    Sub UdpLoop(ByVal udp As UdpClient)
        Do
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim request As String = Encoding.ASCII.GetString(udp.Receive(from)).Trim
            Dim plain As String = Answer(request), enc As String = ""
            Console.WriteLine("UDP " & from.ToString & ": " & request & " -> " & plain)
            If plain Is Nothing Then Continue Do
            SubCipher("YOUR_KEY", plain, enc)
            Dim bytes() As Byte = Encoding.ASCII.GetBytes(enc)
            udp.Send(bytes, bytes.Length, from)
        Loop
    End Sub
End Module
