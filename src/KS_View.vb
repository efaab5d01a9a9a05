' Shows an exam's results after grading, read from the in-memory DS_TK tables and the shared
' Score, KS_TM, KS_TNO and FX arrays. On load it writes the scores to the status bar and opens the
' first question type that was in the exam. Each type button fills ListView1 with one row per
' question and sets TMType. A click on a row then uses TMType and the row index to load that
' question's text, answers and explanation into the two rich text boxes.
Imports System.Data.SqlClient
Public Class KS_View
    Dim Str1, Str2 As String
    Dim DStr(20) As String
    Dim TMType As String
    Dim N, i, j As Integer
    Dim foundRow As DataRow
    Dim DA_KS As New SqlDataAdapter
    Dim KSCmd As New SqlCommand
    Dim MyRd As SqlDataReader
    ''' <summary>
    ''' Application.Exit followed by End ends the whole process, so closing this results form also
    ''' ends the program.
    ''' </summary>
    Private Sub KS_View_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
        End '当本窗体关闭时强行退出应用程序
    End Sub

    ''' <summary>
    ''' Any failing step is skipped, so a missing table or column leaves a label or list empty.
    ''' </summary>
    Private Sub KS_View_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Arithmetic binds tighter than &, so the six scores are added as numbers before the text
        ' is joined. For example, scores 10, 5, 5, 20, 20, 30 show as 90.
        ToolStripStatusLabel2.Text = " 总得分：" & Score(1) + Score(2) + Score(3) + Score(4) + Score(5) + Score(6) & " 分"
        ToolStripStatusLabel3.Text = " 选择题：" & Score(1) & " 分"
        ToolStripStatusLabel4.Text = " 填空题：" & Score(2) & " 分"
        ToolStripStatusLabel5.Text = " 判断题：" & Score(3) & " 分"
        ToolStripStatusLabel6.Text = " 基本操作题：" & Score(4) & " 分"
        ToolStripStatusLabel7.Text = " 简单应用题：" & Score(5) & " 分"
        ToolStripStatusLabel8.Text = " 综合应用题：" & Score(6) & " 分"

        ' The three basic operation, simple application and comprehensive application questions
        ' share one button, enabled if any of them was in the exam.
        Btn_chk.Enabled = KS_TM(1) : Btn_fill.Enabled = KS_TM(2) : Btn_Jud.Enabled = KS_TM(3) : Btn_op.Enabled = KS_TM(4) Or KS_TM(5) Or KS_TM(6)

        ' Checks run in the order choice, fill-in, true/false, operation, and only the first type
        ' in the exam is shown.
        If KS_TM(1) Then Btn_chk_Click(Nothing, Nothing) : Exit Sub
        If KS_TM(2) Then Btn_fill_Click(Nothing, Nothing) : Exit Sub
        If KS_TM(3) Then Btn_Jud_Click(Nothing, Nothing) : Exit Sub
        If KS_TM(4) Or KS_TM(5) Or KS_TM(6) Then Btn_op_Click(Nothing, Nothing)
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error Resume Next
        ' If nothing is selected this line fails and N keeps its last value.
        N = ListView1.SelectedIndices(0)

        RichTextBox1.Clear() : RichTextBox2.Clear()

        Select Case TMType
            Case "C"
                foundRow = DS_TK.Tables("chk").Rows(N)
                ' Appending "" turns a DBNull user answer into an empty string, so an unanswered
                ' question shows a blank label.
                RichTextBox1.Rtf = unZip(foundRow("chk_tmz")) : Lb_BA.Text = foundRow("chk_answ") : Lb_UA.Text = foundRow("chk_au") & ""
                RichTextBox2.Rtf = unZip(foundRow("chk_pxz")) : RichTextBox2.SelectionStart = 0
            Case "F"
                foundRow = DS_TK.Tables("fill").Rows(N)
                ' The three fill-in blanks are shown joined by ";", for both the correct answers
                ' and the user's answers.
                RichTextBox1.Rtf = unZip(foundRow("fill_tmz")) : Lb_BA.Text = foundRow("fill_ans1") & ";" & foundRow("fill_ans2") & ";" & foundRow("fill_ans3")
                Lb_UA.Text = foundRow("fill_au1") & ";" & foundRow("fill_au2") & ";" & foundRow("fill_au3")
                RichTextBox2.Rtf = unZip(foundRow("fill_pxz")) : RichTextBox2.SelectionStart = 0
            Case "J"
                foundRow = DS_TK.Tables("jud").Rows(N)
                ' Stored answers use "1" for true (√), and any other value shows as false (×).
                RichTextBox1.Rtf = unZip(foundRow("jud_tmz")) : Lb_BA.Text = IIf(foundRow("jud_answ") = "1", "√", "×")
                Str1 = foundRow("jud_au") & "" : If Str1.Length > 0 Then Lb_UA.Text = IIf(foundRow("jud_au") = "1", "√", "×") Else Lb_UA.Text = ""
                RichTextBox2.Rtf = unZip(foundRow("jud_pxz")) : RichTextBox2.SelectionStart = 0
            Case "P"
                ' Operation rows 0 to 2 map to KS_TM and KS_TNO slots 4 to 6. Rows for questions
                ' that were not in the exam show nothing.
                If KS_TM(N + 4) Then
                    ' Rows.Find looks up by the table's primary key, so the "op" table needs one
                    ' that matches the KS_TNO values.
                    foundRow = DS_TK.Tables("op").Rows.Find(KS_TNO(N + 4)) : RichTextBox1.Rtf = unZip(foundRow("op_tmz")) : RichTextBox2.Rtf = unZip(foundRow("op_pxz"))
                    ' The grading text from FX for this question is added below the explanation,
                    ' under a separator line.
                    RichTextBox2.AppendText(vbCrLf & vbCrLf & "================系统评判结果===============") : RichTextBox2.AppendText(vbCrLf & FX(N + 4))
                End If
        End Select
    End Sub
   
    Private Sub Btn_chk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_chk.Click
        On Error Resume Next
        RichTextBox1.Height = 240 : RichTextBox1.Font = New Font("宋体", 10.75, FontStyle.Regular, GraphicsUnit.Point)

        ' TMType tells ListView1_Click which table the row indexes refer to. The list is hidden
        ' while it is rebuilt.
        RichTextBox1.Clear() : GroupBox3.Text = "选择题答题结果" : TMType = "C" : ListView1.Visible = False : ListView1.Items.Clear()

        For i = 1 To Chk_ZN
            ' DoEvents keeps the window responsive while the rows are added one by one.
            Application.DoEvents()
            ListView1.Items.Add(i)
            ' List row i-1 matches table row i-1, which is the same index ListView1_Click uses
            ' later.
            foundRow = DS_TK.Tables("chk").Rows(i - 1)
            ' Questions marked "×" in PF are shown in red.
            If foundRow("PF") = "×" Then ListView1.Items(i - 1).ForeColor = Color.Red
            With ListView1.Items(i - 1).SubItems
                .Add(foundRow("chk_fen"))
                .Add(foundRow("chk_answ"))
                .Add("" & foundRow("chk_au"))
                .Add("" & foundRow("PF"))
            End With
        Next
        ListView1.Visible = True
    End Sub
    Private Sub Btn_fill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_fill.Click
        On Error Resume Next
        RichTextBox1.Height = 240 : RichTextBox1.Font = New Font("宋体", 10.75, FontStyle.Regular, GraphicsUnit.Point)

        RichTextBox1.Clear() : GroupBox3.Text = "填空题答题结果" : TMType = "F" : ListView1.Visible = False : ListView1.Items.Clear()

        For i = 1 To Fill_ZN
            Application.DoEvents()
            ListView1.Items.Add(i)
            foundRow = DS_TK.Tables("fill").Rows(i - 1)
            If foundRow("PF") = "×" Then ListView1.Items(i - 1).ForeColor = Color.Red
            With ListView1.Items(i - 1).SubItems
                .Add(foundRow("fill_fen"))
                ' The list shows only the first blank. The full answer appears when the row is
                ' clicked.
                .Add(foundRow("fill_ans1"))
                .Add("" & foundRow("fill_au1"))
                .Add("" & foundRow("PF"))
            End With
        Next
        ListView1.Visible = True
    End Sub
    Private Sub Btn_Jud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Jud.Click
        On Error Resume Next
        RichTextBox1.Height = 240 : RichTextBox1.Font = New Font("宋体", 10.75, FontStyle.Regular, GraphicsUnit.Point)

        RichTextBox1.Clear() : GroupBox3.Text = "判断题答题结果" : TMType = "J" : ListView1.Visible = False : ListView1.Items.Clear()

        For i = 1 To Jud_ZN
            Application.DoEvents()
            ListView1.Items.Add(i)
            foundRow = DS_TK.Tables("jud").Rows(i - 1)
            If foundRow("PF") = "×" Then ListView1.Items(i - 1).ForeColor = Color.Red
            With ListView1.Items(i - 1).SubItems
                .Add(foundRow("jud_fen"))
                .Add(IIf(foundRow("jud_answ") = "1", "√", "×"))

                Str1 = foundRow("jud_au") & ""
                ' An empty user answer stays blank instead of showing ×.
                If Str1.Length > 0 Then .Add(IIf(Str1 = "1", "√", "×")) Else .Add("")
                .Add("" & foundRow("PF"))
            End With
        Next
        ListView1.Visible = True
    End Sub
    ''' <summary>
    ''' There is no On Error here, unlike the other buttons. The list always has three rows, with
    ''' "-" as the score of an operation question that was not in the exam.
    ''' </summary>
    Private Sub Btn_op_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_op.Click
        ' The operation view uses a taller text box (276 instead of 240) and keeps the current
        ' font.
        RichTextBox1.Height = 276 : RichTextBox1.Clear() : GroupBox3.Text = "操作题答题结果" : TMType = "P" : ListView1.Visible = False : ListView1.Items.Clear()

        For i = 4 To 6
            If KS_TM(i) Then
                foundRow = DS_TK.Tables("op").Rows.Find(KS_TNO(i))
                ListView1.Items.Add(i - 3)
                ListView1.Items(i - 4).SubItems.Add("" & foundRow("op_fen"))
            Else
                ListView1.Items.Add(i - 3) : ListView1.Items(i - 4).SubItems.Add("-")
            End If
        Next
        ListView1.Visible = True
    End Sub
    Private Sub Btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_exit.Click
        Me.Close()
    End Sub
  
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged, RichTextBox2.SelectionChanged, RichTextBox1.MouseLeave, RichTextBox2.MouseLeave, RichTextBox1.Leave, RichTextBox2.Leave
        '取消编辑状态下，对文本的突出显示
        RichTextBox1.SelectionLength = 0
        ' This runs on every listed event of either box, so the system clipboard is emptied each
        ' time, for example when the mouse leaves a box.
        Clipboard.Clear()
    End Sub
End Class
