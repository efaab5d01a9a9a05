' Runs the fill-in-the-blank answering window: one toggle-style button per row of the "fill" table
' lets the examinee jump to any question, and First/Prev/Next/Last step through them. Each move
' follows the same order: Fill_Save writes the current row's changed answer boxes to examHisF,
' then N changes and Display_Fill loads the new row's stem and answers. N and foundRow are shared
' by both methods, so foundRow must still be the row on screen when Fill_Save runs. Closing the
' form saves once more before the other windows are restored.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Friend Class KS_Fill
	Inherits System.Windows.Forms.Form
	Dim i As Integer
	Dim N As Integer
	Dim Str1 As String
    ''' <summary>
    ''' Buttons live at indices 1 to Fill_ZN, each matching row index plus one; index 0 is left
    ''' empty.
    ''' </summary>
    Dim ROption1(40) As RadioButton
    Dim CHKCmd As SqlCommand
    Dim foundRow As DataRow
    Private Sub KS_Fill_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ROption As RadioButton
        On Error Resume Next
        Text = "ACCESS 课程考试系统" & Space(4) & "姓名：" & XM & "  学号：" & ZKZH
        '生成动态单选按钮及标题
        For i = 1 To Fill_ZN
            ROption1(i) = New RadioButton
            ROption = ROption1(i)
            ROption.Name = "ROption1_" & i
            ROption.Text = i
            ROption.Tag = i
            ROption.TextAlign = ContentAlignment.MiddleCenter
            ROption.Font = New System.Drawing.Font("宋体", 9, FontStyle.Bold, GraphicsUnit.Point)
            ROption.ForeColor = System.Drawing.Color.Yellow
            ROption.Cursor = System.Windows.Forms.Cursors.Hand
            ROption.Appearance = Appearance.Button
            ' Each button is 28 pixels wide and placed 29 apart: question 1 at x=2, question 2 at
            ' x=31, question 3 at x=60.
            ROption.SetBounds(i * 29 - 27, 12, 28, 20)
            ' Blue marks a question whose first answer already holds text, and red one that is
            ' still blank; Fill_Save repaints the button the same way after a successful write.
            ROption.BackColor = IIf(DS_TK.Tables.Item("fill").Rows(i - 1).Item("fill_au1").ToString.Length > 0, System.Drawing.Color.Blue, Color.Red)
            AddHandler ROption.Click, AddressOf ROption1_Click
            GroupBox1.Controls.Add(ROption1(i))
            ROption = Nothing
        Next i
        ' Display_Fill reads foundRow from N, so N must be set first.
        N = 1
        Display_Fill()
    End Sub
    Private Sub ROption1_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        Dim clickRdo As RadioButton = sender
        ' With button appearance the click has already checked the button. Fill_Save must run
        ' while N and foundRow still point at the old question, before N takes the new number from
        ' Tag.
        If clickRdo.Checked Then
            Fill_Save()
            N = clickRdo.Tag
            Display_Fill()
        End If
    End Sub
    Public Sub Display_Fill()
        foundRow = DS_TK.Tables.Item("fill").Rows(N - 1)
        Try
            RichTextBox1.Rtf = unZip(foundRow("fill_tmz"))
            RichTextBox1.SelectionStart = 0
            ' Writing into an empty selection at position 0 inserts the number prefix, for example
            ' "3. " before the stem of question 3.
            RichTextBox1.SelectedText = N & ". "
        Catch ex As Exception
            Str1 = foundRow("fill_no") & " 不能显示题干！"
            MessageBox.Show(Str1)
            RichTextBox1.Text = Str1
        End Try
        Text_UA1.Text = foundRow("fill_au1") & ""
        ' fill_num gives the number of blanks: 1 shows only the first box, 2 adds the second, and
        ' 3 or more shows all three. Hidden boxes are emptied so Fill_Save sees them as blank.
        If foundRow("fill_num") > 2 Then
            Text_UA3.Visible = True
            Text_UA3.Text = foundRow("fill_au3") & ""
            Lb_UA3.Visible = True
        Else
            Text_UA3.Visible = False
            Text_UA3.Text = ""
            Lb_UA3.Visible = False
        End If
        If foundRow("fill_num") > 1 Then
            Text_UA2.Visible = True
            Text_UA2.Text = foundRow("fill_au2") & ""
            Lb_UA2.Visible = True
        Else
            Text_UA2.Visible = False
            Text_UA2.Text = ""
            Lb_UA2.Visible = False
        End If
        ' Checking in code does not raise Click, so this moves the highlight without a further
        ' save.
        ROption1(N).Checked = True
        Cmd_First.Enabled = True
        Cmd_Next.Enabled = True
        Cmd_Prev.Enabled = True
        Cmd_Last.Enabled = True
        ' At question 1 the backward buttons are off, and at Fill_ZN the forward ones are off;
        ' with a single question all four end up disabled.
        If N = 1 Then
            Cmd_First.Enabled = False
            Cmd_Prev.Enabled = False
        End If
        If N = Fill_ZN Then
            Cmd_Next.Enabled = False
            Cmd_Last.Enabled = False
        End If
    End Sub
    '控制窗口不能用Alt+F4关闭
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = (System.Windows.Forms.Keys.F4 Or System.Windows.Forms.Keys.Alt) Then
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub KS_Fill_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the answers of the question on screen before the other windows are re-enabled and
        ' closed.
        Fill_Save()
        KS_VB.Enabled = True
        KS_Face.Close()
        KS_Face.Dispose()
        Me.Dispose()
    End Sub
    Private Sub Fill_Save()
        Dim YES As Boolean = False
        Dim au As Object, au2 As Object, au3 As Object
        ' Snapshot of the row taken before its answers are overwritten, used for the rollback if
        ' the write fails.
        Dim Saved() As Object = foundRow.ItemArray
        Str1 = ""
        CHKCmd = New SqlCommand()
        au = Text_UA1.Text.Trim
        ' Appending an empty string turns DBNull into "", so a null field and an empty box count
        ' as unchanged.
        If foundRow("fill_au1") & "" <> au Then
            foundRow("fill_au1") = au
            YES = True
            Str1 = "fill_au1=@au1,"
            CHKCmd.Parameters.AddWithValue("@au1", au)
        End If
        au2 = Text_UA2.Text.Trim
        If foundRow("fill_au2") & "" <> au2 Then
            foundRow("fill_au2") = au2
            YES = True
            Str1 = Str1 & "fill_au2=@au2,"
            CHKCmd.Parameters.AddWithValue("@au2", au2)
        End If
        au3 = Text_UA3.Text.Trim
        If foundRow("fill_au3") & "" <> au3 Then
            foundRow("fill_au3") = au3
            YES = True
            Str1 = Str1 & "fill_au3=@au3,"
            CHKCmd.Parameters.AddWithValue("@au3", au3)
        End If
        If YES Then
            ' Drops the trailing comma: with the first and third answers changed,
            ' "fill_au1=@au1,fill_au3=@au3," becomes "fill_au1=@au1,fill_au3=@au3".
            Str1 = Str1.Substring(0, Str1.Length - 1)
            ' Only the changed columns are written, each through a parameter added above, and the
            ' row is picked by its ID.
            CHKCmd.CommandText = "update examHisF Set " & Str1 & " where ID=@ID"
            CHKCmd.Parameters.AddWithValue("@ID", foundRow("ID"))
            CHKCmd.Connection = KSDLConn
            Try
                KSDLConn.Open()
                CHKCmd.ExecuteNonQuery()
                ROption1(N).BackColor = IIf(au.Length > 0, System.Drawing.Color.Blue, Color.Red)
            Catch ex As Exception
                ' The cached row goes back to what the database holds, so the answers are sent again.
                foundRow.ItemArray = Saved
                MessageBox.Show("第 " & N & " 题的答案没有保存，请重新填写！", "保存答案失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                KSDLConn.Close()
            End Try
        End If
    End Sub
        Private Sub Text_UA1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_UA1.GotFocus
            ' Entering the box places the caret without selecting its existing text.
            Text_UA1.SelectionLength = 0
        End Sub

    Private Sub Text_UA1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_UA1.KeyPress
        ' Character code 39, the single quote, is swallowed so it never reaches the first answer
        ' box.
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub Cmd_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_First.Click
        Fill_Save()
        N = 1
        Display_Fill()
        Cmd_First.Enabled = False
    End Sub
    Private Sub Cmd_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Next.Click
        Fill_Save()
        ' At the last question the save still runs; only the move is skipped.
        If N >= Fill_ZN Then Exit Sub
        N = N + 1
        Display_Fill()
    End Sub
    Private Sub Cmd_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Prev.Click
        Fill_Save()
        If N <= 1 Then Exit Sub
        N = N - 1
        Display_Fill()
    End Sub
    Private Sub Cmd_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Last.Click
        Fill_Save()
        N = Fill_ZN
        Display_Fill()
    End Sub
    Private Sub Cmd_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Exit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears any selection in the stem and empties the clipboard whenever the selection changes or
    ''' focus leaves the box or the form.
    ''' </summary>
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.Leave, RichTextBox1.SelectionChanged, MyBase.Leave
        On Error Resume Next
        RichTextBox1.SelectionLength = 0
        Clipboard.Clear()
    End Sub
End Class
