' Runs the exam window for the ACCESS course test. On load it shows the candidate's details and
' enables only the question types flagged in KS_TM, and the radio buttons show a question's text
' through Display_INTE. Timer1 counts down: every tenth tick it writes the elapsed count to
' examHisM, and every thirtieth it reloads DeTime and uploads any Access answer file whose write
' time has moved on. KSQuit and a countdown reaching zero both lead to KSOver, which sets state 6
' in KS_STATE and the database, so FormClosing no longer refuses the close. Menu items open the
' choice, fill and judge dialogs, or start Access on one of the three files in KS_opFN.
Partial Class KS_VB
    Dim i As Integer
    Dim Str1 As String
    '定义ADO命令
    Dim KSCmd As New SqlClient.SqlCommand
    '定义ADO记录集
    Dim KSRd As SqlClient.SqlDataReader
    Dim foundRow As DataRow
    Dim DByte As Byte()
    Dim Prm As New SqlClient.SqlParameter
    ''' <summary>
    ''' Scratch copy in the exam folder: each upload first copies the answer file here, so zipB
    ''' reads this copy rather than the file itself.
    ''' </summary>
    Dim FD As String = KS_Path + "\ac.tmp"
    ''' <summary>
    ''' The write time last uploaded for each of the three Access files, with index 0 to 2 matching
    ''' KS_opFN and KS_opID; each starts at Date's default value, so the first check uploads any
    ''' file that exists.
    ''' </summary>
    Dim FT(2) As Date
    Dim FT0 As Date
    Dim m As Integer

    Private Sub KS_VB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        frmKSMsg.Lb_xh.Text = "   " & ZKZH & " " & XM
        Lb_kspath.Text = KS_Path.ToUpper
        ' Any KS_CS other than "1" is labelled as the formal exam, while the menu handlers show
        ' KS_Face only when KS_CS is "0".
        Str1 = IIf(KS_CS = "1", "（自由练习模式）", "（正式考试模式）")
        Me.Text = "ACCESS课程考试系统" & Str1 & "  姓名：" & XM & " 学号：" & ZKZH

        ' KS_TM is read from index 1 to 6: 1 to 3 for choice, fill and judge, and 4 to 6 for the
        ' three Access tasks; the timer tests KS_TM(m + 4) using the same layout.
        RadioButton1.Enabled = KS_TM(1)
        RadioButton2.Enabled = KS_TM(2)
        RadioButton3.Enabled = KS_TM(3)
        RadioButton4.Enabled = KS_TM(4)
        RadioButton5.Enabled = KS_TM(5)
        RadioButton6.Enabled = KS_TM(6)
        MNU_CHOICE.Visible = KS_TM(1)
        MNU_FILL.Visible = KS_TM(2)
        MNU_JUD.Visible = KS_TM(3)
        MNU_AC1.Visible = KS_TM(4)
        MNU_AC2.Visible = KS_TM(5)
        MNU_AC3.Visible = KS_TM(6)

        ' KS_Time is a count of seconds added to midnight, so 5400 shows as the time 1:30:00 in
        ' the current culture's format.
        frmKSMsg.Lb_time.Text = "   " & DateAdd("s", KS_Time, #12:00:00 AM#)
    End Sub

    Public Sub KS_VB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window stays open until handed in (6); Mono grades (8) inside KSOver's KS_Over.Show,
        ' before its Me.Close.
        If KS_STATE <> "6" AndAlso KS_STATE <> "8" Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub KS_VB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Dispose()
    End Sub

    Public Sub MNU_ABOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ABOUT.Click
        frmAbout.ShowDialog()
    End Sub

    Public Sub MNU_CHOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CHOICE.Click
        If KS_CS = "0" Then KS_Face.Show()
        KS_CHK.ShowDialog()
    End Sub

    Public Sub MNU_FILL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_FILL.Click
        If KS_CS = "0" Then KS_Face.Show()
        KS_Fill.ShowDialog()
    End Sub

    Private Sub MNU_JUD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_JUD.Click
        If KS_CS = "0" Then KS_Face.Show()
        KS_JUD.ShowDialog()
    End Sub

    Public Sub MNU_Over_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Over.Click
        KSQuit()
    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        'Db 考试时间倒计时
        On Error Resume Next
        ' Both counters move by one each tick, so their sum stays fixed until the thirty-tick
        ' refresh recomputes KS_Time.
        KS_YTime = KS_YTime + 1
        KS_Time = KS_Time - 1
        frmKSMsg.Lb_time.Text = "   " & DateAdd("s", KS_Time, #12:00:00 AM#)

        If KS_YTime Mod 10 = 0 Then
            '自动保存
            KSCmd = New SqlClient.SqlCommand("Update examHisM Set RSJ=" & KS_YTime & ",LastTime=GetDate() Where HisID=@HisID", KSDLConn)
            KSCmd.Parameters.AddWithValue("@HisID", HisID)
            ' The connection opens here and closes only after the optional thirty-tick block, so
            ' both commands share one open connection.
            KSDLConn.Open()
            KSCmd.ExecuteNonQuery()
            ' Every multiple of 30 is also a multiple of 10, so this block always runs while the
            ' connection is open.
            If KS_YTime Mod 30 = 0 Then
                KSCmd = New SqlClient.SqlCommand("Select DeTime from examHisM Where HisID=@HisID", KSDLConn)
                KSCmd.Parameters.AddWithValue("@HisID", HisID)
                KS_DeTime = KSCmd.ExecuteScalar
                ' Remaining time is rebuilt from minutes: with KSTime 90, KS_DeTime 5 and 600
                ' ticks gone, KS_Time becomes (90+5)*60-600 = 5100, so a changed DeTime in
                ' examHisM reaches the countdown at the next check.
                KS_Time = (KSTime + KS_DeTime) * 60 - KS_YTime

                For m = 0 To 2
                    ' m runs from 0 to 2 over the files, offset by 4 into KS_TM; a file is checked
                    ' only when its task is enabled and the file exists.
                    If KS_TM(m + 4) AndAlso System.IO.File.Exists(KS_opFN(m)) Then
                        FT0 = System.IO.File.GetLastWriteTime(KS_opFN(m))
                        ' Only a write time later than the last uploaded one triggers an upload,
                        ' so an unchanged file costs just a read of its time.
                        If FT0 > FT(m) Then
                            ' Err is cleared so the checks below see only errors from this file's
                            ' copy, zipB and parameter steps, not one left from earlier in the
                            ' tick.
                            Err.Clear()
                            System.IO.File.Copy(KS_opFN(m), FD, True)
                            DByte = zipB(FD)
                            KSCmd = New SqlClient.SqlCommand("update examHisP SET op_ufile = @FileData WHERE ID=@ID", KSDLConn)
                            Prm = New SqlClient.SqlParameter("@FileData", SqlDbType.VarBinary, DByte.Length, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Current, DByte)
                            KSCmd.Parameters.Add(Prm)
                            KSCmd.Parameters.AddWithValue("@ID", KS_opID(m))
                            ' Only a file that was copied and packed goes up, and FT(m) moves on only
                            ' when it went up, so a failed upload is tried again at the next check.
                            If Err.Number = 0 Then KSCmd.ExecuteNonQuery()
                            If Err.Number = 0 Then FT(m) = FT0
                        End If
                    End If
                Next
            End If
            KSDLConn.Close()
        End If

        ' This fires only when KS_Time equals 300 exactly, so a recompute that jumps over 300
        ' skips the warning.
        If KS_Time = 300 Then
            MessageBox.Show("考试还剩余 5 分钟，请及时保存操作的文件以免影响考试成绩！", "考试时间提醒", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Using <= ends the exam even when a recompute drops KS_Time below zero.
        If KS_Time <= 0 Then KSOver()
    End Sub


    Private Sub Display_INTE(ByRef i1 As Integer)
        ' The row is found by primary key KS_TNO(i1) in the op table; tags above 3 read packed RTF
        ' from op_tmz, and lower ones read plain text from tm.
        foundRow = DS_TK.Tables("op").Rows.Find(KS_TNO(i1))
        If i1 > 3 Then
            Try
                ' A null field or text that is not valid RTF falls to the message naming op_no.
                RichTextBox1.Rtf = unZip(foundRow.Item("op_tmz"))
            Catch ex As Exception
                Str1 = foundRow.Item("op_no") & " 不能显示题干！"
                RichTextBox1.Text = Str1
                MessageBox.Show(Str1)
            End Try
        Else
            RichTextBox1.Text = foundRow.Item("tm")
        End If
    End Sub

    Public Sub KSQuit()
        ' Handing in works only once elapsed ticks exceed KS_OTime: with KS_OTime 1800 it is
        ' allowed from tick 1801, and the confirmation defaults to No.
        If KS_YTime > KS_OTime Then
            If MessageBox.Show("交卷后考试结束！是否真的交卷？ 确认交卷前请关闭打开的 MS Access 窗口！", "提交试卷", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then KSOver()
        Else
            MessageBox.Show("未到交卷时间，不能进行交卷！", "交卷时间未到", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public Sub KSOver()
        '交卷处理子程序
        On Error Resume Next
        Timer1.Enabled = False
        KS_CHK.Dispose()
        KS_Fill.Dispose()
        ' This is set before the database write, so a failed write still leaves FormClosing
        ' allowing the later Me.Close.
        KS_STATE = "6"
        frmKSMsg.Close()
        KSCmd = New SqlClient.SqlCommand("Update examHisM Set STATE='6' Where HisID=@HisID", KSDLConn)
        KSCmd.Parameters.AddWithValue("@HisID", HisID)
        KSDLConn.Open()
        KSCmd.ExecuteNonQuery()
        KSDLConn.Close()
        ' The form is hidden before KS_Over shows and closed after it, and FormClosed then
        ' disposes it.
        Me.Hide()
        KS_Over.Show()
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton6.CheckedChanged, RadioButton5.CheckedChanged, RadioButton4.CheckedChanged, RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        Dim radio As RadioButton
        radio = sender
        ' Tag is converted to Integer for the ByRef call, so each radio button's Tag must hold a
        ' whole number.
        Display_INTE(radio.Tag)
    End Sub

    Private Sub Label1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lb_kspath.DoubleClick, Label1.DoubleClick
        ' The quotes keep a folder path with spaces as one argument to explorer.
        Process.Start("explorer.exe", """" & KS_Path & """")
    End Sub

    Private Sub MNU_AC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_AC1.Click
        Dim myAccess As Microsoft.Office.Interop.Access.Application
        myAccess = New Microsoft.Office.Interop.Access.Application
        ' The new Access window is visible before the file check, so when the file is missing it
        ' stays open and empty.
        myAccess.Visible = True
        myAccess.AutomationSecurity = Microsoft.Office.Core.MsoAutomationSecurity.msoAutomationSecurityLow

        If System.IO.File.Exists(KS_opFN(0)) Then
            ' Index 0 of KS_opFN matches MNU_AC1, KS_TM(4) and the timer's upload for m = 0.
            myAccess.OpenCurrentDatabase(KS_opFN(0))
            myAccess = Nothing
        Else
            MessageBox.Show(KS_opFN(0) & " 文件不存在！如果已误删除，请从BAK文件夹中拷贝出来。", "ACCESS题目文件丢失", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MNU_AC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_AC2.Click
        Dim myAccess As Microsoft.Office.Interop.Access.Application
        myAccess = New Microsoft.Office.Interop.Access.Application
        myAccess.Visible = True
        myAccess.AutomationSecurity = Microsoft.Office.Core.MsoAutomationSecurity.msoAutomationSecurityLow

        If System.IO.File.Exists(KS_opFN(1)) Then
            ' Index 1 matches KS_TM(5) and the timer's upload for m = 1.
            myAccess.OpenCurrentDatabase(KS_opFN(1))
            myAccess = Nothing
        Else
            MessageBox.Show(KS_opFN(1) & " 文件不存在！如果已误删除，请从BAK文件夹中拷贝出来。", "ACCESS题目文件丢失", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MNU_AC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_AC3.Click
        Dim myAccess As Microsoft.Office.Interop.Access.Application
        myAccess = New Microsoft.Office.Interop.Access.Application
        myAccess.Visible = True
        myAccess.AutomationSecurity = Microsoft.Office.Core.MsoAutomationSecurity.msoAutomationSecurityLow

        If System.IO.File.Exists(KS_opFN(2)) Then
            ' Index 2 matches KS_TM(6) and the timer's upload for m = 2.
            myAccess.OpenCurrentDatabase(KS_opFN(2))
            myAccess = Nothing
        Else
            MessageBox.Show(KS_opFN(2) & " 文件不存在！如果已误删除，请从BAK文件夹中拷贝出来。", "ACCESS题目文件丢失", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub RichTextBox1_SelectionChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        ' Every selection is collapsed to zero length, so no part of the question text can be
        ' selected.
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub DjksHlp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DjksHlp.Click
        Try
            ' The .chm opens through its file association; when that throws Win32Exception, the
            ' quoted path is passed to xdg-open instead.
            Process.Start(Application.StartupPath & "\ACCESSKS.chm")
        Catch ex As ComponentModel.Win32Exception
            'Mono 6.8 does not hand a document to xdg-open by itself, so the file goes to it here.
            Process.Start("xdg-open", """" & IO.Path.Combine(Application.StartupPath, "ACCESSKS.chm") & """")
        End Try

    End Sub
End Class
