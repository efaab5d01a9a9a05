' Runs a multiple-choice exam one question at a time from the "chk" table of DS_TK, with four
' answer buttons and a grid of numbered buttons for jumping between questions. The current
' question number N is shared: the navigation buttons and the grid buttons set N and call
' Display_CHK, which loads that row into foundRow, shows its stem and checks its stored answer.
' Picking an answer writes it to examHisC by the row's ID, then updates the cached row and turns
' that question's grid button blue.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Friend Class KS_CHK
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' N is the 1-based current question number, and i and j are scratch variables reused by
    ''' several methods.
    ''' </summary>
    Dim i, j, N As Integer
    Dim Str1 As String
    ''' <summary>
    ''' Index 0 of each array is unused, and ROption2 holds at most 80 question buttons, so Chk_ZN
    ''' must not exceed 80.
    ''' </summary>
    Dim Ans_X(4) As String, ROption1(4) As RadioButton, ROption2(80) As RadioButton
    Dim CHKCmd As SqlCommand
    Dim foundRow As DataRow
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Alt+F4 is swallowed, so this shortcut cannot close the form.
        If keyData = (Keys.Alt Or Keys.F4) Then Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub KS_CHK_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Text = "ACCESS 课程考试系统    姓名：" & XM & "  学号：" & ZKZH
        Me.Show()
        Ans_X(1) = "A)" : Ans_X(2) = "B)" : Ans_X(3) = "C)" : Ans_X(4) = "D)"
        For i = 1 To 4
            ROption1(i) = New RadioButton  '建立一个RadioButton  
            With ROption1(i)
                .Name = "ROption1_" & i
                .Text = Ans_X(i)
                .TextAlign = ContentAlignment.MiddleLeft
                .Cursor = Cursors.Hand
                .Font = New Font("宋体", 13, FontStyle.Bold)
                .SetBounds(i * 120 - 20, 6, 60, 40)  'SetBounds设置位置  
                .BackColor = Color.Transparent
                AddHandler .Click, AddressOf ROption1_Click   'AddHandler添加事件  
                Panel2.Controls.Add(ROption1(i))   '添加到过程栏
            End With
        Next
        ' The Tag letter is the value saved to chk_au, and Display_CHK maps it back to an index.
        ROption1(1).Tag = "A" : ROption1(2).Tag = "B" : ROption1(3).Tag = "C" : ROption1(4).Tag = "D"
        For i = 1 To Chk_ZN
            ROption2(i) = New RadioButton  '建立一个RadioButton  
            ' The layout puts 25 buttons per row, 29 px apart, with rows 22 px apart; for example
            ' i=27 gives j=1, N=2 and j=22, so the button goes at x=31, y=34.
            j = (i - 1) \ 25 : N = i - j * 25 : j = j * 22
            With ROption2(i)
                .Name = "ROption2_" & i
                .Text = i : .Tag = i
                .TextAlign = ContentAlignment.MiddleCenter
                .Font = New Font("宋体", 9, FontStyle.Bold)
                .ForeColor = Color.Yellow
                .Cursor = Cursors.Hand
                .Appearance = Appearance.Button
                .SetBounds(2 + (N - 1) * 29, 12 + j, 28, 20)  'SetBounds设置位置
                ' Red marks a question whose chk_au is still null, and blue marks one that has
                ' been answered.
                .BackColor = IIf(IsDBNull(DS_TK.Tables("chk").Rows(i - 1)("chk_au")), Color.Red, Color.Blue)
                AddHandler .CheckedChanged, AddressOf ROption2_CheckedChanged
                GroupBox1.Controls.Add(ROption2(i))   '添加到过程栏
            End With
        Next
        ' N held a column number from the layout loop, so it is reset before the first question is
        ' shown.
        N = 1 : Call Display_CHK()
    End Sub
    Private Sub ROption1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo SaveErr               '添加事件  
        ' Click also fires on a button that is already checked, so reselecting the same answer
        ' saves it again.
        Dim clickRdo As RadioButton = sender : Str1 = clickRdo.Tag
        If clickRdo.Checked AndAlso Str1 IsNot Nothing Then
            ' foundRow is the row last loaded by Display_CHK, so the answer goes to the question
            ' now on screen.
            CHKCmd = New SqlCommand("update examHisC set chk_au=@chk_au where ID=@ID", KSDLConn)
            CHKCmd.Parameters.AddWithValue("@chk_au", Str1)
            CHKCmd.Parameters.AddWithValue("@ID", foundRow("ID"))
            KSDLConn.Open() : CHKCmd.ExecuteNonQuery() : KSDLConn.Close()
            ' Once saved, the cached row is updated too, so returning to this question shows the answer.
            foundRow("chk_au") = Str1
            ROption2(N).BackColor = Color.Blue
        End If
        Exit Sub
