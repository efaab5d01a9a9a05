' A student registration form. On load it fills the grade, department and class tables into one
' DataSet, links them with relations, and chains binding sources so each combo box lists only rows
' under the selection above it. Saving checks the registration password and non-empty ID and name,
' then asks for confirmation. It inserts the student only when the ID is not already in the table.
' Every non-success outcome puts its message in Str1 and ends at line1.
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.Office.Interop.Access
Imports Microsoft.Office.Interop.Access.Dao
Public Class KS_StuEditP

    Dim KsCmd As SqlCommand
    Dim MyRd As SqlDataReader
    Public xh As String
    Dim Str1 As String
    Dim DS As New DataSet

    Private Sub KS_StuEditP_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub KS_StuEditP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error from the fills or the relation setup moves on to the next statement, so the
        ' combo boxes may open with fewer or no rows.
        On Error Resume Next
        Dim adp As New SqlDataAdapter
        With adp
            .SelectCommand = New SqlCommand("Select * from grade", KSDLConn)
            .Fill(DS, "grade")
            .SelectCommand = New SqlCommand("Select * from depart", KSDLConn)
            .Fill(DS, "depart")
            .SelectCommand = New SqlCommand("Select * from class", KSDLConn)
            .Fill(DS, "class")
        End With

        ' These relations are what the "gra_dep" and "dep_cla" data members below refer to by
        ' name.
        DS.Relations.Add("gra_dep", DS.Tables("grade").Columns("grade_ID"), DS.Tables("depart").Columns("grade_ID"))
        DS.Relations.Add("dep_cla", DS.Tables("depart").Columns("depart_ID"), DS.Tables("class").Columns("depart_ID"))

        Dim gbag As New BindingSource
        Dim gdep As New BindingSource
        Dim gcla As New BindingSource

        gbag.DataSource = DS
        gbag.DataMember = "grade"

        ' Binding to a relation name through the parent BindingSource makes gdep follow gbag's
        ' current grade row. Picking a grade limits the departments to rows with that grade_ID,
        ' and gcla does the same one level down.
        gdep.DataSource = gbag
        gdep.DataMember = "gra_dep"

        gcla.DataSource = gdep
        gcla.DataMember = "dep_cla"

        CB_grade.DataSource = gbag
        CB_grade.DisplayMember = "gradeName"
        CB_grade.ValueMember = "grade_ID"

        CB_depart.DataSource = gdep
        CB_depart.DisplayMember = "departName"
        CB_depart.ValueMember = "depart_ID"

        CB_class.DataSource = gcla
        CB_class.DisplayMember = "className"
        CB_class.ValueMember = "class_ID"


    End Sub

    Private Sub Btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Exit.Click
        Me.Close()
    End Sub

    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim StuXH As String, XM As String ' 定义学号、姓名
        StuXH = Text_xh.Text.Trim    ' 得到学号
        XM = Text_xm.Text.Trim    ' 得到姓名
        ' The password is checked first, so a wrong password reports only that message, even when
        ' other fields are empty.
        If Text_pass.Text.Trim <> KS_Login.Reg_Pass Then
            Str1 = "注册密码不正确！"
            GoTo line1
        End If
        If StuXH.Length <= 0 OrElse XM.Length <= 0 Then      ' 对是否输入学号或姓名进行检查
            Str1 = "学号和姓名填写不完整，不能进行注册！"
            GoTo line1
        End If
        If MessageBox.Show("是否注册考生信息？" & vbCrLf & vbCrLf & "学号：" & StuXH & vbCrLf & "姓名：" & XM & vbCrLf & "年级：" & CB_grade.Text & vbCrLf & "院系：" & CB_depart.Text & vbCrLf & "班级：" & CB_class.Text, "注册考生信息", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Try
                KsCmd = New SqlCommand("Select xh from student Where xh = @xh", KSDLConn)
                KsCmd.Parameters.AddWithValue("@xh", StuXH)
                KSDLConn.Open()
                ' ExecuteScalar returns Nothing when no row matches, so only an unseen ID is
                ' inserted.
                If KsCmd.ExecuteScalar Is Nothing Then
                    KsCmd = New SqlCommand("INSERT INTO student (xh,xm,class_ID) VALUES(@xh,@xm,@class_ID)", KSDLConn)
                    KsCmd.Parameters.AddWithValue("@xh", StuXH)
                    KsCmd.Parameters.AddWithValue("@xm", XM)
                    ' Appending "" turns a Nothing SelectedValue, such as from an empty class
                    ' list, into an empty string.
                    KsCmd.Parameters.AddWithValue("@class_ID", Me.CB_class.SelectedValue & "")
                    KsCmd.ExecuteNonQuery()
                    Str1 = StuXH & "考生信息注册成功！"
                    KSDLConn.Close()
                    KS_Login.Text_XH.Text = StuXH
                    ' Exit Sub skips line1 so no second message box appears.
                    MessageBox.Show(Str1) : Me.Close() : Exit Sub
                Else
                    Str1 = StuXH & " 学号已经存在，无需进行注册！"
                End If
            Catch ex As Exception
                Str1 = "考生信息注册失败！" & ex.Message
            Finally
                KSDLConn.Close()
            End Try
        Else
            ' Answering No leaves without any message.
            Exit Sub
        End If
line1:
        MessageBox.Show(Str1)

    End Sub
End Class
