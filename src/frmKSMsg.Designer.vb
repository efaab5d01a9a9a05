<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKSMsg
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKSMsg))
        Me.btn_show = New System.Windows.Forms.Button
        Me.Lb_xh = New System.Windows.Forms.Label
        Me.Lb_time = New System.Windows.Forms.Label
        Me.Btn_over = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn_show
        '
        Me.btn_show.BackColor = System.Drawing.SystemColors.Control
        Me.btn_show.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_show.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_show.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_show.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_show.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_show.Image = CType(resources.GetObject("btn_show.Image"), System.Drawing.Image)
        Me.btn_show.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_show.Location = New System.Drawing.Point(1, 1)
        Me.btn_show.Name = "btn_show"
        Me.btn_show.Size = New System.Drawing.Size(91, 24)
        Me.btn_show.TabIndex = 2
        Me.btn_show.Text = "隐藏窗口"
        Me.btn_show.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_show.UseVisualStyleBackColor = False
        '
        'Lb_xh
        '
        Me.Lb_xh.BackColor = System.Drawing.SystemColors.Control
        Me.Lb_xh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb_xh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_xh.Image = CType(resources.GetObject("Lb_xh.Image"), System.Drawing.Image)
        Me.Lb_xh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lb_xh.Location = New System.Drawing.Point(94, 2)
        Me.Lb_xh.Name = "Lb_xh"
        Me.Lb_xh.Size = New System.Drawing.Size(258, 23)
        Me.Lb_xh.TabIndex = 3
        Me.Lb_xh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lb_time
        '
        Me.Lb_time.BackColor = System.Drawing.SystemColors.Control
        Me.Lb_time.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb_time.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_time.Image = CType(resources.GetObject("Lb_time.Image"), System.Drawing.Image)
        Me.Lb_time.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lb_time.Location = New System.Drawing.Point(353, 2)
        Me.Lb_time.Name = "Lb_time"
        Me.Lb_time.Size = New System.Drawing.Size(103, 23)
        Me.Lb_time.TabIndex = 4
        Me.Lb_time.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_over
        '
        Me.Btn_over.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_over.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_over.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_over.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_over.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_over.Image = CType(resources.GetObject("Btn_over.Image"), System.Drawing.Image)
        Me.Btn_over.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_over.Location = New System.Drawing.Point(457, 1)
        Me.Btn_over.Name = "Btn_over"
        Me.Btn_over.Size = New System.Drawing.Size(91, 24)
        Me.Btn_over.TabIndex = 5
        Me.Btn_over.Text = "  交 卷"
        Me.Btn_over.UseVisualStyleBackColor = False
        '
        'frmKSMsg
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(549, 26)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_over)
        Me.Controls.Add(Me.Lb_time)
        Me.Controls.Add(Me.Lb_xh)
        Me.Controls.Add(Me.btn_show)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(170, 0)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(555, 28)
        Me.MinimizeBox = False
        Me.Name = "frmKSMsg"
        Me.Opacity = 0.9
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_show As System.Windows.Forms.Button
    Friend WithEvents Lb_xh As System.Windows.Forms.Label
    Friend WithEvents Lb_time As System.Windows.Forms.Label
    Friend WithEvents Btn_over As System.Windows.Forms.Button
End Class