' On failure the cached row and the button colour are left unchanged, so the question still shows
' as unanswered.
SaveErr:
        KSDLConn.Close()
        MessageBox.Show("第 " & N & " 题的答案没有保存，请重新选择！", "保存答案失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Private Sub ROption2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickRdo As RadioButton = sender '添加事件  
        If clickRdo.Checked Then N = clickRdo.Tag : Display_CHK()   '显示数据
    End Sub
    Public Sub Display_CHK()
        Dim Ctrl_Count As Long
        ' N is 1-based while the rows are 0-based.
        foundRow = DS_TK.Tables("chk").Rows(N - 1)
        Try
            RichTextBox1.Rtf = unZip(foundRow("chk_tmz"))
            ' The question number is inserted in front of the stem text.
            RichTextBox1.SelectionStart = 0 : RichTextBox1.SelectedText = N & ". "
        Catch ex As Exception
            Str1 = foundRow("chk_no") & " 不能显示题干！" : MessageBox.Show(Str1)
            RichTextBox1.Text = Str1
        End Try
        For i = 1 To 4 : ROption1(i).Checked = False : Next
        ' A null chk_au gives an empty string through ToString, which reaches Case Else, so no
        ' answer is checked.
        Select Case foundRow("chk_au").ToString
            Case "A" : Ctrl_Count = 1
            Case "B" : Ctrl_Count = 2
            Case "C" : Ctrl_Count = 3
            Case "D" : Ctrl_Count = 4
            Case Else : Ctrl_Count = 0
        End Select
        If Ctrl_Count > 0 Then ROption1(Ctrl_Count).Checked = True

        Cmd_First.Enabled = True : Cmd_Next.Enabled = True
        Cmd_Prev.Enabled = True : Cmd_Last.Enabled = True
        ' If that grid button was not checked yet, checking it raises CheckedChanged, which runs
        ' Display_CHK once more with the same N. In this single-line If, both buttons are disabled
        ' only when N = 1.
        ROption2(N).Checked = True : If N = 1 Then Cmd_First.Enabled = False : Cmd_Prev.Enabled = False
        If N = Chk_ZN Then Cmd_Last.Enabled = False : Cmd_Next.Enabled = False
    End Sub
    Private Sub KS_CHK_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the form re-enables KS_VB and closes KS_Face.
        KS_VB.Enabled = True : KS_Face.Close() : KS_Face.Dispose() : Me.Dispose()
    End Sub
    Private Sub Cmd_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_First.Click
        N = 1 : Display_CHK()
    End Sub
    Private Sub Cmd_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Next.Click
        If N < Chk_ZN Then N = N + 1 : Display_CHK()
    End Sub
    Private Sub Cmd_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Prev.Click
        If N > 1 Then N = N - 1 : Display_CHK()
    End Sub
    Private Sub Cmd_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Last.Click
        N = Chk_ZN : Display_CHK()
    End Sub
    Private Sub Cmd_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Exit.Click
        Me.Close()
    End Sub
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.Leave, RichTextBox1.SelectionChanged, MyBase.Leave
        On Error Resume Next
        ' The selection is collapsed and the clipboard is cleared on every selection change or
        ' leave, which keeps the question text from being copied.
        RichTextBox1.SelectionLength = 0 : Clipboard.Clear()
    End Sub
End Class
