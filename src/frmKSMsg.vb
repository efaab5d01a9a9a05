''' <summary>
''' Small control form whose buttons show or hide the KS_VB form and call its KSQuit method.
''' </summary>
Friend Class frmKSMsg

    Private Sub btn_show_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_show.Click
        ' The caption itself holds the toggle state: the show caption displays KS_VB and switches
        ' to the hide caption, and the reverse.
        If btn_show.Text = "显示窗口" Then
            btn_show.Text = "隐藏窗口"
            My.Forms.KS_VB.Show()
        Else
            btn_show.Text = "显示窗口"
            My.Forms.KS_VB.Hide()
        End If
    End Sub

    Private Sub Btn_over_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_over.Click
        My.Forms.KS_VB.KSQuit()
    End Sub
End Class
