<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KS_StuEditP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KS_StuEditP))
        Me.Text_xh = New System.Windows.Forms.TextBox
        Me.Btn_Exit = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CB_grade = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text_xm = New System.Windows.Forms.TextBox
        Me.CB_depart = New System.Windows.Forms.ComboBox
        Me.CB_class = New System.Windows.Forms.ComboBox
        Me.Btn_Save = New System.Windows.Forms.Button
        Me.Text_pass = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Text_xh
        '
        Me.Text_xh.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_xh.Location = New System.Drawing.Point(51, 17)
        Me.Text_xh.MaxLength = 16
        Me.Text_xh.Name = "Text_xh"
        Me.Text_xh.Size = New System.Drawing.Size(222, 23)
        Me.Text_xh.TabIndex = 3
        '
        'Btn_Exit
        '
        Me.Btn_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Exit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_Exit.Location = New System.Drawing.Point(201, 240)
        Me.Btn_Exit.Name = "Btn_Exit"
        Me.Btn_Exit.Size = New System.Drawing.Size(96, 23)
        Me.Btn_Exit.TabIndex = 3
        Me.Btn_Exit.Text = "返 回"
        Me.Btn_Exit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "学号："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "姓名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "院系："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 14)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "班级："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Text_xh)
        Me.GroupBox2.Controls.Add(Me.CB_grade)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Text_xm)
        Me.GroupBox2.Controls.Add(Me.CB_depart)
        Me.GroupBox2.Controls.Add(Me.CB_class)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(285, 164)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "输入考生信息"
        '
        'CB_grade
        '
        Me.CB_grade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_grade.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CB_grade.FormattingEnabled = True
        Me.CB_grade.Location = New System.Drawing.Point(51, 75)
        Me.CB_grade.Name = "CB_grade"
        Me.CB_grade.Size = New System.Drawing.Size(222, 22)
        Me.CB_grade.TabIndex = 39
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 14)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "年级："
        '
        'Text_xm
        '
        Me.Text_xm.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_xm.Location = New System.Drawing.Point(51, 46)
        Me.Text_xm.Name = "Text_xm"
        Me.Text_xm.Size = New System.Drawing.Size(222, 23)
        Me.Text_xm.TabIndex = 38
        '
        'CB_depart
        '
        Me.CB_depart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_depart.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CB_depart.FormattingEnabled = True
        Me.CB_depart.Location = New System.Drawing.Point(51, 103)
        Me.CB_depart.Name = "CB_depart"
        Me.CB_depart.Size = New System.Drawing.Size(222, 22)
        Me.CB_depart.TabIndex = 37
        '
        'CB_class
        '
        Me.CB_class.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_class.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CB_class.FormattingEnabled = True
        Me.CB_class.Location = New System.Drawing.Point(51, 131)
        Me.CB_class.Name = "CB_class"
        Me.CB_class.Size = New System.Drawing.Size(222, 22)
        Me.CB_class.TabIndex = 36
        '
        'Btn_Save
        '
        Me.Btn_Save.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_Save.Location = New System.Drawing.Point(12, 240)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(96, 23)
        Me.Btn_Save.TabIndex = 4
        Me.Btn_Save.Text = "注 册"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Text_pass
        '
        Me.Text_pass.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text_pass.Location = New System.Drawing.Point(48, 17)
        Me.Text_pass.MaxLength = 20
        Me.Text_pass.Name = "Text_pass"
        Me.Text_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text_pass.Size = New System.Drawing.Size(225, 23)
        Me.Text_pass.TabIndex = 41
        Me.Text_pass.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "密码："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Text_pass)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 47)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "输入注册密码"
        '
        'KS_StuEditP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Exit
        Me.ClientSize = New System.Drawing.Size(310, 273)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Btn_Exit)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KS_StuEditP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "考生信息注册"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Text_xh As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Exit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents CB_depart As System.Windows.Forms.ComboBox
    Friend WithEvents CB_class As System.Windows.Forms.ComboBox
    Friend WithEvents Text_xm As System.Windows.Forms.TextBox
    Friend WithEvents CB_grade As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text_pass As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
