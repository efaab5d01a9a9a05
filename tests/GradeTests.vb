Imports System.IO
Imports AKsxt

''' <summary>Grading after hand-in, the operation questions included: KS_Over's marks, the examHisM row, KS_View's lists.</summary>
<Collection("program")>
Public Class GradeTests

    ''' <summary>Starts the exam, lets the test answer, hands in on time and waits for KS_View.</summary>
    Private Shared Function HandIn(ByVal xh As String, ByVal answer As Action) As Object
        ' ExamTests.StartExam starts the exam for this student number; its result is the HisID
        ' key, which the tests later use to read that paper's examHisM row.
        Dim his As Object = ExamTests.StartExam(xh)
        answer()
        ' KS_YTime is set one above KS_OTime before the hand-in click, so the hand-in runs with
        ' that time state in place.
        KS_YTime = KS_OTime + 1
        ' The click is posted rather than run, because the hand-in may open a modal window and a
        ' blocking Invoke would not return until that window closes.
        Post(Sub() Forms.KS_VB.MNU_Over.PerformClick())
        ' Once KS_View is showing and KS_VB has closed, grading has written the PF column of each
        ' DS_TK table, so the answer tables can be checked.
        WaitHandedIn()
        Return his
    End Function

    <Fact>
    Sub RightWrongAndUnansweredRowsOfEachType()
        Dim his As Object = HandIn("20230101",
            Sub()
                ' Answers are written straight into the student-answer columns of DS_TK's tables.
                ' Rows that are not set here stay unanswered.
                Dim c As DataTable = DS_TK.Tables("chk"), f As DataTable = DS_TK.Tables("fill"), j As DataTable = DS_TK.Tables("jud")
                c.Rows(0)("chk_au") = c.Rows(0)("chk_answ")
                ' The answer written here always differs from the key: B when the key is A,
                ' otherwise A.
                c.Rows(1)("chk_au") = If(c.Rows(1)("chk_answ") = "A", "B", "A")
                For k As Integer = 1 To 3
                    ' Each blank is wrapped in spaces. Row 0 is still expected to be marked √, so
                    ' surrounding spaces must not cost the mark.
                    f.Rows(0)("fill_au" & k) = " " & f.Rows(0)("fill_ans" & k) & " "
                Next
                ' Fill row 1 gets a wrong first blank, and row 2 is left blank.
                f.Rows(1)("fill_au1") = "错"
                j.Rows(0)("jud_au") = j.Rows(0)("jud_answ")
                ' The judgement answer is flipped between "1" and "0", so it is always wrong.
                j.Rows(1)("jud_au") = If(j.Rows(1)("jud_answ") = "1", "0", "1")
                mf = 50
            End Sub)
        Dim t As DataTable = DS_TK.Tables("chk")
        ' Unanswered rows are marked × just like wrong ones: one √ followed by four ×.
        Assert.Equal({"√", "×", "×", "×", "×"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PF"))).ToArray())
        Assert.Equal({"√", "×", "×"}, DS_TK.Tables("fill").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PF"))).ToArray())
        Assert.Equal({"√", "×", "×", "×"}, DS_TK.Tables("jud").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PF"))).ToArray())
        Dim m As DataRow = Sql("Select * from examHisM where HisID=@p0", his).Rows(0)
        Assert.Equal("8", m("STATE"))
        ' The marks come from one right row in each section. Choice and judgement give 2 each, and
        ' the fill row with three blanks gives 4. The three operation sections were not touched,
        ' so they score 0.
        Assert.Equal({2.0, 4.0, 2.0, 0.0, 0.0, 0.0}, {m("CJ1"), m("CJ2"), m("CJ3"), m("CJ4"), m("CJ5"), m("CJ6")})
        ' ZCJ is the sum 2 + 4 + 2 = 8.
        Assert.Equal(8.0, m("ZCJ"))
        Assert.Equal(4.0, m("ZZCJ"))
        ' ANS1 holds the choice section's per-row marks in row order, matching the PF column
        ' above.
        Assert.Equal("2,0,0,0,0", m("ANS1"))
        Assert.False(IsDBNull(m("PFTime")))

        ' KS_View: the totals and the first section's list, a wrong row in red.
        Assert.Equal(" 总得分：8 分", Run(Function() Forms.KS_View.ToolStripStatusLabel2.Text))
        ' The list starts on the choice section, with one item per examHisC row.
        Assert.Equal(5, Run(Function() Forms.KS_View.ListView1.Items.Count))
        Assert.Equal(Drawing.Color.Red, Run(Function() Forms.KS_View.ListView1.Items(1).ForeColor))
        ' An unanswered row shows no answer of the student's, whichever row was shown before it.
        Assert.Equal({CStr(t.Rows(0)("chk_answ")), ""}, {UserAnswer(0), UserAnswer(2)})
        Run(Sub() Forms.KS_View.Btn_fill.PerformClick())
        Assert.Equal(3, Run(Function() Forms.KS_View.ListView1.Items.Count))
        Run(Sub() Forms.KS_View.Btn_Jud.PerformClick())
        ' For a judgement row, the answer "1" is shown as √ and any other answer as ×.
        Assert.Equal({If(DS_TK.Tables("jud").Rows(0)("jud_answ") = "1", "√", "×"), ""}, {UserAnswer(0), UserAnswer(2)})
        ' Once hidden, KS_View is not visible, so CloseProgram drops this instance and the next
        ' test gets a fresh one.
        Run(Sub() Forms.KS_View.Hide())
    End Sub

    ''' <summary>Clicks row n of KS_View's list; returns the student's answer it shows.</summary>
    Private Shared Function UserAnswer(ByVal n As Integer) As String
        ' The selection and the handler must run on the forms' thread.
        Return Run(Function()
                       ' Clearing first leaves row n as the only selected item for the handler to
                       ' read.
                       Forms.KS_View.ListView1.SelectedIndices.Clear()
                       Forms.KS_View.ListView1.Items(n).Selected = True
                       ' Selecting an item in code raises no Click, so ListView1_Click is called
                       ' by name.
                       Handler(Forms.KS_View, "ListView1_Click", Nothing, EventArgs.Empty)
                       Return Forms.KS_View.Lb_UA.Text
                   End Function)
    End Function

    Private Shared Sub Sqlite(ByVal file As String, ByVal sql As String)
        ' Backslashes in the path become slashes, and both the file and the SQL are passed as
        ' quoted arguments to the sqlite3 command-line tool. Its exit code is not checked.
        Using p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & file.Replace("\", "/") & """ """ & sql & """") With {.UseShellExecute = False})
            ' The test waits for sqlite3 to exit so that the file is changed before the hand-in
            ' grades it.
            p.WaitForExit()
        End Using
    End Sub

    <Fact>
    Sub OperationFilesAreGradedThroughDao()
        Dim his As Object = HandIn("20230102",
            Sub()
                ' The first operation file gains a column and a renamed student. Both changes are
                ' expected to satisfy every check, since it earns the full 20 with no ×.
                Sqlite(KS_opFN(0), "ALTER TABLE 学生 ADD 电话 TEXT; UPDATE 学生 SET 姓名='王小明' WHERE 学号='S03'")
                ' With the second file deleted, that question scores 0 and reports that the file
                ' does not exist.
                File.Delete(KS_opFN(1))
                ' Two of ks3's three lines pass: 25 x 2 / 3 is marked 16.7.
                Sqlite(KS_opFN(2), "CREATE TABLE 课程(课程号 TEXT, 课程名 TEXT); INSERT INTO 课程 VALUES ('C01', '数据库')")
            End Sub)
        Assert.Equal({20.0F, 0.0F, 16.7F}, {Score(4), Score(5), Score(6)})
        Assert.Contains("  √", FX(4))
        Assert.DoesNotContain("×", FX(4))
        Assert.Contains("文件不存在", FX(5))
        ' Splitting on × gives one more piece than there are × marks, so this asserts exactly one
        ' failed line.
        Assert.Equal(1, FX(6).Split("×"c).Length - 1)
        Dim m As DataRow = Sql("Select CJ4, CJ6, ZCJ, ZZCJ, ANS4 from examHisM where HisID=@p0", his).Rows(0)
        Assert.Equal(20.0, m("CJ4"))
        ' 36.7 is 20 + 0 + 16.7, because no other section was answered. The values are compared as
        ' Single so that 16.7 and 36.7 match their stored forms.
        Assert.Equal({16.7F, 36.7F, 36.7F}, {CSng(m("CJ6")), CSng(m("ZCJ")), CSng(m("ZZCJ"))})
        Assert.Equal(FX(4), m("ANS4"))
        Assert.Equal(" 总得分：36.7 分", Run(Function() Forms.KS_View.ToolStripStatusLabel2.Text))
        Assert.Equal(" 综合应用题：16.7 分", Run(Function() Forms.KS_View.ToolStripStatusLabel8.Text))

        ' KS_View: the operation list and the 系统评判结果 of a question.
        Run(Sub()
                ' Btn_op switches the list to the operation section before its first item is
                ' selected.
                Forms.KS_View.Btn_op.PerformClick()
                Forms.KS_View.ListView1.Items(0).Selected = True
                Handler(Forms.KS_View, "ListView1_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Equal("20", Run(Function() Forms.KS_View.ListView1.Items(0).SubItems(1).Text))
        Assert.Contains("系统评判结果", Run(Function() Forms.KS_View.RichTextBox2.Text))
        ' The name written into the first file by sqlite3 must appear in the shown grading text.
        Assert.Contains("王小明", Run(Function() Forms.KS_View.RichTextBox2.Text))
        ' The form is hidden so that CloseProgram recreates it for the next test.
        Run(Sub() Forms.KS_View.Hide())
    End Sub
End Class
