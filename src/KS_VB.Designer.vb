<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_VB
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KS_VB))
        Me.MNU = New System.Windows.Forms.MenuStrip
        Me.TestItems = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_CHOICE = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_FILL = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_JUD = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_AC1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_AC2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_AC3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MNU_Over = New System.Windows.Forms.ToolStripMenuItem
        Me.MNU_HELP = New System.Windows.Forms.ToolStripMenuItem
        Me.DjksHlp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MNU_ABOUT = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lb_kspath = New System.Windows.Forms.Label
        Me.MNU.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MNU
        '
        Me.MNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestItems, Me.MNU_HELP})
        Me.MNU.Location = New System.Drawing.Point(0, 0)
        Me.MNU.Name = "MNU"
        Me.MNU.Size = New System.Drawing.Size(648, 25)
        Me.MNU.TabIndex = 2
        Me.MNU.Text = "MenuStrip1"
        '
        'TestItems
        '
        Me.TestItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_CHOICE, Me.MNU_FILL, Me.MNU_JUD, Me.MNU_AC1, Me.MNU_AC2, Me.MNU_AC3, Me.ToolStripMenuItem1, Me.MNU_Over})
        Me.TestItems.Name = "TestItems"
        Me.TestItems.Size = New System.Drawing.Size(59, 21)
        Me.TestItems.Text = "答题(&S)"
        '
        'MNU_CHOICE
        '
        Me.MNU_CHOICE.Name = "MNU_CHOICE"
        Me.MNU_CHOICE.Size = New System.Drawing.Size(136, 22)
        Me.MNU_CHOICE.Text = "选择题..."
        '
        'MNU_FILL
        '
        Me.MNU_FILL.Name = "MNU_FILL"
        Me.MNU_FILL.Size = New System.Drawing.Size(136, 22)
        Me.MNU_FILL.Text = "填空题..."
        '
        'MNU_JUD
        '
        Me.MNU_JUD.Name = "MNU_JUD"
        Me.MNU_JUD.Size = New System.Drawing.Size(136, 22)
        Me.MNU_JUD.Text = "判断题..."
        '
        'MNU_AC1
        '
        Me.MNU_AC1.Name = "MNU_AC1"
        Me.MNU_AC1.Size = New System.Drawing.Size(136, 22)
        Me.MNU_AC1.Text = "基本操作题"
        '
        'MNU_AC2
        '
        Me.MNU_AC2.Name = "MNU_AC2"
        Me.MNU_AC2.Size = New System.Drawing.Size(136, 22)
        Me.MNU_AC2.Text = "简单应用题"
        '
        'MNU_AC3
        '
        Me.MNU_AC3.Name = "MNU_AC3"
        Me.MNU_AC3.Size = New System.Drawing.Size(136, 22)
        Me.MNU_AC3.Text = "综合应用题"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        '
        'MNU_Over
        '
        Me.MNU_Over.Image = CType(resources.GetObject("MNU_Over.Image"), System.Drawing.Image)
        Me.MNU_Over.Name = "MNU_Over"
        Me.MNU_Over.Size = New System.Drawing.Size(136, 22)
        Me.MNU_Over.Text = "交卷"
        '
        'MNU_HELP
        '
        Me.MNU_HELP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DjksHlp, Me.ToolStripMenuItem2, Me.MNU_ABOUT})
        Me.MNU_HELP.Name = "MNU_HELP"
        Me.MNU_HELP.Size = New System.Drawing.Size(61, 21)
        Me.MNU_HELP.Text = "帮助(&H)"
        '
        'DjksHlp
        '
        Me.DjksHlp.Name = "DjksHlp"
        Me.DjksHlp.Size = New System.Drawing.Size(148, 22)
        Me.DjksHlp.Text = "考试系统帮助"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(145, 6)
        '
        'MNU_ABOUT
        '
        Me.MNU_ABOUT.Name = "MNU_ABOUT"
        Me.MNU_ABOUT.Size = New System.Drawing.Size(148, 22)
        Me.MNU_ABOUT.Text = "关于(&A)"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 992
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 77)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.ShortcutsEnabled = False
        Me.RichTextBox1.Size = New System.Drawing.Size(636, 354)
        Me.RichTextBox1.TabIndex = 16
        Me.RichTextBox1.Text = ""
        '
        'RadioButton1
        '
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(8, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(56, 26)
        Me.RadioButton1.TabIndex = 17
        Me.RadioButton1.Tag = "1"
        Me.RadioButton1.Text = "选择题"
        Me.RadioButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(68, 14)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(56, 26)
        Me.RadioButton2.TabIndex = 18
        Me.RadioButton2.Tag = "2"
        Me.RadioButton2.Text = "填空题"
        Me.RadioButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(188, 14)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(80, 26)
        Me.RadioButton4.TabIndex = 19
        Me.RadioButton4.Tag = "4"
        Me.RadioButton4.Text = "基本操作题"
        Me.RadioButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(272, 14)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(74, 26)
        Me.RadioButton5.TabIndex = 20
        Me.RadioButton5.Tag = "5"
        Me.RadioButton5.Text = "简单应用题"
        Me.RadioButton5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(350, 14)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(82, 26)
        Me.RadioButton6.TabIndex = 21
        Me.RadioButton6.Tag = "6"
        Me.RadioButton6.Text = "综合应用题"
        Me.RadioButton6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(202, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 48)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(128, 14)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(56, 26)
        Me.RadioButton3.TabIndex = 22
        Me.RadioButton3.Tag = "3"
        Me.RadioButton3.Text = "判断题"
        Me.RadioButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Lb_kspath)
        Me.Frame2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 23)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(190, 48)
        Me.Frame2.TabIndex = 30
        Me.Frame2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(19, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(149, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "考生文件夹(双击打开)："
        '
        'Lb_kspath
        '
        Me.Lb_kspath.BackColor = System.Drawing.SystemColors.Control
        Me.Lb_kspath.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lb_kspath.Font = New System.Drawing.Font("宋体", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_kspath.ForeColor = System.Drawing.Color.Blue
        Me.Lb_kspath.Location = New System.Drawing.Point(8, 32)
        Me.Lb_kspath.Name = "Lb_kspath"
        Me.Lb_kspath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lb_kspath.Size = New System.Drawing.Size(169, 14)
        Me.Lb_kspath.TabIndex = 2
        Me.Lb_kspath.Text = "D:\AKCKS\200458421234"
        Me.Lb_kspath.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'KS_VB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MNU)
        Me.Controls.Add(Me.RichTextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KS_VB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACCESS课程考试系统"
        Me.MNU.ResumeLayout(False)
        Me.MNU.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MNU As System.Windows.Forms.MenuStrip
    Friend WithEvents TestItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CHOICE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_FILL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Over As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_HELP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DjksHlp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_ABOUT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Lb_kspath As System.Windows.Forms.Label
    Friend WithEvents MNU_AC1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_AC2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_AC3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents MNU_JUD As System.Windows.Forms.ToolStripMenuItem

End Class
