Option Strict Off
Option Explicit On
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop
Friend Class KS_Login
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts as an unbound client that Load closes and replaces with one bound to LocalPort, so
    ''' sends and receives must not happen before Load has run.
    ''' </summary>
    Dim ClientSock As UdpClient = New UdpClient
    Dim SendBytes() As Byte
    ''' <summary>
    ''' Background thread running UDPreceive. Load starts it, KSIP aborts it and FormClosed waits up
    ''' to one second for it to end.
    ''' </summary>
    Dim ListenThread As Thread
    Dim ServerPoint As IPEndPoint
    ''' <summary>
    ''' Comma-split fields of the last KSZB reply. Indexes 1 to 4 are read as server, database, user
    ''' and password.
    ''' </summary>
    Dim TS() As String
    Dim ServerPort As Integer
    Dim LocalPort As Integer
    ''' <summary>
    ''' Raw datagram text handed from the receive thread to UDPData. Invoke is synchronous, so the
    ''' UI thread reads it before the next Receive can overwrite it.
    ''' </summary>
    Dim TStr As String
    Dim SIP As String
    Dim P, i, j As Integer
    Dim Str1, Str2, JQ_Name, JQ_IP As String
    Dim jsjName, jsjIP As String
    Dim paperID As String
    Dim Exp_Pass As String
    Public Reg_Pass As String
    Dim Lcolor As Boolean
    ''' <summary>
    ''' Parameterless delegate that lets the receive thread marshal UDPData onto the form's thread
    ''' with Me.Invoke.
    ''' </summary>
    Private Delegate Sub UDPThread()
    ''' <summary>
    ''' Shared adapter, command and reader. Most methods replace KSCmd before use, and MyRd is
    ''' reused across the login steps.
    ''' </summary>
    Dim DA_KS As New SqlDataAdapter, KSCmd As New SqlCommand, MyRd As SqlDataReader

    ''' <summary>
    ''' Starts Access through COM, reads its Version string and quits it again. Returning normally
    ''' is the only way to continue. A different version, or a failure to create the COM object at
    ''' all, shows Str1 and ends the process.
    ''' </summary>
    Private Sub AEVer()
        Dim Ver As String
        Try
            Dim Ac1 As New Access.Application
            Ac1.Visible = False
            Ver = Ac1.Version
            Ac1.Quit(Access.AcQuitOption.acQuitSaveAll)
            ' Only the exact string "14.0" lets the form go on loading.
            If Ver = "14.0" Then Exit Sub
            Str1 = "本机安装的不是 Microsoft Office Access 2010 版本，不能进行考试！"
        Catch ex As Exception
            Str1 = "本机没有安装 Microsoft Office Access 2010 软件，不能进行考试！"
        End Try
        MessageBox.Show(Str1)
        Application.Exit()
        End
    End Sub

    ''' <summary>
    ''' Startup order: check Access, read Ksxt.ini, prepare the exam folder, register components,
    ''' then open the UDP link and start listening. Nothing after a failed check runs, because each
    ''' failure ends the process.
    ''' </summary>
    Private Sub KS_Login_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'AE Ver is OK?
        AEVer()
        'Show form and Refresh
        Me.Show()
        Me.Refresh()
        ' Shows the local clock for now. Server_OK later resets the local date and time from the
        ' database server.
        _SBar1_Panel3.Text = Date.Now.ToString("yyyy-MM-dd HH:mm")
        Lb_info.Text = "正在连接考试服务器......"
        Lb_info.Refresh()
        Dim Ini_File As String, ipp As IPAddress
        Dim myReader As Microsoft.VisualBasic.FileIO.TextFieldParser
        'Read setting
        Ini_File = Application.StartupPath & "\Ksxt.ini"
        If File.Exists(Ini_File) Then
            myReader = New Microsoft.VisualBasic.FileIO.TextFieldParser(Ini_File)
            Try
                ServerIP = myReader.ReadLine
                ServerPort = myReader.ReadLine
                LocalPort = myReader.ReadLine
                KS_D = myReader.ReadLine
                myReader.Close()
                'IPAddress is OK?
                If Not IPAddress.TryParse(ServerIP, ipp) Then
                    MessageBox.Show("设置的服务器IP：" & ServerIP & " 不合法，请重新设置！", "服务器IP错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    System.Diagnostics.Process.Start(Application.StartupPath & "\cliset.exe")
                    Application.Exit()
                    End
                End If
            Finally
                If Not myReader Is Nothing Then myReader.Dispose()
            End Try

            SBar1.Refresh()
        Else
            MessageBox.Show("没有设置服务器，请设置服务器参数！", "不能联接服务器", MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Diagnostics.Process.Start(Application.StartupPath & "\cliset.exe")
            Application.Exit()
            End
        End If

        ' Grants Everyone full control with InheritOnly and container plus object inheritance. The
        ' rule applies to files and folders created under AKCKS, not to AKCKS itself.
        Dim aclDir As New System.Security.AccessControl.DirectorySecurity

        aclDir.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule( _
                             "Everyone", _
                             System.Security.AccessControl.FileSystemRights.FullControl, _
                             System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, _
                             System.Security.AccessControl.PropagationFlags.InheritOnly, _
                             System.Security.AccessControl.AccessControlType.Allow))


        'Register DLL
        Str1 = KS_D & "\AKCKS"
        Directory.CreateDirectory(Str1)
        ' On platforms without ACL support the exception is swallowed and the folder keeps its
        ' inherited permissions.
        Try : Directory.SetAccessControl(Str1, aclDir) : Catch ex As PlatformNotSupportedException : End Try
        File.SetAttributes(Str1, FileAttributes.Normal)
        ' Each Regsvr32 call runs silently (/s) and is started without waiting. Registration
        ' therefore runs alongside the rest of Load.
        System.Diagnostics.Process.Start("Regsvr32.exe", "/s C:\Progra~1\Common~1\Micros~1\DAO\dao360.dll")
        System.Diagnostics.Process.Start("Regsvr32.exe", "/s C:\Progra~1\Common~1\System\ado\Msado15.dll")
        JQ_Name = Dns.GetHostName()


        ' Only the first IPv4 address of the host is used. JQ_IP then feeds the room range check
        ' and the jsjname/IP columns written to examHisM.
        Dim myipadd() As IPAddress = Dns.GetHostAddresses(JQ_Name)
        Dim tempIPAdd As IPAddress

        For Each tempIPAdd In myipadd
            If tempIPAdd.AddressFamily.ToString() = "InterNetwork" Then
                JQ_IP = tempIPAdd.ToString
                Dim LocalPoint As New IPEndPoint(IPAddress.Parse(JQ_IP), LocalPort)
                ServerPoint = New IPEndPoint(IPAddress.Parse(ServerIP), ServerPort)
                ' Discards the unbound initial client before rebinding. Binding to LocalPort fails
                ' if another process already holds that port.
                ClientSock.Close()
                ClientSock = New UdpClient(LocalPort, System.Net.Sockets.AddressFamily.InterNetwork)
                ' Connect fixes the default remote endpoint, so UDPSend can call Send without an
                ' address and Receive only accepts datagrams from that endpoint.
                ClientSock.Connect(ServerIP, ServerPort)
                ' CONA opens the handshake. The server's KSZB reply drives UDPData, which connects
                ' to the database and runs Server_OK.
                UDPSend("CONA")
                ListenThread = New Thread(New ThreadStart(AddressOf UDPreceive))
                ListenThread.IsBackground = True
                ListenThread.Start()
                Exit Sub
            End If
        Next
        ' Reached only when no IPv4 address exists. The form stays open without a socket or a
        ' listener.
        MessageBox.Show("不能获取本机IPv4地址，请检查网卡设置！", "不能获取IP地址", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub
    ''' <summary>
    ''' Sends ASCII only; characters outside ASCII would go out as '?'. The short command codes used
    ''' here are all ASCII.
    ''' </summary>
    Private Sub UDPSend(ByVal SendStr As String)
        SendBytes = Encoding.ASCII.GetBytes(SendStr)
        ClientSock.Send(SendBytes, SendBytes.Length)
    End Sub

    ''' <summary>
    ''' Blocks on Receive in a loop. Errors, including the one raised when FormClosed closes the
    ''' socket, are skipped by On Error Resume Next. Datagrams of one byte or less are ignored.
    ''' </summary>
    Private Sub UDPreceive()
        On Error Resume Next
        Dim ReceiveBytes() As Byte
        Do
            ReceiveBytes = ClientSock.Receive(ServerPoint)
            If Not ReceiveBytes Is Nothing AndAlso ReceiveBytes.Length > 1 Then
                TStr = Encoding.ASCII.GetString(ReceiveBytes)
                ' Runs UDPData on the UI thread and waits for it to finish, so all label, message
                ' box and database work happens on the form's thread.
                Me.Invoke(New UDPThread(AddressOf UDPData))
                ReceiveBytes = Nothing
            End If
        Loop Until ClientSock.Client Is Nothing
    End Sub

    Private Sub KS_Login_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' Closing the socket first makes the blocked Receive fail, which lets the listener loop
        ' reach its exit test before Join's one-second wait runs out.
        ClientSock.Close()
        ListenThread.Join(1000)
        DA_KS.Dispose()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Decodes TStr with SubDecipher and dispatches on the first four characters. KSZB sets up the
    ''' database, KSDD reports not started, KSKS runs the student lookup, KSNO and KSIP end the
    ''' client.
    ''' </summary>
    Private Sub UDPData()

        Dim DecStr As String = ""
        SubDecipher("YOUR_KEY", TStr, DecStr)
        Select Case DecStr.Substring(0, 4)
            Case "KSZB"
                TS = DecStr.Split(",")
                ' The database settings come from the server reply, not from the ini file. Field 0
                ' is the command code.
                SIP = TS(1) : PDB = TS(2) : PSA = TS(3) : PWD = TS(4)
                Lb_info.Text = "连接管理服务器成功！正在连接数据库...."
                Lb_info.Refresh()
                Try
                    ' The connection string is assembled from the reply. Every later step reuses
                    ' KSDLConn and opens and closes it around each use.
                    KSDLConn.ConnectionString = "Data Source=" & SIP & ";Initial Catalog=" & PDB & ";Persist Security Info=True;User ID=" & PSA & ";Password=" & PWD
                    KSDLConn.Open()
                Catch ex As Exception
                    MessageBox.Show("连接数据库失败，请管理员检查服务器设置！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    End
                End Try
                ' Runs only after the connection opened; a failure above has already ended the
                ' process.
                Server_OK()

            Case "KSDD"
                Str1 = "连接数据服务器成功，考试尚未开始！  " : Lb_info.Text = Str1 : MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case "KSKS"
                ' KSKS is the server's reply to SQKA sent by CmdOK. The student-number lookup
                ' therefore runs only once the server says the exam is open.
                Lb_info.Text = "考试开始！请点击【登录】按钮！  " : Cmd_OK()
            Case "KSNO"
                Str1 = "客户端连接数超过授权！  " : Lb_info.Text = Str1 : MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error) : Application.Exit()
            Case "KSIP"
                ' Stops the listener before reporting that this machine is refused and exiting.
                ListenThread.Abort()
                Str1 = "本机不允许参加考试！  " : Lb_info.Text = Str1 : MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error) : Application.Exit()
        End Select

    End Sub
    'Resert Form
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        ' Returns the form to the number-entry state: OK and Quit visible, Login hidden, number
        ' box editable and the password frame hidden.
        CmdCancel.Visible = False : CmdQuit.Visible = True : CmdOK.Visible = True : CmdLogin.Visible = False
        Btn_StuEditP.Visible = False
        Text_XH.ReadOnly = False
        Lb_xm.Text = "" : Lb_depart.Text = "" : Lb_class.Text = ""
        Lb_info.Text = "请输入学号点击【确定】按钮！  "
        Frame1.Visible = False
    End Sub
    ''' <summary>
    ''' Returns True when this machine's IPv4 address falls inside any IPS–IPE range listed for the
    ''' exam in V_examroom.
    ''' </summary>
    Public Function roomIP(ByVal RpcID As String) As Boolean
        On Error Resume Next
        Dim IPBegin, IPEnd, UserIP As String
        Dim TempIP() As String
        '建立数据联接
        Dim DL_Connection As New SqlConnection
        ' Uses its own connection with the same string, because Server_OK calls this while its
        ' reader is still open on KSDLConn.
        DL_Connection.ConnectionString = KSDLConn.ConnectionString
        KSCmd = New SqlCommand("select * from V_examroom Where pcID=@pcID", DL_Connection)
        KSCmd.Parameters.AddWithValue("@pcID", pcID)
        DL_Connection.Open()
        Dim myReader As SqlDataReader = KSCmd.ExecuteReader

        TempIP = Split(JQ_IP, ".")
        UserIP = TempIP(0) & TempIP(1).PadLeft(3, "0") & TempIP(2).PadLeft(3, "0") & TempIP(3).PadLeft(3, "0")
        Do While myReader.Read
            TempIP = Split(myReader("IPS"), ".")
            IPBegin = TempIP(0) & TempIP(1).PadLeft(3, "0") & TempIP(2).PadLeft(3, "0") & TempIP(3).PadLeft(3, "0")
            TempIP = Split(myReader("IPE"), ".")
            IPEnd = TempIP(0) & TempIP(1).PadLeft(3, "0") & TempIP(2).PadLeft(3, "0") & TempIP(3).PadLeft(3, "0")
            If UserIP >= IPBegin And UserIP <= IPEnd Then
                roomIP = True : GoTo CloseDB
            End If
        Loop
        ' No range matched, or the reader returned no rows.
        roomIP = False
CloseDB:
        myReader.Close()
        DL_Connection.Close()

    End Function

    ''' <summary>
    ''' Syncs the clock and checks the first allowed exam plan (couid 2, Allow 1): room, time window
    ''' and login flag. It then loads the plan's settings and confirms its paper exists. Any failure
    ''' jumps to BadLogin, which reports and ends the process.
    ''' </summary>
    Private Sub Server_OK()
        On Error Resume Next
        ' Default question counts. MakeTDS replaces them with the row counts of the loaded
        ' question tables.
        chk_ZN = 35 : Fill_ZN = 5 : Jud_ZN = 5
        Dim ServerTime, ExamStart_Time, ExamFinish_Time As DateTime
        'Adjust time for client
        KSCmd = New SqlCommand("Select GetDate() AS SDateTime", KSDLConn)
        ServerTime = KSCmd.ExecuteScalar
        ' Assigning Today and TimeOfDay sets the local system date and time to the database
        ' server's clock, so later time checks and timers follow the server.
        Today = ServerTime
        TimeOfDay = ServerTime
        KSCmd = New SqlCommand("Select * from exampc where couid='2' AND Allow='1'", KSDLConn)

        myRd = KSCmd.ExecuteReader
        ' Only the first matching plan row is used. With no row the else branch sets the "no exam
        ' plan" message.
        If myRd.Read Then
            pcID = myRd("pcID")
            ' Uses pcID just read from the plan row.
            If roomIP(pcID) = False Then Str1 = "本考试机不能参加考试，请到指定机房参加考试！" : GoTo BadLogin
            pcName = myRd("pcName").ToString
            ExamStart_Time = myRd("SDate") : ExamFinish_Time = myRd("EDate") : KS_CS = myRd("CS")
            ' The window check compares server time, not the local clock. A time before SDate or
            ' after EDate is refused with that boundary in the message.
            If ServerTime < ExamStart_Time Then Str1 = pcName & " 未到考试时间！考试将在 " & CStr(ExamStart_Time) & " 开始！  " : GoTo BadLogin
            If ServerTime > ExamFinish_Time Then Str1 = pcName & " 已过考试时间！考试已在 " & CStr(ExamFinish_Time) & " 结束！  " : GoTo BadLogin
            If Not myRd("login") Then Str1 = pcName & "  服务端尚未允许考试机登录，请等待！ " : GoTo BadLogin
            ' OTime is multiplied by 60. A value of 5 gives 300.
            KS_OTime = myRd("OTime") * 60
            ' Stored for use by other forms: Register goes to Reg_Pass, express to Exp_Pass
            ' (checked in CmdLogin for students not on the list), and mf and KSTime are set as
            ' well.
            Reg_Pass = myRd("Register")
            Exp_Pass = myRd("express")
            paperID = myRd("paperID")
            mf = myRd("mf")
            KSTime = myRd("KSTime")
            ' The reader is closed before the next command, because KSDLConn cannot run a second
            ' command while a reader is open.
            myRd.Close()
            If paperID.Length = 0 Then Str1 = "没有试卷类型！请管理设置本次考试计划的试卷类型！" : GoTo BadLogin
            KSCmd = New SqlCommand("Select Count(paperID) from exampaper where paperID=@paperID", KSDLConn)
            KSCmd.Parameters.AddWithValue("@paperID", paperID)
            ' Str1 is set to "0" first, so if ExecuteScalar fails under Resume Next the value
            ' still counts as "no paper".
            Str1 = "0" : Str1 = KSCmd.ExecuteScalar.ToString
            If Str1 = "0" Then Str1 = "试卷类型设置错误！请管理重新设置本次考试计划的试卷类型！" : GoTo BadLogin
            KSDLConn.Close()
            ' CS "1" labels practice mode. Any other value labels formal exam mode.
            Lb_mode.Text = IIf(KS_CS = "1", "自由练习模式", "正式考试模式")
            ' Unlocks number entry. CmdOK only sends SQKA; the real lookup waits for the server's
            ' KSKS reply.
            CmdOK.Enabled = True : Panel2.Enabled = True
            Text_XH.Focus()
            Lb_info.Text = "请输入学号点击【确定】按钮！  "
            Exit Sub
        Else
            Str1 = "当前没有考试计划，不能进行考试！  "
        End If
BadLogin:
        myRd.Close()
        KSDLConn.Close()
        Lb_info.Text = Str1
        MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Application.Exit()
        End

    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        ' Asks the server for permission. Cmd_OK runs only when the server answers KSKS.
        UDPSend("SQKA")
    End Sub

    ''' <summary>
    ''' Looks up the entered student number in three tiers and sets KS_STATE: an existing history
    ''' record for this exam keeps its STATE, a listed student gives -1, a known student not on the
    ''' list gives -2. An unknown number offers registration.
    ''' </summary>
    Private Sub Cmd_OK()
        On Error Resume Next
        'Chk input number
        ZKZH = Text_XH.Text.Trim
        ' An empty number does nothing and leaves the form unchanged.
        If ZKZH.Length = 0 Then Exit Sub
        ' Each student's files live in a folder named after the student number under KS_D\AKCKS.
        ' HisID "0" means no history record yet.
        KS_Path = KS_D & "\AKCKS\" & ZKZH : HisID = "0"

        'Chk KS file
        '!!!搜索方法：搜索所有学号和考试机ID相同的考试记录！如果有大于1个记录则报错！学号在系统中是唯一的！
        KSCmd = New SqlCommand("Select HisID,STATE,jsjname,IP,xm,departName,className,CS,couflg from V_examHisM Where xh = @xh AND pcID=@pcID", KSDLConn)
        KSCmd.Parameters.AddWithValue("@xh", ZKZH) : KSCmd.Parameters.AddWithValue("@pcID", pcID)
        KSDLConn.Open()

        myRd = KSCmd.ExecuteReader
        ' The history view also returns xm, departName and className, so the shared Goonks code
        ' can read them from whichever reader is open.
        If myRd.Read Then '1、如果找到这个学号的考试记录
            HisID = myRd("HisID")

            ' A record drawn for a course other than AKS is either deleted and redrawn (Yes jumps
            ' into DelKSF) or the client exits.
            If myRd("couflg") <> "AKS" Then
                If MessageBox.Show("考试记录抽取的不是《Access数据库应用》试卷，是否重新抽取？", "试卷错误", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then GoTo DelKSF
                myRd.Close() : KSDLConn.Close() : Application.Exit() : End
            End If

            ' A practice-mode record (CS 1) found while the plan is formal (KS_CS 0) is deleted,
            ' so the student draws a fresh formal paper.
            If KS_CS = "0" AndAlso myRd("CS") = "1" Then     '!!! 模式变更后，取消存在考试记录，重新抽取考题。 
DelKSF:
                myRd.Close()
                ' Removes the child question rows before the master row, then resets HisID to "0".
                ' Control then falls through to the tier-2 lookup as if no record existed.
                KSCmd = New SqlCommand("DELETE From examHisC WHERE HisID=@HisID;DELETE From examHisF WHERE HisID=@HisID;DELETE From examHisJ WHERE HisID=@HisID;DELETE From examHisP WHERE HisID=@HisID;DELETE From examHisM Where HisID=@HisID", KSDLConn)
                KSCmd.Parameters.AddWithValue("@HisID", HisID)
                KSCmd.ExecuteNonQuery() : HisID = "0"
            Else
                ' Appending "" turns a DBNull column into an empty string instead of raising an
                ' error.
                KS_STATE = myRd("STATE") & ""
                jsjName = myRd("jsjname") & ""
                jsjIP = myRd("IP") & ""
                'Login Exam
                Lb_info.Text = IIf(KS_STATE > 0 And KS_STATE < 8, "确认考生信息后，请点击【登录】按钮(续考)！  ", "确认考生信息后，请点击【登录】按钮(重考)！")
                GoTo Goonks
            End If
        Else
            ' No history record: close this reader before reusing KSCmd on the same connection.
            myRd.Close()
        End If

        '2、如果没有找到这个学号的考试记录，先查找学号存在。
        KSCmd = New SqlCommand("Select xm,departName,className from V_examstu Where xh = @xh AND pcID=@pcID", KSDLConn)
        KSCmd.Parameters.AddWithValue("@xh", ZKZH) : KSCmd.Parameters.AddWithValue("@pcID", pcID)
        myRd = KSCmd.ExecuteReader
        If myRd.Read Then
            ' -1 means listed but never started, so CmdLogin needs no password.
            KS_STATE = "-1"
            'Login Exam
            Lb_info.Text = "确认考生信息正确后，请点击【登录】按钮！  "
        Else
            '3、如果没有找到这个学号需要在学生表中查找是否存在这个学号。
            myRd.Close()
            KSCmd = New SqlCommand("Select xm,departName,className from V_student Where xh = @xh", KSDLConn)
            KSCmd.Parameters.AddWithValue("@xh", ZKZH)
            myRd = KSCmd.ExecuteReader
            If myRd.Read Then
                ' -2 means a known student who is not on this exam's list. Goonks shows Frame1,
                ' and CmdLogin then requires the exam password.
                KS_STATE = "-2"
                Lb_info.Text = "你的学号不在考试名单中！请询问监考教师。  "
            Else       '4、学号在学生表中不存在！ 
                Str1 = "学号不存在！请重新输入，或点击【注册】按钮，注册考生信息！  "
                Lb_info.Text = "学号不存在！请重新输入，或点击【注册】按钮！  "
                MessageBox.Show(Str1, "输入错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Resets the form, then shows only the register and cancel buttons with the number
                ' locked, and skips straight to NoDB.
                CmdCancel_Click(CmdCancel, New System.EventArgs())
                Btn_StuEditP.Visible = True : CmdCancel.Visible = True : CmdQuit.Visible = False
                Text_XH.ReadOnly = True : GoTo NoDB
            End If
        End If
Goonks:
        CmdLogin.Visible = True : CmdLogin.Focus()
        ' Reads the name fields from the reader left open by whichever tier matched.
        XM = myRd("XM")
        Lb_depart.Text = myRd("departName") : Lb_class.Text = myRd("ClassName") : Lb_xm.Text = XM
        Text_XH.ReadOnly = True : CmdCancel.Visible = True : CmdQuit.Visible = False : Btn_StuEditP.Visible = False : CmdOK.Visible = False
        If KS_STATE = "-2" Then Frame1.Visible = True
' Reached by every path, so the reader and KSDLConn are always closed when this method ends.
NoDB:
        myRd.Close() : KSDLConn.Close()

    End Sub

    ''' <summary>
    ''' Acts on KS_STATE from Cmd_OK. States -2 (after the password) and -1 fall through to create a
    ''' new history record. States 0 and 1/6/7 reuse the existing record, state 8 is refused, and
    ''' any other state does nothing.
    ''' </summary>
    Private Sub CmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLogin.Click
        On Error Resume Next
        ' In practice mode a submitted exam (8) becomes 0, so the student gets a fresh paper
        ' instead of a refusal.
        If KS_CS = "1" And KS_STATE = "8" Then KS_STATE = "0" '如果是练习模式,并且已经交卷！设置考试开始状态【0】。
        Select Case KS_STATE
            Case "-2" '如果学生不在考试名单中！需要验证考试密码
                Str1 = Text_MM.Text.Trim
                ' Compared with the express value loaded in Server_OK. On a match the code falls
                ' out of the Select to the insert below.
                If Str1 = Exp_Pass Then
                    Lb_info.Text = "考试密码验证通过！  "  '如果验证通过，继续登录到考试系统
                Else
                    Str1 = "考试密码错误！请重新输入！  " : Lb_info.Text = Str1
                    MessageBox.Show(Str1, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Text_MM.Text = "" : Text_MM.Focus() : Exit Sub
                End If
            Case "-1" '如果没有任何考试记录！就不需要密码，可以直接登录。 
            ' An existing record with an unfinished draw: clear its question rows, reset its
            ' scores and answers, and draw again without inserting a new row.
            Case "0" '如果上次抽取试卷没有完成！需要重新抽取试卷！模式是错误的，练习模式不做新抽取的考试。
                Lb_info.Text = "正在重新抽取考试试卷，请稍候...  "
                KSDLConn.Open()
                ' Runs only when a record exists; HisID "0" has no rows to delete.
                If HisID <> "0" Then KSCmd = New SqlCommand("DELETE FROM examHisC WHERE HisID=@HisID;DELETE FROM examHisF WHERE HisID=@HisID;DELETE FROM examHisJ WHERE HisID=@HisID;DELETE From examHisP WHERE HisID=@HisID", KSDLConn) : KSCmd.Parameters.AddWithValue("@HisID", HisID) : KSCmd.ExecuteNonQuery()
                ' Records this machine as the current one and adds 1 to CTCS. It also sets the
                ' current mode and clears scores, answers, PFTime and DeTime.
                KSCmd = New SqlCommand("Update examHisM set jsjname=@jsjname,IP=@IP,CTCS=CTCS+1,CS=@CS,PFTime=null,DeTime=0,CJ1=0,CJ2=0,CJ3=0,CJ4=0,CJ5=0,CJ6=0,ZCJ=0,ZZCJ=0,ANS1='',ANS2='',ANS3='',ANS4='',ANS5='',ANS6='' Where HisID=@HisID", KSDLConn)
                KSCmd.Parameters.AddWithValue("@jsjname", JQ_Name) : KSCmd.Parameters.AddWithValue("@IP", JQ_IP)
                KSCmd.Parameters.AddWithValue("@CS", KS_CS) : KSCmd.Parameters.AddWithValue("@HisID", HisID)
                KSCmd.ExecuteNonQuery() : KSDLConn.Close()
                '删除上次生成的文件
                DelAFile(Me.Handle.ToInt32, KS_Path)
                ' Order matters. MakeSJH draws the questions that MakeTDS reads, TakeFile needs
                ' the "op" table MakeTDS builds, and DS_Clear drops data TakeFile still uses.
                MakeSJH() : MakeTDS() : TakeFile() : DS_Clear()
                KS_HLP1.Show() : Me.Close() : Exit Sub
            Case "1", "6", "7" '1=没有到开考时间，可以登陆；6=暂停考试，可以登陆；7=禁止考试，也可以登录考试。
                Btn_StuEditP.Visible = False
                '检查本次参加考试的“机器名”和“IP”和上次考试的是否相同，否则不能考试。在练习模式下不检查
                If jsjName = JQ_Name OrElse KS_CS = "1" OrElse jsjName = "**********" Then
                    ' DLCS counts logins. The machine name is also refreshed to this computer.
                    KSCmd = New SqlCommand("Update examHisM set DLCS=DLCS+1,jsjname=@jsjname Where HisID=@HisID", KSDLConn)
                    KSCmd.Parameters.AddWithValue("@jsjname", JQ_Name) : KSCmd.Parameters.AddWithValue("@HisID", HisID)
                    KSDLConn.Open() : KSCmd.ExecuteNonQuery() : KSDLConn.Close()
                    MakeTDS()
                    ' The student folder is rebuilt when the machine changed or the folder is
                    ' missing, so files already on this machine are kept.
                    If jsjName <> JQ_Name OrElse Not Directory.Exists(KS_Path) Then
                        DelAFile(Me.Handle.ToInt32, KS_Path)
                        Lb_info.Text = "重新生成考生文件夹 " & KS_Path & "！  " : Lb_info.Refresh()
                        TakeFile()
                    End If
                    DS_Clear()
                    Me.Hide()
                    ' State 1 opens KS_HLP1. States 6 and 7 open KS_Over.
                    If KS_STATE = "1" Then KS_HLP1.Show() Else KS_Over.Show()
                    Me.Close()
                Else
                    ' Names the recorded machine and IP so the student knows where to go.
                    Str1 = "你必须在 " & jsjName & "(" & jsjIP & ") 计算机上续考！" : Lb_info.Text = Str1
                    MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Exit Sub
            Case "8" '考试结束不允许登录，再次登录时提示。
                ' A submitted exam cannot be retaken in formal mode. The form is then reset for
                ' another number.
                Str1 = "考生：" & XM & " 学号：" & ZKZH & " 已经交卷！不能再次考试！  "
                Lb_info.Text = Str1
                MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                CmdCancel_Click(CmdCancel, New System.EventArgs())
                Exit Sub
            Case Else
                Exit Sub
        End Select

        'send data to for exam.
        Lb_info.Text = "正在登录系统..."
        '插入M表
        KSDLConn.Open()
        ' Creates the history master row for this student and exam with the current machine, IP
        ' and mode.
        KSCmd = New SqlCommand("INSERT INTO examHisM (xh,pcID,jsjname,IP,CS) VALUES (@xh,@pcID,@jsjname,@IP,@CS)", KSDLConn)
        KSCmd.Parameters.AddWithValue("@xh", ZKZH) : KSCmd.Parameters.AddWithValue("@pcID", pcID)
        KSCmd.Parameters.AddWithValue("@jsjname", JQ_Name) : KSCmd.Parameters.AddWithValue("@IP", JQ_IP)
        KSCmd.Parameters.AddWithValue("@CS", KS_CS)
        KSCmd.ExecuteNonQuery()
        '检索考试状态标识符
        KSCmd = New SqlCommand("Select HisID,jsjname,IP from examHisM Where xh = @xh AND pcID=@pcID", KSDLConn)
        ' Reads the new HisID back by student number and pcID. The rest of the flow depends on
        ' this pair matching exactly one row.
        KSCmd.Parameters.AddWithValue("@xh", ZKZH) : KSCmd.Parameters.AddWithValue("@pcID", pcID)
        myRd = KSCmd.ExecuteReader : myRd.Read()
        ' A newly created record starts in state 0.
        KS_STATE = "0" : HisID = myRd("HisID") : jsjName = myRd("jsjname") & "" : jsjIP = myRd("IP") & ""
        myRd.Close() : KSDLConn.Close()
        'Make Question List
        Lb_info.Text = "正在抽取考试试卷，请稍候...  "

        ' Deletes any earlier files in the student folder before the new files are written.
        DelAFile(Me.Handle.ToInt32, KS_Path)
        MakeSJH() : MakeTDS() : TakeFile() : DS_Clear()
        KS_HLP1.Show() : Me.Close()

    End Sub

    Private Sub MakeSJH()
        On Error Resume Next
        ' Str1 starts as the failure text, so an error skipped by Resume Next still leads to the
        ' failure branch.
        KSCmd = New SqlCommand("sp_takepaper_ae", KSDLConn) : Str1 = "抽取试卷失败！"
        With KSCmd : .CommandType = CommandType.StoredProcedure : .Parameters.Add("@HisID", SqlDbType.Int) : .Parameters.Add("@paperID", SqlDbType.VarChar, 10)
            .Parameters("@HisID").Value = HisID : .Parameters("@paperID").Value = paperID
            .Parameters.Add("@pmsg", SqlDbType.VarChar, 60) : .Parameters("@pmsg").Direction = ParameterDirection.Output
            KSDLConn.Open() : .ExecuteNonQuery() : Str1 = KSCmd.Parameters("@pmsg").Value.ToString
            KSDLConn.Close() : End With
        If Str1 <> "YES" Then MessageBox.Show(Str1, "抽取试卷失败", MessageBoxButtons.OK, MessageBoxIcon.Error) : Application.Exit() : End
    End Sub

    ''' <summary>
    ''' Loads the record's timing and topic flags, then fills DS_TK with the chk, fill, jud and op
    ''' tables. It sets per-topic scores and the question counts. It also builds the op-table
    ''' entries and the file paths that TakeFile and the exam forms use.
    ''' </summary>
    Private Sub MakeTDS()
        KSDLConn.Open()
        'Regain Datatable Of every Topic Type    
        KSCmd = New SqlCommand("Select RSJ,DeTime,ZSCORE,TOPIC_M,TOPIC_NO1,TOPIC_NO2,TOPIC_NO3,TOPIC_NO4,TOPIC_NO5,TOPIC_NO6 from examHisM Where HisID=@HisID", KSDLConn)
        KSCmd.Parameters.AddWithValue("@HisID", HisID)
        myRd = KSCmd.ExecuteReader : myRd.Read()
        ' Prefixing "0" turns an empty or null column into "0". KS_Time is then (KSTime + DeTime)
        ' × 60 − RSJ; for example, with KSTime 90, DeTime 10 and RSJ 300 it gives 5700.
        KS_YTime = "0" & myRd("RSJ") : KS_DeTime = "0" & myRd("DeTime") : KS_Time = (KSTime + KS_DeTime) * 60 - KS_YTime
        Dim TOPIC_M As String = myRd("TOPIC_M").ToString
        ZSCORE = "0" & myRd("ZSCORE")
        For i = 1 To 6
            ' TOPIC_M is a six-character flag string, one character per topic. For "110111",
            ' topics 1, 2, 4, 5 and 6 are on and topic 3 is off.
            If TOPIC_M.Substring(i - 1, 1) = "1" Then
                KS_TM(i) = True : KS_TNO(i) = myRd("TOPIC_NO" & i).ToString
            Else
                KS_TM(i) = False : KS_TNO(i) = ""
            End If
        Next
        'Read the Form data
        myRd.Close() : KSDLConn.Close()
        If KS_TM(1) Then
            Dim DT_for01 As DataTable
            Try
                DA_KS.SelectCommand = New SqlCommand("Select *,'' AS PF from examHisC where HisID=@HisID", KSDLConn)
                DA_KS.SelectCommand.Parameters.AddWithValue("@HisID", HisID)
                ' Fill appends into DS_TK's "chk" table. PF is an extra empty column added by the
                ' query.
                DA_KS.Fill(DS_TK, "chk") : DT_for01 = DS_TK.Tables("chk")
                DT_for01.PrimaryKey = New DataColumn() {DT_for01.Columns("ID")}
                ' The topic score is the sum of chk_fen, and chk_ZN becomes the actual row count.
                KS_SCORE(1) = DT_for01.Compute("SUM(chk_fen)", "") : chk_ZN = DT_for01.Rows.Count
                ' Setting the local variable to Nothing only drops the reference; the table and
                ' its rand-sorted default view stay in DS_TK.
                DT_for01.DefaultView.Sort = "rand ASC" : DT_for01 = Nothing
            Catch ex As Exception
                Str1 = "读取选择试题目错误，不能继续考试，管理员进行状态复位重考！" : GoTo CDE
            End Try
        End If
        If KS_TM(2) Then
            Dim DT_for02 As DataTable
            Try
                DA_KS.SelectCommand = New SqlCommand("Select *,'' AS PF from examHisF where HisID=@HisID", KSDLConn)
                DA_KS.SelectCommand.Parameters.AddWithValue("@HisID", HisID)
                DA_KS.Fill(DS_TK, "fill") : DT_for02 = DS_TK.Tables("fill")
                DT_for02.PrimaryKey = New DataColumn() {DT_for02.Columns("ID")}
                KS_SCORE(2) = DT_for02.Compute("SUM(fill_fen)", "") : Fill_ZN = DT_for02.Rows.Count
                DT_for02.DefaultView.Sort = "rand ASC" : DT_for02 = Nothing
            Catch ex As Exception
                Str1 = "读取填空试题目错误，不能继续考试，管理员进行状态复位重考！" : GoTo CDE
            End Try
        End If
        If KS_TM(3) Then
            Dim DT_for03 As DataTable
            Try
                DA_KS.SelectCommand = New SqlCommand("Select *,'' AS PF from examHisJ where HisID=@HisID", KSDLConn)
                DA_KS.SelectCommand.Parameters.AddWithValue("@HisID", HisID)
                DA_KS.Fill(DS_TK, "jud") : DT_for03 = DS_TK.Tables("jud")
                DT_for03.PrimaryKey = New DataColumn() {DT_for03.Columns("ID")}
                KS_SCORE(3) = DT_for03.Compute("SUM(jud_fen)", "") : Jud_ZN = DT_for03.Rows.Count
                DT_for03.DefaultView.Sort = "rand ASC" : DT_for03 = Nothing
            Catch ex As Exception
                Str1 = "读取判断试题目错误，不能继续考试，管理员进行状态复位重考！" : GoTo CDE
            End Try
        End If

        Dim DT_for00 As DataTable, DR_for00 As DataRow
        Try
            DA_KS.SelectCommand = New SqlCommand("Select '' AS NO,'' AS tm,* from examHisP Where HisID=@HisID", KSDLConn)
            DA_KS.SelectCommand.Parameters.AddWithValue("@HisID", HisID)
            DA_KS.Fill(DS_TK, "op") : DT_for00 = DS_TK.Tables("op")
        Catch ex As Exception
            Str1 = "读取操作试题目错误，不能继续考试，管理员进行状态复位重考！"
            GoTo CDE
        End Try
        ' op_NO is the key. Topics 4 to 6 are found by it below, and topics 1 to 3 get placeholder
        ' rows keyed by their own question number.
        DT_for00.PrimaryKey = New DataColumn() {DT_for00.Columns("op_NO")}
        ' Adds a row for each enabled objective topic (1 to 3) that holds only its sequence number
        ' and an instruction text.
        If KS_TM(1) = True Then
            DR_for00 = DT_for00.NewRow()
            DR_for00("op_NO") = KS_TNO(1) : DR_for00("NO") = 1 : DR_for00("tm") = "    请从【答题】菜单上选择【选择题】命令，启动选择题答题界面，按照题目内容进行答题。"
            DT_for00.Rows.Add(DR_for00)
        End If
        If KS_TM(2) = True Then
            DR_for00 = DT_for00.NewRow()
            DR_for00("op_NO") = KS_TNO(2) : DR_for00("NO") = 2 : DR_for00("tm") = "    请从【答题】菜单上选择【填空题】命令，启动填空题答题界面，按照题目内容进行答题。"
            DT_for00.Rows.Add(DR_for00)
        End If
        If KS_TM(3) = True Then
            DR_for00 = DT_for00.NewRow()
            DR_for00("op_NO") = KS_TNO(3) : DR_for00("NO") = 3 : DR_for00("tm") = "    请从【答题】菜单上选择【判断题】命令，启动判断题答题界面，按照题目内容进行答题。"
            DT_for00.Rows.Add(DR_for00)
        End If
        For i = 4 To 6
            If KS_TM(i) Then
                ' Finds the operation question drawn for topic i. KS_opID and KS_opFN are indexed
                ' i − 4, so topics 4 to 6 map to slots 0 to 2.
                DR_for00 = DT_for00.Rows.Find(KS_TNO(i))
                DR_for00("NO") = i : KS_SCORE(i) = 0 & DR_for00("op_fen")
                KS_opID(i - 4) = DR_for00("ID") : KS_opFN(i - 4) = KS_Path & "\" & DR_for00("op_fname")
            Else
                ' Disabled operation topics get a zero score and empty ID and path.
                KS_SCORE(i) = 0 : KS_opID(i - 4) = "" : KS_opFN(i - 4) = ""
            End If
        Next
        ' The op view is ordered by NO, which runs 1 to 6 across placeholder and real rows.
        DT_for00.DefaultView.Sort = "NO ASC" : DT_for00 = Nothing
        Exit Sub
' A failed table load shows the topic-specific message in Str1 and ends the process.
CDE:
        MessageBox.Show(Str1, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Application.Exit()
        End
    End Sub

    ''' <summary>
    ''' Creates the student folder and its BAK subfolder. For each enabled operation topic it
    ''' decompresses op_ofile into BAK and op_ufile into the student folder, both under op_fname.
    ''' </summary>
    Private Sub TakeFile()
        'Make question from the Database
        Directory.CreateDirectory(KS_Path)
        ' CreateDirectory also creates KS_Path itself, and does nothing when the folders already
        ' exist.
        Directory.CreateDirectory(KS_Path & "\BAK")

        'Put operation file To KS_Path
        Dim TNO As String
        Dim fn As String
        Dim DR_tm As DataRow
        Dim ofile(), ufile() As Byte
        Dim DT_for04 As DataTable = DS_TK.Tables("op")
        For i = 4 To 6
            If KS_TM(i) Then
                TNO = KS_TNO(i) : DR_tm = DT_for04.Rows.Find(TNO)
                ' A drawn question number missing from "op" stops the writing of all remaining
                ' files.
                If DR_tm Is Nothing Then MessageBox.Show(TNO & " 题号错误！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error) : Return
                fn = DR_tm("op_fname") : ofile = DR_tm("op_ofile")
                ' Blobs of one byte or less are skipped and no file is written.
                If ofile.Length > 1 Then
                    Try
                        ' A failed write only shows a message; the other files are still written.
                        File.WriteAllBytes(KS_Path & "\BAK\" & fn, unZipB(ofile))
                    Catch ex As Exception
                        MessageBox.Show(DR_tm("op_no") & " 操作题不能生成考源文件！", "生成文件失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                'Make OP question User File to KS_Path
                ufile = DR_tm("op_ufile")
                If ufile.Length > 1 Then
                    Try
                        File.WriteAllBytes(KS_Path & "\" & fn, unZipB(ufile))
                    Catch ex As Exception
                        MessageBox.Show(DR_tm("op_no") & " 操作题不能生成考生文件！", "生成文件失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Next
        DT_for04 = Nothing
    End Sub

    ''' <summary>
    ''' Runs after TakeFile. It always drops the file blobs from "op". In formal mode it also clears
    ''' the *_pxz columns of every question table.
    ''' </summary>
    Private Sub DS_Clear()
        On Error Resume Next
        Dim DT_for01 As DataTable, DT_for02 As DataTable, DT_for03 As DataTable, DT_for00 As DataTable

        ' Practice mode (KS_CS "1") keeps the pxz values.
        If KS_CS = "0" Then
            DT_for01 = DS_TK.Tables("chk")
            For i = 0 To DT_for01.Rows.Count - 1
                DT_for01.Rows(i).Item("chk_pxz") = Nothing
            Next
            DT_for01 = Nothing

            DT_for02 = DS_TK.Tables("fill")
            For i = 0 To DT_for02.Rows.Count - 1
                DT_for02.Rows(i).Item("fill_pxz") = Nothing
            Next
            DT_for02 = Nothing

            DT_for03 = DS_TK.Tables("jud")
            For i = 0 To DT_for03.Rows.Count - 1
                DT_for03.Rows(i).Item("jud_pxz") = Nothing
            Next
            DT_for03 = Nothing
        End If

        DT_for00 = DS_TK.Tables("op")
        For i = 0 To DT_for00.Rows.Count - 1
            DT_for00.Rows(i).Item("op_ofile") = Nothing
            DT_for00.Rows(i).Item("op_ufile") = Nothing
            If KS_CS = "0" Then DT_for00.Rows(i).Item("op_pxz") = Nothing
        Next
        DT_for00 = Nothing

    End Sub

    Private Sub CmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdQuit.Click
        Application.Exit()
        End
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick alternates the status text between blue and pale violet-red, so the message
        ' blinks.
        Lb_info.ForeColor = IIf(Lcolor, Color.Blue, Color.PaleVioletRed)
        Lcolor = Not Lcolor
    End Sub

    Private Sub Btn_StuEditP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_StuEditP.Click
        ' Prefills the registration form with the typed number and opens it modally.
        KS_StuEditP.Text_xh.Text = Text_XH.Text.Trim
        KS_StuEditP.ShowDialog()
    End Sub

    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sends the same CONA request as Load, so the server answers again with the connection
        ' settings.
        UDPSend("CONA")
    End Sub
End Class
