<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_Fill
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KS_Fill))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Cmd_Exit = New System.Windows.Forms.Button()
        Me.Cmd_Last = New System.Windows.Forms.Button()
        Me.Cmd_First = New System.Windows.Forms.Button()
        Me.Cmd_Prev = New System.Windows.Forms.Button()
        Me.Cmd_Next = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Text_UA3 = New System.Windows.Forms.TextBox()
        Me.Text_UA2 = New System.Windows.Forms.TextBox()
        Me.Text_UA1 = New System.Windows.Forms.TextBox()
        Me.Lb_UA3 = New System.Windows.Forms.Label()
        Me.Lb_UA2 = New System.Windows.Forms.Label()
        Me.Lb_UA1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Cmd_Exit)
        Me.Panel2.Controls.Add(Me.Cmd_Last)
        Me.Panel2.Controls.Add(Me.Cmd_First)
        Me.Panel2.Controls.Add(Me.Cmd_Prev)
        Me.Panel2.Controls.Add(Me.Cmd_Next)
        Me.Panel2.Location = New System.Drawing.Point(592, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(136, 304)
        Me.Panel2.TabIndex = 26
        '
        'Cmd_Exit
        '
        Me.Cmd_Exit.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Exit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmd_Exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Exit.Image = CType(resources.GetObject("Cmd_Exit.Image"), System.Drawing.Image)
        Me.Cmd_Exit.Location = New System.Drawing.Point(16, 248)
        Me.Cmd_Exit.Name = "Cmd_Exit"
        Me.Cmd_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Exit.Size = New System.Drawing.Size(101, 29)
        Me.Cmd_Exit.TabIndex = 17
        Me.Cmd_Exit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Exit.UseVisualStyleBackColor = False
        '
        'Cmd_Last
        '
        Me.Cmd_Last.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Last.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Last.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmd_Last.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Last.Image = CType(resources.GetObject("Cmd_Last.Image"), System.Drawing.Image)
        Me.Cmd_Last.Location = New System.Drawing.Point(16, 192)
        Me.Cmd_Last.Name = "Cmd_Last"
        Me.Cmd_Last.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Last.Size = New System.Drawing.Size(101, 29)
        Me.Cmd_Last.TabIndex = 16
        Me.Cmd_Last.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Last.UseVisualStyleBackColor = False
        '
        'Cmd_First
        '
        Me.Cmd_First.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_First.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_First.Enabled = False
        Me.Cmd_First.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmd_First.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_First.Image = CType(resources.GetObject("Cmd_First.Image"), System.Drawing.Image)
        Me.Cmd_First.Location = New System.Drawing.Point(16, 24)
        Me.Cmd_First.Name = "Cmd_First"
        Me.Cmd_First.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_First.Size = New System.Drawing.Size(101, 29)
        Me.Cmd_First.TabIndex = 15
        Me.Cmd_First.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_First.UseVisualStyleBackColor = False
        '
        'Cmd_Prev
        '
        Me.Cmd_Prev.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Prev.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Prev.Enabled = False
        Me.Cmd_Prev.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmd_Prev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Prev.Image = CType(resources.GetObject("Cmd_Prev.Image"), System.Drawing.Image)
        Me.Cmd_Prev.Location = New System.Drawing.Point(16, 80)
        Me.Cmd_Prev.Name = "Cmd_Prev"
        Me.Cmd_Prev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Prev.Size = New System.Drawing.Size(101, 29)
        Me.Cmd_Prev.TabIndex = 14
        Me.Cmd_Prev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Prev.UseVisualStyleBackColor = False
        '
        'Cmd_Next
        '
        Me.Cmd_Next.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Next.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Next.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmd_Next.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Next.Image = CType(resources.GetObject("Cmd_Next.Image"), System.Drawing.Image)
        Me.Cmd_Next.Location = New System.Drawing.Point(16, 136)
        Me.Cmd_Next.Name = "Cmd_Next"
        Me.Cmd_Next.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Next.Size = New System.Drawing.Size(101, 29)
        Me.Cmd_Next.TabIndex = 13
        Me.Cmd_Next.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Next.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Text_UA3)
        Me.Panel1.Controls.Add(Me.Text_UA2)
        Me.Panel1.Controls.Add(Me.Text_UA1)
        Me.Panel1.Controls.Add(Me.Lb_UA3)
        Me.Panel1.Controls.Add(Me.Lb_UA2)
        Me.Panel1.Controls.Add(Me.Lb_UA1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 294)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 106)
        Me.Panel1.TabIndex = 25
        '
        'Text_UA3
        '
        Me.Text_UA3.AcceptsReturn = True
        Me.Text_UA3.BackColor = System.Drawing.SystemColors.Window
        Me.Text_UA3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_UA3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_UA3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_UA3.Location = New System.Drawing.Point(54, 74)
        Me.Text_UA3.MaxLength = 0
        Me.Text_UA3.Name = "Text_UA3"
        Me.Text_UA3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_UA3.Size = New System.Drawing.Size(522, 23)
        Me.Text_UA3.TabIndex = 14
        '
        'Text_UA2
        '
        Me.Text_UA2.AcceptsReturn = True
        Me.Text_UA2.BackColor = System.Drawing.SystemColors.Window
        Me.Text_UA2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_UA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_UA2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_UA2.Location = New System.Drawing.Point(54, 48)
        Me.Text_UA2.MaxLength = 0
        Me.Text_UA2.Name = "Text_UA2"
        Me.Text_UA2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_UA2.Size = New System.Drawing.Size(522, 23)
        Me.Text_UA2.TabIndex = 13
        '
        'Text_UA1
        '
        Me.Text_UA1.AcceptsReturn = True
        Me.Text_UA1.BackColor = System.Drawing.SystemColors.Window
        Me.Text_UA1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_UA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_UA1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_UA1.Location = New System.Drawing.Point(54, 22)
        Me.Text_UA1.MaxLength = 0
        Me.Text_UA1.Name = "Text_UA1"
        Me.Text_UA1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_UA1.Size = New System.Drawing.Size(522, 23)
        Me.Text_UA1.TabIndex = 7
        '
        'Lb_UA3
        '
        Me.Lb_UA3.AutoSize = True
        Me.Lb_UA3.BackColor = System.Drawing.Color.Transparent
        Me.Lb_UA3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_UA3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_UA3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lb_UA3.Location = New System.Drawing.Point(3, 80)
        Me.Lb_UA3.Name = "Lb_UA3"
        Me.Lb_UA3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_UA3.Size = New System.Drawing.Size(56, 14)
        Me.Lb_UA3.TabIndex = 12
        Me.Lb_UA3.Text = "【3】："
        '
        'Lb_UA2
        '
        Me.Lb_UA2.AutoSize = True
        Me.Lb_UA2.BackColor = System.Drawing.Color.Transparent
        Me.Lb_UA2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_UA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_UA2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lb_UA2.Location = New System.Drawing.Point(3, 54)
        Me.Lb_UA2.Name = "Lb_UA2"
        Me.Lb_UA2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_UA2.Size = New System.Drawing.Size(56, 14)
        Me.Lb_UA2.TabIndex = 11
        Me.Lb_UA2.Text = "【2】："
        '
        'Lb_UA1
        '
        Me.Lb_UA1.AutoSize = True
        Me.Lb_UA1.BackColor = System.Drawing.Color.Transparent
        Me.Lb_UA1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_UA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_UA1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lb_UA1.Location = New System.Drawing.Point(3, 28)
        Me.Lb_UA1.Name = "Lb_UA1"
        Me.Lb_UA1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_UA1.Size = New System.Drawing.Size(56, 14)
        Me.Lb_UA1.TabIndex = 10
        Me.Lb_UA1.Text = "【1】："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "填写答案："
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 400)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(728, 56)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1, Me._StatusBar1_Panel2, Me._StatusBar1_Panel3, Me._StatusBar1_Panel4, Me._StatusBar1_Panel5, Me._StatusBar1_Panel6})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 461)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(729, 22)
        Me.StatusBar1.TabIndex = 22
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(319, 22)
        Me._StatusBar1_Panel1.Spring = True
        Me._StatusBar1_Panel1.Text = "填空题"
        '
        '_StatusBar1_Panel2
        '
        Me._StatusBar1_Panel2.AutoSize = False
        Me._StatusBar1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel2.Name = "_StatusBar1_Panel2"
        Me._StatusBar1_Panel2.Size = New System.Drawing.Size(147, 22)
        Me._StatusBar1_Panel2.Text = "红色：此题未做！"
        '
        '_StatusBar1_Panel3
        '
        Me._StatusBar1_Panel3.AutoSize = False
        Me._StatusBar1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel3.Name = "_StatusBar1_Panel3"
        Me._StatusBar1_Panel3.Size = New System.Drawing.Size(147, 22)
        Me._StatusBar1_Panel3.Text = "蓝色：此题已做！"
        '
        '_StatusBar1_Panel4
        '
        Me._StatusBar1_Panel4.AutoSize = False
        Me._StatusBar1_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel4.Name = "_StatusBar1_Panel4"
        Me._StatusBar1_Panel4.Size = New System.Drawing.Size(101, 22)
        '
        '_StatusBar1_Panel5
        '
        Me._StatusBar1_Panel5.AutoSize = False
        Me._StatusBar1_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel5.Name = "_StatusBar1_Panel5"
        Me._StatusBar1_Panel5.Size = New System.Drawing.Size(67, 22)
        '
        '_StatusBar1_Panel6
        '
        Me._StatusBar1_Panel6.AutoSize = False
        Me._StatusBar1_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel6.Name = "_StatusBar1_Panel6"
        Me._StatusBar1_Panel6.Size = New System.Drawing.Size(268, 22)
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(729, 96)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 23
        Me.Image1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 96)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ShortcutsEnabled = False
        Me.RichTextBox1.Size = New System.Drawing.Size(592, 201)
        Me.RichTextBox1.TabIndex = 29
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.ZoomFactor = 1.25!
        '
        'KS_Fill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Image1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KS_Fill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACCESS课程考试系统_填空题"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button
    Friend WithEvents Cmd_Last As System.Windows.Forms.Button
    Friend WithEvents Cmd_First As System.Windows.Forms.Button
    Friend WithEvents Cmd_Prev As System.Windows.Forms.Button
    Friend WithEvents Cmd_Next As System.Windows.Forms.Button
    Friend WithEvents Text_UA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_UA1 As System.Windows.Forms.Label
    Friend WithEvents Text_UA3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_UA2 As System.Windows.Forms.TextBox
    Friend WithEvents Lb_UA3 As System.Windows.Forms.Label
    Friend WithEvents Lb_UA2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
