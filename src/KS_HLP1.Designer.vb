<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_HLP1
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
        Me.Lb_title = New System.Windows.Forms.Label
        Me.Lb_note = New System.Windows.Forms.Label
        Me.Lb_xm = New System.Windows.Forms.Label
        Me.Lb_mode = New System.Windows.Forms.Label
        Me.Lb_time = New System.Windows.Forms.Label
        Me.Lb_path = New System.Windows.Forms.Label
        Me.Btn_start = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lb_title
        '
        Me.Lb_title.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_title.SetBounds(12, 12, 476, 30)
        Me.Lb_title.Name = "Lb_title"
        Me.Lb_title.Text = "考 试 须 知"
        Me.Lb_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lb_note
        '
        Me.Lb_note.SetBounds(24, 50, 452, 60)
        Me.Lb_note.Name = "Lb_note"
        Me.Lb_note.Text = "从【答题】菜单选择题型答题；操作题在考生文件夹中的 Access 文件里完成，完成后关闭 Access 窗口。到交卷时间后点击【交卷】结束考试。"
        '
        'Lb_xm
        '
        Me.Lb_xm.SetBounds(24, 116, 452, 22)
        Me.Lb_xm.Name = "Lb_xm"
        '
        'Lb_mode
        '
        Me.Lb_mode.SetBounds(24, 140, 452, 22)
        Me.Lb_mode.Name = "Lb_mode"
        '
        'Lb_time
        '
        Me.Lb_time.SetBounds(24, 164, 452, 22)
        Me.Lb_time.Name = "Lb_time"
        '
        'Lb_path
        '
        Me.Lb_path.SetBounds(24, 188, 452, 22)
        Me.Lb_path.Name = "Lb_path"
        '
        'Btn_start
        '
        Me.Btn_start.SetBounds(190, 220, 120, 28)
        Me.Btn_start.Name = "Btn_start"
        Me.Btn_start.Text = "开始考试(&S)"
        '
        'KS_HLP1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 290)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Lb_title, Me.Lb_note, Me.Lb_xm, Me.Lb_mode, Me.Lb_time, Me.Lb_path, Me.Btn_start})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "KS_HLP1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACCESS 课程考试系统 考试须知"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lb_title As System.Windows.Forms.Label
    Friend WithEvents Lb_note As System.Windows.Forms.Label
    Friend WithEvents Lb_xm As System.Windows.Forms.Label
    Friend WithEvents Lb_mode As System.Windows.Forms.Label
    Friend WithEvents Lb_time As System.Windows.Forms.Label
    Friend WithEvents Lb_path As System.Windows.Forms.Label
    Friend WithEvents Btn_start As System.Windows.Forms.Button
End Class
