<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_Over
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
        Me.Lb_info = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Lb_info
        '
        Me.Lb_info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lb_info.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_info.Name = "Lb_info"
        Me.Lb_info.Text = "已交卷，正在评分，请稍候......"
        Me.Lb_info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KS_Over
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 90)
        Me.ControlBox = False
        Me.Controls.Add(Me.Lb_info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "KS_Over"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACCESS 课程考试系统 评分"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lb_info As System.Windows.Forms.Label
End Class
