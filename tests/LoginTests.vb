Imports System.IO
Imports AKsxt

''' <summary>Start and connect, look up a student number, register, log in and draw a paper.</summary>
<Collection("program")>
Public Class LoginTests

    <Fact>
    Sub MainFormOpensWithItsResourcesAndConnects()
        ' Without Ksxt.ini the program says so, starts cliset and ends.
        Dim ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Ksxt.ini")
        Dim lines() As String = File.ReadAllLines(ini)
        ' The shared program is closed first, so that only the child process runs while the ini
        ' file is missing.
        CloseProgram()
        File.Delete(ini)
        Try
            ' The child's output is expected to carry the message box text after "MSG" and no
            ' "TIMEOUT".
            Dim output As String = RunChild()
            Assert.Contains("MSG 没有设置服务器", output)
            Assert.DoesNotContain("Exception", output)
            Assert.DoesNotContain("TIMEOUT", output)
        Finally
            ' Restoring in Finally keeps Ksxt.ini in place for later tests, even if an assertion
            ' fails.
            File.WriteAllLines(ini, lines)
        End Try
        ' Ksxt.ini pointed at a port where no server answers.
        File.WriteAllLines(ini, {lines(0), "6019", lines(2), lines(3)})
        Try
            ' The test does not wait for connection, because CmdOK never enables while no server
            ' answers.
            StartProgram(waitConnected:=False)
            ' The pause lets the connection attempt begin before the label and button are read.
            Threading.Thread.Sleep(1500)
            Assert.StartsWith("正在连接考试服务器", Run(Function() Forms.KS_Login.Lb_info.Text))
            Assert.False(Run(Function() Forms.KS_Login.CmdOK.Enabled))
        Finally
            File.WriteAllLines(ini, lines)
        End Try
        ' Restarting with the restored file connects normally.
        StartProgram()
        Assert.Equal("正式考试模式", Run(Function() Forms.KS_Login.Lb_mode.Text))
        Assert.Equal("P01", Scalar("Select paperID from exampc where pcID=@p0", pcID))
    End Sub

    <Fact>
    Sub PlanOutsideItsTimeWindowIsRefused()
        StartProgram()
        ' The plan's end date is moved one hour into the past. The fresh child process then has to
        ' refuse it when it starts.
        Sql("Update exampc set EDate=localtimestamp - interval '1 hour' where pcID=1")
        CloseProgram()
        Try
            Dim output As String = RunChild()
            Assert.Contains("MSG Access 数据库应用期末考试 已过考试时间", output)
            Assert.DoesNotContain("TIMEOUT", output)
        Finally
            ' The end date is put back 30 days ahead, so that later tests find the plan open.
            Sql("Update exampc set EDate=localtimestamp + interval '30 days' where pcID=1")
        End Try
    End Sub

    <Fact>
    Sub QuitEndsTheProgram()
        CloseProgram()
        ' The child is run with "quit", and its output must show QUIT without a timeout.
        Dim output As String = RunChild(30, "quit")
        Assert.Contains("QUIT", output)
        Assert.DoesNotContain("TIMEOUT", output)
    End Sub

    <Fact>
    Sub LookUpFindsListStudentTableUnknownAndRecord()
        StartProgram()
        ' These numbers have no history records, so each lookup below reflects only the student
        ' lists, except for the record inserted later.
        Sql("DELETE FROM examHisM WHERE xh IN ('20230101','20230199','20230104')")
        LookUp("20230101")
        ' KS_STATE is "-1" for a listed student with no record.
        Assert.Equal("-1", KS_STATE)
        Assert.Equal("张三", Run(Function() Forms.KS_Login.Lb_xm.Text))
        Assert.True(Run(Function() Forms.KS_Login.CmdLogin.Visible))

        LookUp("20230199")
        ' KS_STATE is "-2" for a number that is known but off this plan's list, and Frame1 is
        ' shown for it.
        Assert.Equal("-2", KS_STATE)
        Assert.True(Run(Function() Forms.KS_Login.Frame1.Visible))

        LookUp("77777777")
        ' LookUp returns once the box has been answered, and its text is already kept in Messages.
        ' This wait only confirms it.
        WaitFor(Function() Messages().Length > 0)
        Assert.Contains("学号不存在", Messages()(0))
        ' An unknown number offers the registration button.
        Assert.True(Run(Function() Forms.KS_Login.Btn_StuEditP.Visible))

        ' A record left in state 6 makes the lookup report a resumed exam.
        Sql("INSERT INTO examHisM (xh,pcID,STATE,CS) VALUES ('20230104',1,'6','0')")
        LookUp("20230104")
        Assert.Equal("6", KS_STATE)
        Assert.Contains("续考", Run(Function() Forms.KS_Login.Lb_info.Text))
    End Sub

    <Fact>
    Sub EmptyNumberDoesNothingAndUnstartedExamIsSaid()
        StartProgram()
        ' A number made of spaces leads to no login button and no message box.
        LookUp("   ")
        Assert.False(Run(Function() Forms.KS_Login.CmdLogin.Visible))
        Assert.Empty(Messages())

        ' The server's ini file is located through AKSXT_SERVER_INI. Switching Started to 0 makes
        ' the server say the exam has not started.
        Dim ini As String = Environment.GetEnvironmentVariable("AKSXT_SERVER_INI")
        Dim before As String = File.ReadAllText(ini)
        File.WriteAllText(ini, before.Replace("Started=1", "Started=0"))
        Try
            LookUp("20230101")
            WaitFor(Function() Messages().Length > 0)
            Assert.Contains("考试尚未开始", Messages()(0))
            Assert.False(Run(Function() Forms.KS_Login.CmdLogin.Visible))
        Finally
            ' The server's ini file is restored in Finally, even when an assertion fails.
            File.WriteAllText(ini, before)
        End Try
    End Sub

    ''' <summary>
    ''' Save fills the registration form and then waits for a box whose text starts with said.
    ''' Messages accumulate between calls, so each expected text must differ from the start of every
    ''' earlier message.
    ''' </summary>
    Private Sub Save(ByVal xh As String, ByVal xm As String, ByVal pass As String, ByVal said As String)
        Run(Sub()
                Forms.KS_StuEditP.Text_xh.Text = xh
                Forms.KS_StuEditP.Text_xm.Text = xm
                Forms.KS_StuEditP.Text_pass.Text = pass
            End Sub)
        ' The save is posted because its handler shows a modal message box.
        Post(Sub() Forms.KS_StuEditP.Btn_Save.PerformClick())
        WaitFor(Function() Messages().Any(Function(m) m.StartsWith(said)))
    End Sub

    <Fact>
    Sub RegistrationIsStoredOrRefused()
        StartProgram()
        ' Deleting the student makes the number unknown, so the registration button is offered.
        Sql("DELETE FROM student WHERE xh='20239901'")
        LookUp("20239901")
        Post(Sub() Forms.KS_Login.Btn_StuEditP.PerformClick())
        ' The save must wait until the class list has a selected value, or the new row would have
        ' no class to store.
        WaitFor(Function() Forms.KS_StuEditP.Visible AndAlso Forms.KS_StuEditP.CB_class.SelectedValue IsNot Nothing)
        ' The refusals run in this order: wrong registration password, missing name, then a number
        ' that already exists.
        Save("20239901", "孙八", "wrong", "注册密码不正确！")
        Save("20239901", "", "reg123", "学号和姓名填写不完整，不能进行注册！")
        Save("20230101", "张三", "reg123", "20230101 学号已经存在，无需进行注册！")
        ' A name longer than the student table takes is refused by the database; the next try goes through.
        Save("20239901", New String("八"c, 21), "reg123", "考生信息注册失败！")
        Save("20239901", "孙八", "reg123", "20239901考生信息注册成功！")
        ' After a successful registration, the form closes itself.
        WaitFor(Function() Not Forms.KS_StuEditP.Visible)
        Dim row As DataRow = Sql("Select xm, class_ID from student where xh='20239901'").Rows(0)
        Assert.Equal("孙八", row("xm"))
        Assert.Equal(1, row("class_ID"))
        ' The registered number is carried back into the login form.
        Assert.Equal("20239901", Run(Function() Forms.KS_Login.Text_XH.Text))
    End Sub

    ''' <summary>Logs the student in and waits for KS_HLP1 or KS_Over.</summary>
    Friend Shared Sub LogIn(ByVal xh As String, Optional ByVal password As String = "")
        ' A fresh program and a deleted history make the login draw a new paper.
        StartProgram()
        Sql("DELETE FROM examHisM WHERE xh=@p0", xh)
        LookUp(xh)
        Run(Sub()
                Forms.KS_Login.Text_MM.Text = password
                Forms.KS_Login.CmdLogin.PerformClick()
            End Sub)
        ' The login has finished once KS_HLP1 is showing.
        WaitFor(Function() Forms.KS_HLP1.Visible)
    End Sub

    <Fact>
    Sub LoginDrawsAPaper()
        LogIn("20230101")
        Dim m As DataRow = Sql("Select * from examHisM where xh='20230101'").Rows(0)
        ' A freshly drawn paper has STATE "1". TOPIC_M has six characters, the same as the six
        ' sections graded into CJ1 to CJ6.
        Assert.Equal("1", m("STATE"))
        Assert.Equal("111111", m("TOPIC_M"))
        Assert.Equal(100, m("ZSCORE"))
        ' The question tables hold 5 choice, 3 fill, 4 judgement and 3 operation rows, the counts
        ' that the grading tests rely on.
        Assert.Equal(5L, Scalar("Select count(*) from examHisC where HisID=@p0", m("HisID")))
        Assert.Equal(3L, Scalar("Select count(*) from examHisF where HisID=@p0", m("HisID")))
        Assert.Equal(4L, Scalar("Select count(*) from examHisJ where HisID=@p0", m("HisID")))
        Assert.Equal(3L, Scalar("Select count(*) from examHisP where HisID=@p0", m("HisID")))
        For Each fn As String In {"ks1.accdb", "ks2.accdb", "ks3.accdb"}
            ' Each operation file is placed both in KS_Path and in its BAK folder.
            Assert.True(File.Exists(Path.Combine(KS_Path, fn)), fn)
            Assert.True(File.Exists(Path.Combine(KS_Path, "BAK", fn)), "BAK " & fn)
        Next
        ' KS_Time is in seconds: 90 minutes is 5400.
        Assert.Equal(90 * 60, KS_Time)
    End Sub

    <Fact>
    Sub StudentOffTheListNeedsTheExamPassword()
        StartProgram()
        Sql("DELETE FROM examHisM WHERE xh='20230199'")
        LookUp("20230199")
        Run(Sub()
                Forms.KS_Login.Text_MM.Text = "nope"
                Forms.KS_Login.CmdLogin.PerformClick()
            End Sub)
        WaitFor(Function() Messages().Length > 0)
        Assert.Contains("考试密码错误", Messages()(0))
        ' A wrong exam password creates no examHisM record.
        Assert.Equal(0L, Scalar("Select count(*) from examHisM where xh='20230199'"))
        Run(Sub()
                ' With the right exam password, the same off-list student is admitted and given a
                ' paper.
                Forms.KS_Login.Text_MM.Text = "exp123"
                Forms.KS_Login.CmdLogin.PerformClick()
            End Sub)
        WaitFor(Function() Forms.KS_HLP1.Visible)
        Assert.Equal("1", Scalar("Select STATE from examHisM where xh='20230199'"))
    End Sub

    <Fact>
    Sub HandedInPaperIsRefusedInFormalModeAndRedrawnInPractice()
        LogIn("20230102")
        Dim his As Object = Scalar("Select HisID from examHisM where xh='20230102'")
        ' The paper is marked as handed in (state 8), so that a new login has to refuse it in
        ' formal mode.
        Sql("Update examHisM set STATE='8' where HisID=@p0", his)
        StartProgram()
        LookUp("20230102")
        Run(Sub() Forms.KS_Login.CmdLogin.PerformClick())
        WaitFor(Function() Messages().Length > 0)
        Assert.Contains("已经交卷！不能再次考试", Messages()(0))

        ' CS is set to '1' on the plan and, after the restart, on the record, so the lookup sees
        ' both in that mode. The plan is reset in Finally.
        Sql("Update exampc set CS='1' where pcID=1")
        Try
            StartProgram()
            Sql("Update examHisM set CS='1' where HisID=@p0", his)
            LookUp("20230102")
            Run(Sub() Forms.KS_Login.CmdLogin.PerformClick())
            WaitFor(Function() Forms.KS_HLP1.Visible)
            Dim m As DataRow = Sql("Select STATE, CTCS from examHisM where HisID=@p0", his).Rows(0)
            Assert.Equal("1", m("STATE"))
            ' A handed-in paper logged in again under CS '1' goes back to STATE "1", with CTCS
            ' counting one redraw.
            Assert.Equal(1, m("CTCS"))
        Finally
            Sql("Update exampc set CS='0' where pcID=1")
        End Try
        ' Back in formal mode the practice record is discarded with all its questions.
        StartProgram()
        ' Looking up the student again in formal mode returns "-1", because the CS '1' record and
        ' all its question rows are gone.
        LookUp("20230102")
        Assert.Equal("-1", KS_STATE)
        For Each t As String In {"examHisM", "examHisC", "examHisF", "examHisJ", "examHisP"}
            ' The table name is concatenated into the SQL, because SQL parameters can carry only
            ' values.
            Assert.Equal(0L, Scalar("Select count(*) from " & t & " where HisID=@p0", his))
        Next
    End Sub
End Class
