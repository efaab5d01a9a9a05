''' <summary>
''' Steps through the rows of the "jud" table in DS_TK one question at a time. Each question's stem
''' goes in a rich text box, with two answer radio buttons and a strip of numbered buttons, one per
''' question. The shared index N picks the row: Load builds the controls and shows row 1, and every
''' navigation path sets N before calling Display_Jud. Choosing an answer writes it to examHisJ by
''' the row's ID, then copies it into the cached row. Alt+F4 is swallowed, and closing re-enables
''' KS_VB and closes KS_Face.
''' </summary>
Public Class KS_JUD
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Returning True marks Alt+F4 as handled, so the form cannot be closed with it; every
        ' other key takes the normal path.
        If keyData = (Keys.Alt Or Keys.F4) Then
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Dim i As Integer, j As Integer, N As Integer, Str1 As String
    ''' <summary>
    ''' These arrays are used from index 1 up, leaving element 0 empty; ROption2 has slots for
    ''' question numbers 1 to 40.
    ''' </summary>
    Dim Ans_X(2) As String, ROption1(2) As RadioButton, ROption2(40) As RadioButton
    Dim CHKCmd As System.Data.SqlClient.SqlCommand

    Private Sub KS_JUD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Show()
        Text = "ACCESS 课程考试系统    姓名：" & XM & "  学号：" & ZKZH

        Ans_X(1) = "× 错误"
        Ans_X(2) = "√ 正确"

        For i = 1 To 2
            ROption1(i) = New RadioButton
            With ROption1(i)
                .Name = "ROption1_" & i
                .Text = Ans_X(i)
                ' The Tag makes the "wrong" button store 0 and the "right" button store 1; these
                ' are the values saved to jud_au and mapped back to a button in Display_Jud.
                .Tag = i - 1
                .TextAlign = ContentAlignment.MiddleLeft
                .Cursor = Cursors.Hand
                .Font = New Font("宋体", 13, FontStyle.Bold, GraphicsUnit.Point)
                .SetBounds(i * 220 - 80, 6, 120, 40)
                .BackColor = Color.Transparent
                AddHandler .Click, AddressOf ROption1_Click
            End With
            Panel2.Controls.Add(ROption1(i))
        Next i

        ' Button i stands for table row i - 1. Red marks a DBNull jud_au and blue a stored answer.
        ' The left edge i * 29 - 27 puts button 1 at 2 and button 2 at 31.
        For i = 1 To Jud_ZN
            ROption2(i) = New RadioButton
            With ROption2(i)
                .Name = "ROption2_" & i
                .Text = i
                .Tag = i
                .TextAlign = ContentAlignment.MiddleCenter
                .Font = New Font("宋体", 9, FontStyle.Bold, GraphicsUnit.Point)
                .ForeColor = Color.Yellow
                .Cursor = Cursors.Hand
                .Appearance = Appearance.Button
                .SetBounds(i * 29 - 27, 12, 28, 20)
                .BackColor = IIf(IsDBNull(DS_TK.Tables("jud").Rows(i - 1)("jud_au")), Color.Red, Color.Blue)
                AddHandler .Click, AddressOf ROption2_Click
            End With
            GroupBox1.Controls.Add(ROption2(i))
        Next i

        N = 1 '首先显示第1道题目
        Display_Jud()

    End Sub

    ''' <summary>
    ''' foundRow is the row Display_Jud last loaded, so the update always targets the question on
    ''' screen. On any error the connection is closed and the user is told question N was not saved.
    ''' The cached row and button colour keep their old state.
    ''' </summary>
    Private Sub ROption1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo SaveErr

        Dim currRadio As RadioButton = sender
        Str1 = currRadio.Tag
        If currRadio.Checked AndAlso Not (Str1 Is Nothing) Then
            CHKCmd = New System.Data.SqlClient.SqlCommand("update examHisJ set jud_au=@jud_au where ID=@ID", KSDLConn)
            CHKCmd.Parameters.AddWithValue("@jud_au", Str1)
            CHKCmd.Parameters.AddWithValue("@ID", foundRow("ID"))
            KSDLConn.Open()
            CHKCmd.ExecuteNonQuery()
            KSDLConn.Close()
            ' Once the database holds the choice the cached row is updated as well, so that
            ' revisiting this question shows it.
            foundRow("jud_au") = Str1
            ROption2(N).BackColor = Color.Blue
        End If
        Exit Sub
SaveErr:
        KSDLConn.Close()
        MessageBox.Show("第 " & N & " 题的答案没有保存，请重新选择！", "保存答案失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub ROption2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim currRadio As RadioButton = sender
        If currRadio.Checked Then
            ' The Tag holds the question number, so clicking button 7 sets N to 7.
            N = currRadio.Tag
            Display_Jud()
        End If
    End Sub

    Dim foundRow As DataRow
    Sub Display_Jud()
        ' N is 1-based and rows are 0-based, so question 1 is row 0.
        foundRow = DS_TK.Tables("jud").Rows(N - 1)
        Try

            RichTextBox1.Rtf = unZip(foundRow("jud_tmz"))
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectedText = N & ". "
        Catch ex As Exception
            Str1 = foundRow("jud_no") & " 不能显示题干！"
            MessageBox.Show(Str1)
            RichTextBox1.Text = Str1
        End Try

        ROption1(1).Checked = False
        ROption1(2).Checked = False
        ' Both answers are cleared first so the previous question's choice does not carry over.
        ' Appending "" turns DBNull into an empty string, and a stored 0 or 1 checks ROption1(1)
        ' or ROption1(2).
        If (foundRow("jud_au") & "").Length > 0 Then
            ROption1(CInt(foundRow("jud_au")) + 1).Checked = True
        End If

        Cmd_First.Enabled = True
        Cmd_Next.Enabled = True
        Cmd_Prev.Enabled = True
        Cmd_Last.Enabled = True

        ' Checking this button clears the others in GroupBox1. With one question, both tests pass
        ' and all four navigation buttons are disabled.
        ROption2(N).Checked = True
        If N = 1 Then
            Cmd_First.Enabled = False
            Cmd_Prev.Enabled = False
        End If
        If N = Jud_ZN Then
            Cmd_Last.Enabled = False
            Cmd_Next.Enabled = False
        End If
    End Sub

    Private Sub Cmd_First_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_First.Click
        N = 1
        Display_Jud()

    End Sub

    Private Sub Cmd_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Next.Click
        If N < Jud_ZN Then
            N = N + 1
            Display_Jud()
        End If
    End Sub

    Private Sub Cmd_Prev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Prev.Click
        If N > 1 Then
            N = N - 1
            Display_Jud()
        End If
    End Sub

    Private Sub Cmd_Last_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Last.Click
        N = Jud_ZN
        Display_Jud()
    End Sub

    Private Sub Cmd_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Exit.Click
        Close()
    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Leave, RichTextBox1.SelectionChanged, Me.Leave
        On Error Resume Next
        ' Any selection in the stem is collapsed and the clipboard emptied when the selection
        ' changes or focus leaves.
        Me.RichTextBox1.SelectionLength = 0
        Clipboard.Clear()
    End Sub

    Private Sub KS_JUD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        KS_VB.Enabled = True
        KS_Face.Close()
        KS_Face.Dispose()
        Dispose()
    End Sub

End Class
