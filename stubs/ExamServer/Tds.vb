' Part of the exam server stand-in: a small SQL Server (TDS 7.4) listener for the client's own
' SqlClient. Each SQL batch, sp_executesql call and stored-procedure call is handed on to
' PostgreSQL through Npgsql, logging in with the login's user, password and database; rows, row
' counts, output parameters and errors go back as TDS tokens.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes

Class TdsSession
    Shared Cp936 As Encoding
    Shared PgHost As String, PgPort As Integer
    Shared ReadOnly Collation() As Byte = {&H4, &H8, &HD0, &H0, &H0}
    ReadOnly Client As TcpClient, Net As NetworkStream
    Dim PacketSize As Integer = 4096
    Dim Pg As NpgsqlConnection
    Dim Out As MemoryStream, W As BinaryWriter

    Shared Sub Listen(ByVal port As Integer, ByVal host As String, ByVal pgPort As Integer)
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Cp936 = Encoding.GetEncoding(936) : PgHost = host : TdsSession.PgPort = pgPort
        Dim l As New TcpListener(IPAddress.Any, port)
        l.Start()
        Do
            Dim s As New TdsSession(l.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Sub New(ByVal c As TcpClient)
        Client = c : Net = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, p() As Byte = ReadMessage(type)
                If p Is Nothing Then Exit Do
                Out = New MemoryStream : W = New BinaryWriter(Out, Encoding.Unicode)
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(p) Then Send() : Exit Do
                    Case &H1 : Dim h As Integer = BitConverter.ToInt32(p, 0)
                        Execute(Encoding.Unicode.GetString(p, h, p.Length - h), New List(Of Param), 0)
                    Case &H3 : Rpc(p)
                    ' Attention is answered with DONE status 0x20 but cancels nothing, since each
                    ' request has already run to its end before the next packet is read; SQL
                    ' Server stops the running request.
                    Case &H6 : Done(&HFD, &H20, 0)
                    Case Else : Throw New NotSupportedException("TDS packet type " & type)
                End Select
                If Out.Length > 0 Then Send()
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("TDS: " & ex.Message)
        Finally
            Client.Close()
            If Pg IsNot Nothing Then Pg.Dispose()
        End Try
    End Sub

    ' A message runs over packets until the status bit 0x01 (end of message).
    Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream, hdr(7) As Byte
        Do
            If Not ReadFull(hdr) Then Return Nothing
            type = hdr(0)
            Dim body(hdr(2) * 256 + hdr(3) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (hdr(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Function ReadFull(ByVal buf() As Byte) As Boolean
        Dim got As Integer = 0
        While got < buf.Length
            Dim n As Integer = Net.Read(buf, got, buf.Length - got)
            If n = 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ' The reply, type 0x04, split to the packet size.
    Sub Send()
        Dim data() As Byte = Out.ToArray(), pos As Integer = 0, id As Integer = 1
        Do
            Dim n As Integer = Math.Min(PacketSize - 8, data.Length - pos)
            Dim len As Integer = n + 8
            Dim hdr() As Byte = {4, CByte(If(pos + n >= data.Length, 1, 0)), CByte(len >> 8), CByte(len And 255), 0, 0, CByte(id And 255), 0}
            Net.Write(hdr, 0, 8) : Net.Write(data, pos, n)
            pos += n : id += 1
        Loop While pos < data.Length
        Net.Flush()
    End Sub

    Sub PreLogin()
        ' VERSION, ENCRYPTION 2 (not supported), INSTOPT, THREADID (empty), MARS.
        Dim opts()() As Byte = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset As Integer = opts.Length * 5 + 1
        For i As Integer = 0 To opts.Length - 1
            W.Write(New Byte() {CByte(i), CByte(offset >> 8), CByte(offset And 255), 0, CByte(opts(i).Length)})
            offset += opts(i).Length
        Next
        W.Write(CByte(&HFF))
        For Each o As Byte() In opts : W.Write(o) : Next
    End Sub

    Function Login(ByVal p() As Byte) As Boolean
        Dim field = Function(at As Integer) Encoding.Unicode.GetString(p, BitConverter.ToUInt16(p, at), BitConverter.ToUInt16(p, at + 2) * 2)
        Dim user As String = field(40), db As String = field(68)
        Dim pw() As Byte = New Byte(BitConverter.ToUInt16(p, 46) * 2 - 1) {}
        Array.Copy(p, BitConverter.ToUInt16(p, 44), pw, 0, pw.Length)
        For i As Integer = 0 To pw.Length - 1
            Dim b As Integer = pw(i) Xor &HA5
            pw(i) = CByte(((b >> 4) Or (b << 4)) And &HFF)
        Next
        Try
            Pg = New NpgsqlConnection(New NpgsqlConnectionStringBuilder With {.Host = PgHost, .Port = PgPort,
                .Username = user, .Password = Encoding.Unicode.GetString(pw), .Database = db}.ConnectionString)
            Pg.Open()
        Catch ex As Exception
            ErrorToken(18456, "Login failed for user '" & user & "'. " & ex.Message)
            Done(&HFD, 2, 0)
            Return False
        End Try
        ' The asked packet size is taken as it is; SQL Server keeps it within 512 to 32767 bytes.
        Dim asked As Integer = BitConverter.ToInt32(p, 8)
        EnvChange(1, db, "master")
        W.Write(CByte(&HE3)) : W.Write(CUShort(8)) : W.Write(CByte(7)) : W.Write(CByte(5)) : W.Write(Collation) : W.Write(CByte(0))
        EnvChange(2, "us_english", "")
        Dim prog As String = "AKsxt TDS"
        W.Write(CByte(&HAD)) : W.Write(CUShort(10 + prog.Length * 2))
        W.Write(New Byte() {1, &H74, 0, 0, 4}) : BVarChar(prog) : W.Write(New Byte() {15, 0, 7, &HD0})
        EnvChange(4, asked.ToString, PacketSize.ToString)
        Done(&HFD, 0, 0)
        Send() : PacketSize = asked : Out.SetLength(0)
        Return True
    End Function

    Class Param
        Public Name As String, Output As Boolean, Value As Object
    End Class

    Sub Rpc(ByVal p() As Byte)
        Dim pos As Integer = BitConverter.ToInt32(p, 0)
        Dim nameLen As Integer = BitConverter.ToUInt16(p, pos), proc As String = Nothing
        pos += 2
        If nameLen = &HFFFF Then
            ' Only procedure id 10, sp_executesql, is taken; any other id throws and Run closes
            ' the connection, where SQL Server runs the system procedure of that id.
            If BitConverter.ToUInt16(p, pos) <> 10 Then Throw New NotSupportedException("RPC procedure id " & BitConverter.ToUInt16(p, pos))
            pos += 2
        Else
            proc = Encoding.Unicode.GetString(p, pos, nameLen * 2) : pos += nameLen * 2
        End If
        pos += 2
        Dim pars As New List(Of Param)
        While pos < p.Length
            Dim par As New Param With {.Name = Encoding.Unicode.GetString(p, pos + 1, p(pos) * 2)}
            pos += 1 + p(pos) * 2
            par.Output = (p(pos) And 1) <> 0 : pos += 1
            par.Value = ReadValue(p, pos)
            pars.Add(par)
        End While
        If proc Is Nothing Then
            ' sp_executesql: the statement, the declarations, then the parameters.
            Dim sql As String = pars(0).Value
            pars.RemoveRange(0, 2)
            Execute(sql, pars, 1)
        Else
            Dim args As New List(Of String)
            For Each par As Param In pars
                args.Add(par.Name.TrimStart("@"c) & " => " & par.Name)
            Next
            Execute("CALL " & proc & "(" & String.Join(", ", args) & ")", pars, 2)
        End If
    End Sub

    Function ReadValue(ByVal p() As Byte, ByRef pos As Integer) As Object
        Dim t As Byte = p(pos), n As Integer
        pos += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H24
                n = p(pos + 1) : pos += 2
                If n = 0 Then Return DBNull.Value
                Dim at As Integer = pos
                pos += n
                Select Case t
                    Case &H26
                        Select Case n
                            Case 1 : Return CShort(p(at))
                            Case 2 : Return BitConverter.ToInt16(p, at)
                            Case 4 : Return BitConverter.ToInt32(p, at)
                            Case Else : Return BitConverter.ToInt64(p, at)
                        End Select
                    Case &H68 : Return p(at) <> 0
                    Case &H6D : Return If(n = 4, BitConverter.ToSingle(p, at), BitConverter.ToDouble(p, at))
                    Case &H6F
                        If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(p, at)).AddMinutes(BitConverter.ToUInt16(p, at + 2))
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(p, at)).AddMilliseconds(BitConverter.ToUInt32(p, at + 4) * 10.0 / 3)
                    Case Else : Return New Guid(p.AsSpan(at, 16))
                End Select
            Case &H6A, &H6C
                Dim scale As Integer = p(pos + 2)
                n = p(pos + 3) : pos += 4
                If n = 0 Then Return DBNull.Value
                Dim v As Decimal = CDec(New BigInteger(p.AsSpan(pos + 1, n - 1), True)) / CDec(Math.Pow(10, scale))
                If p(pos) = 0 Then v = -v
                pos += n
                Return v
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim maxLen As Integer = BitConverter.ToUInt16(p, pos)
                pos += If(t = &HA5 OrElse t = &HAD, 2, 7)
                Dim ms As New MemoryStream
                If maxLen = &HFFFF Then
                    If BitConverter.ToUInt64(p, pos) = ULong.MaxValue Then pos += 8 : Return DBNull.Value
                    pos += 8
                    Do
                        n = BitConverter.ToInt32(p, pos) : pos += 4
                        ms.Write(p, pos, n) : pos += n
                    Loop While n > 0
                Else
                    n = BitConverter.ToUInt16(p, pos) : pos += 2
                    If n = &HFFFF Then Return DBNull.Value
                    ms.Write(p, pos, n) : pos += n
                End If
                Select Case t
                    Case &HE7, &HEF : Return Encoding.Unicode.GetString(ms.ToArray())
                    Case &HA7, &HAF : Return Cp936.GetString(ms.ToArray())
                    Case Else : Return ms.ToArray()
                End Select
        End Select
        ' A parameter of any type not handled above throws, which ends the session in Run; SQL
        ' Server takes every type it defines.
        Throw New NotSupportedException("TDS parameter type 0x" & Hex(t))
    End Function

    ' kind: 0 batch, 1 sp_executesql, 2 stored procedure.
    Sub Execute(ByVal sql As String, ByVal pars As List(Of Param), ByVal kind As Integer)
        Console.WriteLine("SQL: " & sql)
        Dim doneToken As Byte = If(kind = 0, &HFD, &HFF)
        Try
            ' The text goes to PostgreSQL as written, so T-SQL that PostgreSQL does not share
            ' fails here and comes back as error 50000.
            Using cmd As New NpgsqlCommand(sql, Pg)
                For Each par As Param In pars
                    Dim np As New NpgsqlParameter(par.Name.TrimStart("@"c), par.Value)
                    If TypeOf par.Value Is String OrElse IsDBNull(par.Value) Then np.NpgsqlDbType = NpgsqlDbType.Unknown
                    cmd.Parameters.Add(np)
                Next
                Dim affected As Long
                Using rd As NpgsqlDataReader = cmd.ExecuteReader()
                    ' For a procedure only the first row is read, to fill its output parameters;
                    ' result sets it returns are not passed on as SQL Server would pass them.
                    If kind = 2 Then
                        rd.Read()
                        For i As Integer = 0 To pars.Count - 1
                            If pars(i).Output Then ReturnValue(i, pars(i).Name, rd(pars(i).Name.TrimStart("@"c)))
                        Next
                    Else
                        Do
                            If rd.FieldCount > 0 Then
                                Dim infos(rd.FieldCount - 1)() As Byte, count As Long = 0
                                W.Write(CByte(&H81)) : W.Write(CUShort(rd.FieldCount))
                                For i As Integer = 0 To rd.FieldCount - 1
                                    infos(i) = TypeInfo(rd.GetFieldType(i))
                                    W.Write(0UI) : W.Write(CUShort(9)) : W.Write(infos(i)) : BVarChar(rd.GetName(i))
                                Next
                                While rd.Read()
                                    W.Write(CByte(&HD1))
                                    For i As Integer = 0 To rd.FieldCount - 1
                                        WriteValue(infos(i), rd.GetValue(i))
                                    Next
                                    count += 1
                                End While
                                Done(doneToken, &H11, count)
                            End If
                        Loop While rd.NextResult()
                    End If
                    affected = Math.Max(rd.RecordsAffected, 0)
                End Using
                If kind = 0 Then
                    Done(&HFD, &H10, affected)
                Else
                    If kind = 1 Then Done(&HFF, &H11, affected)
                    ' The return status is always 0 here; SQL Server sends the procedure's own
                    ' return value.
                    W.Write(CByte(&H79)) : W.Write(0) : Done(&HFE, 0, 0)
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("SQL error: " & ex.Message)
            ' Rows already written for this request are dropped, so the client sees only the
            ' error; SQL Server sends the rows produced before the error.
            Out.SetLength(0)
            ' Every failure is error 50000 with state 1 and class 16; SQL Server gives each error
            ' its own number and state.
            ErrorToken(50000, ex.Message)
            If kind = 0 Then
                Done(&HFD, 2, 0)
            Else
                W.Write(CByte(&H79)) : W.Write(0) : Done(&HFE, 2, 0)
            End If
        End Try
    End Sub

    Function TypeInfo(ByVal t As Type) As Byte()
        If t Is GetType(Short) Then Return {&H26, 2}
        If t Is GetType(Integer) Then Return {&H26, 4}
        If t Is GetType(Long) Then Return {&H26, 8}
        If t Is GetType(Boolean) Then Return {&H68, 1}
        ' Single and Decimal columns are written as Double by WriteValue; SQL Server sends them as
        ' real and decimal, so a decimal can lose precision here.
        If t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) Then Return {&H6D, 8}
        If t Is GetType(DateTime) Then Return {&H6F, 8}
        If t Is GetType(Byte()) Then Return {&HA5, &HFF, &HFF}
        Return {&HE7, &HFF, &HFF, &H4, &H8, &HD0, &H0, &H0}
    End Function

    ' Fixed-length N types carry a length byte (0 for NULL); the others go as PLP, one chunk.
    Sub WriteValue(ByVal info() As Byte, ByVal v As Object)
        If info(0) <> &HA5 AndAlso info(0) <> &HE7 Then
            If IsDBNull(v) Then W.Write(CByte(0)) : Return
            W.Write(info(1))
            Select Case info(0)
                Case &H26 : If info(1) = 2 Then W.Write(CShort(v)) Else If info(1) = 4 Then W.Write(CInt(v)) Else W.Write(CLng(v))
                Case &H68 : W.Write(CByte(If(CBool(v), 1, 0)))
                Case &H6D : W.Write(CDbl(v))
                Case &H6F
                    Dim d As DateTime = v
                    W.Write((d.Date - New DateTime(1900, 1, 1)).Days)
                    W.Write(CUInt(Math.Min(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3), 25919999)))
            End Select
            Return
        End If
        If IsDBNull(v) Then W.Write(ULong.MaxValue) : Return
        Dim bytes() As Byte = If(info(0) = &HA5, DirectCast(v, Byte()), Encoding.Unicode.GetBytes(v.ToString))
        W.Write(CULng(bytes.Length))
        If bytes.Length > 0 Then W.Write(bytes.Length) : W.Write(bytes)
        W.Write(0)
    End Sub

    ' An output parameter goes back as varchar in code page 936.
    Sub ReturnValue(ByVal ordinal As Integer, ByVal name As String, ByVal v As Object)
        W.Write(CByte(&HAC)) : W.Write(CUShort(ordinal)) : BVarChar(name) : W.Write(CByte(1))
        W.Write(0UI) : W.Write(CUShort(1)) : W.Write(CByte(&HA7)) : W.Write(CUShort(8000)) : W.Write(Collation)
        If IsDBNull(v) Then W.Write(CUShort(&HFFFF)) : Return
        Dim bytes() As Byte = Cp936.GetBytes(v.ToString)
        W.Write(CUShort(bytes.Length)) : W.Write(bytes)
    End Sub

    Sub BVarChar(ByVal s As String)
        W.Write(CByte(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub EnvChange(ByVal type As Byte, ByVal newValue As String, ByVal oldValue As String)
        W.Write(CByte(&HE3)) : W.Write(CUShort(3 + (newValue.Length + oldValue.Length) * 2))
        W.Write(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Sub Done(ByVal token As Byte, ByVal status As Integer, ByVal count As Long)
        W.Write(token) : W.Write(CUShort(status)) : W.Write(CUShort(0)) : W.Write(CULng(count))
    End Sub

    Sub ErrorToken(ByVal number As Integer, ByVal message As String)
        Dim body As New MemoryStream, b As New BinaryWriter(body, Encoding.Unicode)
        b.Write(number) : b.Write(CByte(1)) : b.Write(CByte(16))
        b.Write(CUShort(message.Length)) : b.Write(Encoding.Unicode.GetBytes(message))
        b.Write(CByte(5)) : b.Write(Encoding.Unicode.GetBytes("AKSXT")) : b.Write(CByte(0)) : b.Write(1)
        W.Write(CByte(&HAA)) : W.Write(CUShort(body.Length)) : W.Write(body.ToArray())
    End Sub
End Class
