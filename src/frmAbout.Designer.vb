<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Lb_name = New System.Windows.Forms.Label
        Me.Lb_ver = New System.Windows.Forms.Label
        Me.Btn_ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lb_name
        '
        Me.Lb_name.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_name.SetBounds(12, 20, 316, 26)
        Me.Lb_name.Name = "Lb_name"
        Me.Lb_name.Text = "ACCESS 课程考试系统客户端"
        Me.Lb_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lb_ver
        '
        Me.Lb_ver.SetBounds(12, 52, 316, 22)
        Me.Lb_ver.Name = "Lb_ver"
        Me.Lb_ver.Text = "版本:V2.0.141030"
        Me.Lb_ver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_ok
        '
        Me.Btn_ok.SetBounds(125, 86, 90, 28)
        Me.Btn_ok.Name = "Btn_ok"
        Me.Btn_ok.Text = "确定(&O)"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.Btn_ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 126)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Lb_name, Me.Lb_ver, Me.Btn_ok})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于 ACCESS 课程考试系统"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lb_name As System.Windows.Forms.Label
    Friend WithEvents Lb_ver As System.Windows.Forms.Label
    Friend WithEvents Btn_ok As System.Windows.Forms.Button
End Class
