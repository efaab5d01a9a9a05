<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_Login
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
        Me.components = New System.ComponentModel.Container()
        Dim CmdSend As System.Windows.Forms.Button
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KS_Login))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CmdQuit = New System.Windows.Forms.Button()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdLogin = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Text_MM = New System.Windows.Forms.TextBox()
        Me.Lb_mode = New System.Windows.Forms.Label()
        Me.Lb_info = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lb_class = New System.Windows.Forms.Label()
        Me.Lb_depart = New System.Windows.Forms.Label()
        Me.Lb_xm = New System.Windows.Forms.Label()
        Me.Btn_StuEditP = New System.Windows.Forms.Button()
        Me.Text_XH = New System.Windows.Forms.TextBox()
        Me.Lb_xh0 = New System.Windows.Forms.Label()
        Me.Lb_class0 = New System.Windows.Forms.Label()
        Me.Lb_depart0 = New System.Windows.Forms.Label()
        Me.Lb_xm0 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SBar1 = New System.Windows.Forms.StatusStrip()
        Me._SBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._SBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._SBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CmdSend = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SBar1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdSend
        '
        CmdSend.BackColor = System.Drawing.SystemColors.Control
        CmdSend.Cursor = System.Windows.Forms.Cursors.Default
        CmdSend.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        CmdSend.ForeColor = System.Drawing.SystemColors.ControlText
        CmdSend.Location = New System.Drawing.Point(362, 306)
        CmdSend.Name = "CmdSend"
        CmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        CmdSend.Size = New System.Drawing.Size(49, 20)
        CmdSend.TabIndex = 44
        CmdSend.Text = "重连"
        CmdSend.UseVisualStyleBackColor = False
        AddHandler CmdSend.Click, AddressOf Me.CmdSend_Click
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CmdQuit)
        Me.Panel3.Controls.Add(Me.CmdOK)
        Me.Panel3.Controls.Add(Me.CmdLogin)
        Me.Panel3.Controls.Add(Me.CmdCancel)
        Me.Panel3.Controls.Add(Me.Frame1)
        Me.Panel3.Location = New System.Drawing.Point(152, 248)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(384, 56)
        Me.Panel3.TabIndex = 43
        '
        'CmdQuit
        '
        Me.CmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdQuit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdQuit.Location = New System.Drawing.Point(280, 14)
        Me.CmdQuit.Name = "CmdQuit"
        Me.CmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdQuit.Size = New System.Drawing.Size(88, 32)
        Me.CmdQuit.TabIndex = 39
        Me.CmdQuit.Text = "退出(&E)"
        Me.CmdQuit.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Enabled = False
        Me.CmdOK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(168, 14)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(89, 32)
        Me.CmdOK.TabIndex = 34
        Me.CmdOK.Text = "确定(&O)"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'CmdLogin
        '
        Me.CmdLogin.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLogin.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLogin.Location = New System.Drawing.Point(168, 14)
        Me.CmdLogin.Name = "CmdLogin"
        Me.CmdLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLogin.Size = New System.Drawing.Size(89, 32)
        Me.CmdLogin.TabIndex = 36
        Me.CmdLogin.Text = "登录(&L)"
        Me.CmdLogin.UseVisualStyleBackColor = False
        Me.CmdLogin.Visible = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(280, 14)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.CmdCancel.TabIndex = 35
        Me.CmdCancel.Text = "取消(&C)"
        Me.CmdCancel.UseVisualStyleBackColor = False
        Me.CmdCancel.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Text_MM)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(145, 42)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "输入快捷考试密码"
        Me.Frame1.Visible = False
        '
        'Text_MM
        '
        Me.Text_MM.AcceptsReturn = True
        Me.Text_MM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text_MM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_MM.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_MM.ForeColor = System.Drawing.Color.Red
        Me.Text_MM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Text_MM.Location = New System.Drawing.Point(8, 16)
        Me.Text_MM.MaxLength = 20
        Me.Text_MM.Name = "Text_MM"
        Me.Text_MM.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text_MM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_MM.Size = New System.Drawing.Size(128, 21)
        Me.Text_MM.TabIndex = 22
        '
        'Lb_mode
        '
        Me.Lb_mode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lb_mode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb_mode.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_mode.ForeColor = System.Drawing.Color.Red
        Me.Lb_mode.Location = New System.Drawing.Point(416, 304)
        Me.Lb_mode.Name = "Lb_mode"
        Me.Lb_mode.Size = New System.Drawing.Size(120, 24)
        Me.Lb_mode.TabIndex = 42
        Me.Lb_mode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lb_info
        '
        Me.Lb_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lb_info.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb_info.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lb_info.ForeColor = System.Drawing.Color.Blue
        Me.Lb_info.Location = New System.Drawing.Point(0, 304)
        Me.Lb_info.Name = "Lb_info"
        Me.Lb_info.Size = New System.Drawing.Size(416, 24)
        Me.Lb_info.TabIndex = 41
        Me.Lb_info.Text = "正在检测运行环境......"
        Me.Lb_info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Lb_class)
        Me.Panel2.Controls.Add(Me.Lb_depart)
        Me.Panel2.Controls.Add(Me.Lb_xm)
        Me.Panel2.Controls.Add(Me.Btn_StuEditP)
        Me.Panel2.Controls.Add(Me.Text_XH)
        Me.Panel2.Controls.Add(Me.Lb_xh0)
        Me.Panel2.Controls.Add(Me.Lb_class0)
        Me.Panel2.Controls.Add(Me.Lb_depart0)
        Me.Panel2.Controls.Add(Me.Lb_xm0)
        Me.Panel2.Location = New System.Drawing.Point(152, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(384, 152)
        Me.Panel2.TabIndex = 40
        '
        'Lb_class
        '
        Me.Lb_class.AutoSize = True
        Me.Lb_class.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_class.ForeColor = System.Drawing.Color.Blue
        Me.Lb_class.Location = New System.Drawing.Point(93, 119)
        Me.Lb_class.Name = "Lb_class"
        Me.Lb_class.Size = New System.Drawing.Size(17, 16)
        Me.Lb_class.TabIndex = 57
        Me.Lb_class.Text = "."
        '
        'Lb_depart
        '
        Me.Lb_depart.AutoSize = True
        Me.Lb_depart.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_depart.ForeColor = System.Drawing.Color.Blue
        Me.Lb_depart.Location = New System.Drawing.Point(93, 87)
        Me.Lb_depart.Name = "Lb_depart"
        Me.Lb_depart.Size = New System.Drawing.Size(17, 16)
        Me.Lb_depart.TabIndex = 56
        Me.Lb_depart.Text = "."
        '
        'Lb_xm
        '
        Me.Lb_xm.AutoSize = True
        Me.Lb_xm.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_xm.ForeColor = System.Drawing.Color.Blue
        Me.Lb_xm.Location = New System.Drawing.Point(93, 55)
        Me.Lb_xm.Name = "Lb_xm"
        Me.Lb_xm.Size = New System.Drawing.Size(17, 16)
        Me.Lb_xm.TabIndex = 55
        Me.Lb_xm.Text = "."
        '
        'Btn_StuEditP
        '
        Me.Btn_StuEditP.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_StuEditP.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn_StuEditP.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_StuEditP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn_StuEditP.Location = New System.Drawing.Point(319, 16)
        Me.Btn_StuEditP.Name = "Btn_StuEditP"
        Me.Btn_StuEditP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Btn_StuEditP.Size = New System.Drawing.Size(49, 26)
        Me.Btn_StuEditP.TabIndex = 54
        Me.Btn_StuEditP.Text = "注册"
        Me.Btn_StuEditP.UseVisualStyleBackColor = False
        Me.Btn_StuEditP.Visible = False
        '
        'Text_XH
        '
        Me.Text_XH.AcceptsReturn = True
        Me.Text_XH.BackColor = System.Drawing.SystemColors.Window
        Me.Text_XH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_XH.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_XH.ForeColor = System.Drawing.Color.Blue
        Me.Text_XH.Location = New System.Drawing.Point(96, 16)
        Me.Text_XH.MaxLength = 20
        Me.Text_XH.Name = "Text_XH"
        Me.Text_XH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_XH.Size = New System.Drawing.Size(201, 26)
        Me.Text_XH.TabIndex = 46
        '
        'Lb_xh0
        '
        Me.Lb_xh0.AutoSize = True
        Me.Lb_xh0.BackColor = System.Drawing.Color.Transparent
        Me.Lb_xh0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_xh0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_xh0.ForeColor = System.Drawing.Color.Black
        Me.Lb_xh0.Location = New System.Drawing.Point(11, 21)
        Me.Lb_xh0.Name = "Lb_xh0"
        Me.Lb_xh0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_xh0.Size = New System.Drawing.Size(94, 20)
        Me.Lb_xh0.TabIndex = 50
        Me.Lb_xh0.Text = "考生学号："
        '
        'Lb_class0
        '
        Me.Lb_class0.AutoSize = True
        Me.Lb_class0.BackColor = System.Drawing.Color.Transparent
        Me.Lb_class0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_class0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_class0.ForeColor = System.Drawing.Color.Black
        Me.Lb_class0.Location = New System.Drawing.Point(11, 117)
        Me.Lb_class0.Name = "Lb_class0"
        Me.Lb_class0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_class0.Size = New System.Drawing.Size(94, 20)
        Me.Lb_class0.TabIndex = 53
        Me.Lb_class0.Text = "考生班级："
        '
        'Lb_depart0
        '
        Me.Lb_depart0.AutoSize = True
        Me.Lb_depart0.BackColor = System.Drawing.Color.Transparent
        Me.Lb_depart0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_depart0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_depart0.ForeColor = System.Drawing.Color.Black
        Me.Lb_depart0.Location = New System.Drawing.Point(11, 85)
        Me.Lb_depart0.Name = "Lb_depart0"
        Me.Lb_depart0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_depart0.Size = New System.Drawing.Size(94, 20)
        Me.Lb_depart0.TabIndex = 52
        Me.Lb_depart0.Text = "考生院系："
        '
        'Lb_xm0
        '
        Me.Lb_xm0.AutoSize = True
        Me.Lb_xm0.BackColor = System.Drawing.Color.Transparent
        Me.Lb_xm0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_xm0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_xm0.ForeColor = System.Drawing.Color.Black
        Me.Lb_xm0.Location = New System.Drawing.Point(11, 53)
        Me.Lb_xm0.Name = "Lb_xm0"
        Me.Lb_xm0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_xm0.Size = New System.Drawing.Size(94, 20)
        Me.Lb_xm0.TabIndex = 51
        Me.Lb_xm0.Text = "考生姓名："
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(0, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(152, 208)
        Me.Panel1.TabIndex = 39
        '
        'SBar1
        '
        Me.SBar1.BackColor = System.Drawing.SystemColors.Control
        Me.SBar1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._SBar1_Panel1, Me._SBar1_Panel3, Me._SBar1_Panel4})
        Me.SBar1.Location = New System.Drawing.Point(0, 329)
        Me.SBar1.Name = "SBar1"
        Me.SBar1.Size = New System.Drawing.Size(536, 22)
        Me.SBar1.SizingGrip = False
        Me.SBar1.TabIndex = 37
        '
        '_SBar1_Panel1
        '
        Me._SBar1_Panel1.AutoSize = False
        Me._SBar1_Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._SBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SBar1_Panel1.Image = CType(resources.GetObject("_SBar1_Panel1.Image"), System.Drawing.Image)
        Me._SBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._SBar1_Panel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._SBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._SBar1_Panel1.Name = "_SBar1_Panel1"
        Me._SBar1_Panel1.Size = New System.Drawing.Size(215, 22)
        Me._SBar1_Panel1.Spring = True
        Me._SBar1_Panel1.Text = "albero"
        '
        '_SBar1_Panel3
        '
        Me._SBar1_Panel3.AutoSize = False
        Me._SBar1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SBar1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._SBar1_Panel3.Name = "_SBar1_Panel3"
        Me._SBar1_Panel3.Size = New System.Drawing.Size(135, 22)
        '
        '_SBar1_Panel4
        '
        Me._SBar1_Panel4.AutoSize = False
        Me._SBar1_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SBar1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._SBar1_Panel4.Name = "_SBar1_Panel4"
        Me._SBar1_Panel4.Size = New System.Drawing.Size(140, 22)
        Me._SBar1_Panel4.Text = "版本:V2.0.141030"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(536, 96)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 38
        Me.Image1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'KS_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 351)
        Me.Controls.Add(CmdSend)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Lb_mode)
        Me.Controls.Add(Me.Lb_info)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SBar1)
        Me.Controls.Add(Me.Image1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KS_Login"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACCESS 课程考试系统客户端"
        Me.Panel3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SBar1.ResumeLayout(False)
        Me.SBar1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CmdQuit As System.Windows.Forms.Button
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdLogin As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text_MM As System.Windows.Forms.TextBox
    Friend WithEvents Lb_mode As System.Windows.Forms.Label
    Friend WithEvents Lb_info As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Text_XH As System.Windows.Forms.TextBox
    Friend WithEvents Lb_xh0 As System.Windows.Forms.Label
    Friend WithEvents Lb_class0 As System.Windows.Forms.Label
    Friend WithEvents Lb_depart0 As System.Windows.Forms.Label
    Friend WithEvents Lb_xm0 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents _SBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_StuEditP As System.Windows.Forms.Button
    Friend WithEvents Lb_xm As System.Windows.Forms.Label
    Friend WithEvents Lb_class As System.Windows.Forms.Label
    Friend WithEvents Lb_depart As System.Windows.Forms.Label

End Class
