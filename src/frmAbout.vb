''' <summary>
''' 关于: the program's name and version, as the login window shows them.
''' </summary>
Friend Class frmAbout

    Private Sub Btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ok.Click
        Me.Close()
    End Sub
End Class
