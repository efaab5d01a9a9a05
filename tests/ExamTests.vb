Imports System.IO
Imports AKsxt

''' <summary>The exam: the notice, the main window and its timer, answering, the bar, hand-in, grading, results.</summary>
<Collection("program")>
Public Class ExamTests

    ''' <summary>Logs in and starts the exam from KS_HLP1; the timer is stopped so the test drives it.</summary>
    Friend Shared Function StartExam(ByVal xh As String) As Object
        LoginTests.LogIn(xh)
        Assert.Equal("考试时间：90 分钟", Run(Function() Forms.KS_HLP1.Lb_time.Text))
        Run(Sub() Forms.KS_HLP1.Btn_start.PerformClick())
        WaitFor(Function() Forms.KS_VB.Visible AndAlso Forms.frmKSMsg.Visible AndAlso Not Forms.KS_HLP1.Visible)
        Run(Sub() Forms.KS_VB.Timer1.Enabled = False)
        Return Scalar("Select HisID from examHisM where xh=@p0", xh)
    End Function

    Private Shared Sub Tick()
        Run(Sub() Handler(Forms.KS_VB, "Timer1_Tick", Nothing, EventArgs.Empty))
    End Sub

    <Fact>
    Sub NoticeStartsTheExamAndTheTimerCountsDown()
        Dim his As Object = StartExam("20230101")
        ' The floating bar draws no caption, so its client area holds the countdown's line of text.
        Assert.True(Run(Function() Forms.frmKSMsg.ClientSize.Height >= Forms.frmKSMsg.Lb_time.Top + Forms.frmKSMsg.Lb_time.Font.Height), Run(Function() Forms.frmKSMsg.ClientSize.ToString))
        Run(Sub() Forms.KS_VB.RadioButton4.Checked = True)
        Assert.Contains("ks1.accdb", Run(Function() Forms.KS_VB.RichTextBox1.Text))
        Run(Sub() Forms.KS_VB.RadioButton1.Checked = True)
        Assert.Contains("选择题", Run(Function() Forms.KS_VB.RichTextBox1.Text))
        ' Texts packed by zip come back whole, Chinese too.
        Assert.Equal("{\rtf1 选择题}", unZip(zip("{\rtf1 选择题}")))
        ' The exam window stays open until the paper is handed in.
        Run(Sub() Forms.KS_VB.Close())
        Assert.True(Run(Function() Forms.KS_VB.Visible))

        ' Every 10 s the elapsed time is saved; every 30 s DeTime is read again and changed files go up.
        KS_YTime = 9 : Tick()
        Assert.Equal(10, Scalar("Select RSJ from examHisM where HisID=@p0", his))
        Sql("Update examHisM set DeTime=10 where HisID=@p0", his)
        Sql("Update examHisP set op_ufile=NULL where HisID=@p0", his)
        KS_YTime = 29 : Tick()
        Assert.Equal((90 + 10) * 60 - 30, KS_Time)
        Dim ks1 As String = Path.Combine(KS_Path, "ks1.accdb")
        Dim up As Byte() = Scalar("Select op_ufile from examHisP where HisID=@p0 and op_fname='ks1.accdb'", his)
        Assert.Equal(File.ReadAllBytes(ks1), unZipB(up))
        Assert.Equal(0L, Scalar("Select count(*) from examHisP where HisID=@p0 and op_ufile is null", his))

        ' Unchanged files are not sent again; a file written again is.
        Sql("Update examHisP set op_ufile=NULL where HisID=@p0", his)
        KS_YTime = 59 : Tick()
        Assert.Equal(3L, Scalar("Select count(*) from examHisP where HisID=@p0 and op_ufile is null", his))
        File.SetLastWriteTime(ks1, Now.AddMinutes(1))
        ' An upload that fails is tried again at the next check.
        WithoutTable("examHisP", Sub()
                                     KS_YTime = 89 : Tick()
                                 End Sub)
        KS_YTime = 119 : Tick()
        Assert.Equal(2L, Scalar("Select count(*) from examHisP where HisID=@p0 and op_ufile is null", his))
    End Sub

    <Fact>
    Sub TimeRunningOutHandsInAndGrades()
        Dim his As Object = StartExam("20230102")
        KS_Time = 301 : Tick()
        WaitFor(Function() Messages().Any(Function(m) m.Contains("考试还剩余 5 分钟")))
        KS_Time = 1 : Tick()
        WaitFor(Function() Forms.KS_View.Visible)
        Assert.Equal("8", Scalar("Select STATE from examHisM where HisID=@p0", his))
        Run(Sub() Forms.KS_View.Hide())
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Sub AnswersAreStoredAndShownAgain()
        Dim his As Object = StartExam("20230103")
        ' Choice: B for question 1, shown again on return, its button blue; KS_Face covers the screen.
        Post(Sub() Forms.KS_VB.MNU_CHOICE.PerformClick())
        WaitFor(Function() Forms.KS_CHK.Visible AndAlso Forms.KS_Face.Visible)
        Run(Sub() Find(Of RadioButton)(Forms.KS_CHK, "ROption1_2").PerformClick())
        Dim chkID As Object = DS_TK.Tables("chk").Rows(0)("ID")
        Assert.Equal("B", Scalar("Select chk_au from examHisC where ID=@p0", chkID))
        ' An answer the database did not take is said and not kept as saved.
        WithoutTable("examHisC", Sub() Run(Sub() Find(Of RadioButton)(Forms.KS_CHK, "ROption1_3").PerformClick()))
        Assert.Contains(Messages(), Function(m) m.Contains("答案没有保存"))
        Assert.Equal("B", DS_TK.Tables("chk").Rows(0)("chk_au"))
        Run(Sub() Forms.KS_CHK.Cmd_Next.PerformClick())
        Assert.False(Run(Function() Find(Of RadioButton)(Forms.KS_CHK, "ROption1_2").Checked))
        Run(Sub() Forms.KS_CHK.Cmd_First.PerformClick())
        Assert.True(Run(Function() Find(Of RadioButton)(Forms.KS_CHK, "ROption1_2").Checked))
        Assert.Equal(Drawing.Color.Blue, Run(Function() Find(Of RadioButton)(Forms.KS_CHK, "ROption2_1").BackColor))
        Run(Sub() Forms.KS_CHK.Cmd_Exit.PerformClick())
        WaitFor(Function() Not Forms.KS_CHK.Visible AndAlso Not Forms.KS_Face.Visible)

        ' Fill-in: a blank changed is stored, one left alone stays empty.
        Dim fillRow As Integer = DS_TK.Tables("fill").Rows.IndexOf(DS_TK.Tables("fill").Select("fill_num >= 2")(0))
        Post(Sub() Forms.KS_VB.MNU_FILL.PerformClick())
        WaitFor(Function() Forms.KS_Fill.Visible)
        Dim answer As Action = Sub()
                                   Find(Of RadioButton)(Forms.KS_Fill, "ROption1_" & fillRow + 1).PerformClick()
                                   Forms.KS_Fill.Text_UA1.Text = " 操作 "
                               End Sub
        ' A save that fails on moving to another question is said; the answer is typed again.
        Run(answer)
        ClearMessages()
        WithoutTable("examHisF", Sub() Run(Sub() Find(Of RadioButton)(Forms.KS_Fill, "ROption1_" & (fillRow + 1) Mod 3 + 1).PerformClick()))
        Assert.Contains(Messages(), Function(m) m.Contains("答案没有保存"))
        Run(answer)
        Run(Sub() Forms.KS_Fill.Cmd_Exit.PerformClick())
        WaitFor(Function() Not Forms.KS_Fill.Visible)
        Dim f As DataRow = Sql("Select fill_au1, fill_au2 from examHisF where ID=@p0", DS_TK.Tables("fill").Rows(fillRow)("ID")).Rows(0)
        Assert.Equal("操作", f("fill_au1"))
        Assert.True(IsDBNull(f("fill_au2")))
        Post(Sub() Forms.KS_VB.MNU_FILL.PerformClick())
        WaitFor(Function() Forms.KS_Fill.Visible)
        Run(Sub() Find(Of RadioButton)(Forms.KS_Fill, "ROption1_" & fillRow + 1).PerformClick())
        Assert.Equal("操作", Run(Function() Forms.KS_Fill.Text_UA1.Text))
        Run(Sub() Forms.KS_Fill.Cmd_Exit.PerformClick())
        WaitFor(Function() Not Forms.KS_Fill.Visible)

        ' True/false: √ stored as "1" and shown again.
        Post(Sub() Forms.KS_VB.MNU_JUD.PerformClick())
        WaitFor(Function() Forms.KS_JUD.Visible)
        ClearMessages()
        WithoutTable("examHisJ", Sub() Run(Sub() Find(Of RadioButton)(Forms.KS_JUD, "ROption1_2").PerformClick()))
        Assert.Contains(Messages(), Function(m) m.Contains("答案没有保存"))
        Assert.Equal(Drawing.Color.Red, Run(Function() Find(Of RadioButton)(Forms.KS_JUD, "ROption2_1").BackColor))
        Run(Sub() Find(Of RadioButton)(Forms.KS_JUD, "ROption1_2").PerformClick())
        Assert.Equal("1", Scalar("Select jud_au from examHisJ where ID=@p0", DS_TK.Tables("jud").Rows(0)("ID")))
        Run(Sub()
                Forms.KS_JUD.Cmd_Last.PerformClick()
                Forms.KS_JUD.Cmd_First.PerformClick()
            End Sub)
        Assert.True(Run(Function() Find(Of RadioButton)(Forms.KS_JUD, "ROption1_2").Checked))
        Run(Sub() Forms.KS_JUD.Cmd_Exit.PerformClick())
        WaitFor(Function() Not Forms.KS_JUD.Visible)
    End Sub

    <Fact>
    Sub AccessMenusOpenTheFilesOrSayTheyAreMissing()
        StartExam("20230104")
        Run(Sub() Forms.KS_VB.MNU_AC1.PerformClick())
        Assert.Empty(Messages())
        File.Delete(KS_opFN(1))
        Run(Sub() Forms.KS_VB.MNU_AC2.PerformClick())
        WaitFor(Function() Messages().Any(Function(m) m.Contains("文件不存在")))
    End Sub

    <Fact>
    Sub AboutHelpAndTheExamFolderOpen()
        StartExam("20230102")
        Post(Sub() Forms.KS_VB.MNU_ABOUT.PerformClick())
        WaitFor(Function() Application.OpenForms.OfType(Of frmAbout).Any(Function(f) f.Visible))
        Assert.Equal("版本:V2.0.141030", Run(Function() Application.OpenForms.OfType(Of frmAbout).First().Lb_ver.Text))
        Run(Sub() Application.OpenForms.OfType(Of frmAbout).First().Btn_ok.PerformClick())
        WaitFor(Function() Not Application.OpenForms.OfType(Of frmAbout).Any(Function(f) f.Visible))
        ' The help file opens in the CHM viewer that xdg-open picks.
        Run(Sub() Forms.KS_VB.DjksHlp.PerformClick())
        Dim viewer As Func(Of Process) = Function() Process.GetProcessesByName("xchm").FirstOrDefault()
        WaitFor(Function() viewer() IsNot Nothing)
        viewer().Kill()
        ' The exam folder opens through the explorer stand-in without an error.
        Run(Sub() Handler(Forms.KS_VB, "Label1_DoubleClick", Nothing, EventArgs.Empty))
        Assert.Empty(Messages())
    End Sub

    <Fact>
    Sub BarHidesTheWindowAndHandInWaitsForOTime()
        Dim his As Object = StartExam("20230101")
        Run(Sub() Forms.frmKSMsg.btn_show.PerformClick())
        Assert.False(Run(Function() Forms.KS_VB.Visible))
        Run(Sub() Forms.frmKSMsg.btn_show.PerformClick())
        Assert.True(Run(Function() Forms.KS_VB.Visible))

        KS_YTime = 10
        Run(Sub() Forms.frmKSMsg.Btn_over.PerformClick())
        WaitFor(Function() Messages().Contains("未到交卷时间，不能进行交卷！"))
        Assert.Equal("1", Scalar("Select STATE from examHisM where HisID=@p0", his))

        KS_YTime = KS_OTime + 1
        Post(Sub() Forms.frmKSMsg.Btn_over.PerformClick())
        WaitHandedIn()
        Assert.Contains(Messages(), Function(m) m.StartsWith("交卷后考试结束"))
        Run(Sub() Forms.KS_View.Hide())
    End Sub
End Class
