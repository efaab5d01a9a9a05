''' <summary>
''' The exam notice shown after login: who sits the exam, in which mode, for how long and where
''' the exam folder is. 开始考试 shows KS_VB with the floating bar frmKSMsg and closes the notice.
''' </summary>
Friend Class KS_HLP1

    Private Sub KS_HLP1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lb_xm.Text = "考生姓名：" & XM & "    学号：" & ZKZH
        Lb_mode.Text = "考试模式：" & IIf(KS_CS = "1", "自由练习模式", "正式考试模式")
        Lb_time.Text = "考试时间：" & KS_Time \ 60 & " 分钟"
        Lb_path.Text = "考生文件夹：" & KS_Path
    End Sub

    Private Sub Btn_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_start.Click
        KS_VB.Show()
        frmKSMsg.Show()
        Me.Close()
    End Sub
End Class
