<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookEdit
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'窗体重写 Dispose，以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer
	'注意:	以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
	Friend WithEvents TextBoxS4 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxS5 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxS3 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxS2 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxS1 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV5 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV4 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV6 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV2 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV8 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV1 As System.Windows.Forms.TextBox
	Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
	Friend WithEvents TextBoxV7 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV9 As System.Windows.Forms.TextBox
	Friend WithEvents TextBoxV3 As System.Windows.Forms.TextBox
	Friend WithEvents ButtonS1 As System.Windows.Forms.Button
	Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonS2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxV10 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Button3 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
		Me.ButtonS2 = New System.Windows.Forms.Button
		Me.TextBox4 = New System.Windows.Forms.TextBox
		Me.TextBox3 = New System.Windows.Forms.TextBox
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker
		Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.TextBoxV10 = New System.Windows.Forms.TextBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.ButtonS1 = New System.Windows.Forms.Button
		Me.TextBoxV9 = New System.Windows.Forms.TextBox
		Me.TextBoxV3 = New System.Windows.Forms.TextBox
		Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
		Me.TextBoxV7 = New System.Windows.Forms.TextBox
		Me.TextBoxV5 = New System.Windows.Forms.TextBox
		Me.TextBoxV4 = New System.Windows.Forms.TextBox
		Me.TextBoxV6 = New System.Windows.Forms.TextBox
		Me.TextBoxV2 = New System.Windows.Forms.TextBox
		Me.TextBoxV8 = New System.Windows.Forms.TextBox
		Me.TextBoxV1 = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.TextBoxS4 = New System.Windows.Forms.TextBox
		Me.TextBoxS5 = New System.Windows.Forms.TextBox
		Me.TextBoxS3 = New System.Windows.Forms.TextBox
		Me.TextBoxS2 = New System.Windows.Forms.TextBox
		Me.TextBoxS1 = New System.Windows.Forms.TextBox
		Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Button3)
		Me.GroupBox1.Controls.Add(Me.Button2)
		Me.GroupBox1.Controls.Add(Me.Button1)
		Me.GroupBox1.Controls.Add(Me.GroupBox4)
		Me.GroupBox1.Controls.Add(Me.GroupBox3)
		Me.GroupBox1.Controls.Add(Me.GroupBox2)
		Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(679, 535)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.SystemColors.Control
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button3.Location = New System.Drawing.Point(576, 190)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(80, 26)
		Me.Button3.TabIndex = 39
		Me.Button3.Text = "预订取消"
		Me.Button3.UseVisualStyleBackColor = False
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.SystemColors.Control
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button2.Location = New System.Drawing.Point(576, 88)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(80, 26)
		Me.Button2.TabIndex = 38
		Me.Button2.Text = "保存 F1"
		Me.Button2.UseVisualStyleBackColor = False
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button1.Location = New System.Drawing.Point(576, 36)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(80, 26)
		Me.Button1.TabIndex = 37
		Me.Button1.Text = "取消 ESC"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.NumericUpDown1)
		Me.GroupBox4.Controls.Add(Me.ButtonS2)
		Me.GroupBox4.Controls.Add(Me.TextBox4)
		Me.GroupBox4.Controls.Add(Me.TextBox3)
		Me.GroupBox4.Controls.Add(Me.TextBox2)
		Me.GroupBox4.Controls.Add(Me.DateTimePicker5)
		Me.GroupBox4.Controls.Add(Me.DateTimePicker4)
		Me.GroupBox4.Controls.Add(Me.TextBox1)
		Me.GroupBox4.Controls.Add(Me.Label1)
		Me.GroupBox4.Controls.Add(Me.Label9)
		Me.GroupBox4.Controls.Add(Me.Label10)
		Me.GroupBox4.Controls.Add(Me.Label11)
		Me.GroupBox4.Controls.Add(Me.Label13)
		Me.GroupBox4.Controls.Add(Me.Label12)
		Me.GroupBox4.Controls.Add(Me.Label14)
		Me.GroupBox4.Location = New System.Drawing.Point(22, 373)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(528, 129)
		Me.GroupBox4.TabIndex = 27
		Me.GroupBox4.TabStop = False
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.Enabled = False
		Me.NumericUpDown1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.NumericUpDown1.Location = New System.Drawing.Point(456, 56)
		Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDown1.Name = "NumericUpDown1"
		Me.NumericUpDown1.Size = New System.Drawing.Size(52, 23)
		Me.NumericUpDown1.TabIndex = 41
		Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'ButtonS2
		'
		Me.ButtonS2.BackColor = System.Drawing.SystemColors.Control
		Me.ButtonS2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ButtonS2.Location = New System.Drawing.Point(420, 19)
		Me.ButtonS2.Name = "ButtonS2"
		Me.ButtonS2.Size = New System.Drawing.Size(88, 25)
		Me.ButtonS2.TabIndex = 40
		Me.ButtonS2.Text = "订房选择 F5"
		Me.ButtonS2.UseVisualStyleBackColor = False
		'
		'TextBox4
		'
		Me.TextBox4.Enabled = False
		Me.TextBox4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBox4.Location = New System.Drawing.Point(456, 92)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(52, 23)
		Me.TextBox4.TabIndex = 38
		'
		'TextBox3
		'
		Me.TextBox3.Enabled = False
		Me.TextBox3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBox3.Location = New System.Drawing.Point(303, 92)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(100, 23)
		Me.TextBox3.TabIndex = 37
		'
		'TextBox2
		'
		Me.TextBox2.Enabled = False
		Me.TextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBox2.Location = New System.Drawing.Point(83, 92)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(159, 23)
		Me.TextBox2.TabIndex = 36
		'
		'DateTimePicker5
		'
		Me.DateTimePicker5.CustomFormat = "yyyy-MM-dd"
		Me.DateTimePicker5.Enabled = False
		Me.DateTimePicker5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker5.Location = New System.Drawing.Point(303, 56)
		Me.DateTimePicker5.Name = "DateTimePicker5"
		Me.DateTimePicker5.Size = New System.Drawing.Size(100, 23)
		Me.DateTimePicker5.TabIndex = 35
		'
		'DateTimePicker4
		'
		Me.DateTimePicker4.CustomFormat = "yyyy-MM-dd"
		Me.DateTimePicker4.Enabled = False
		Me.DateTimePicker4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker4.Location = New System.Drawing.Point(83, 56)
		Me.DateTimePicker4.Name = "DateTimePicker4"
		Me.DateTimePicker4.Size = New System.Drawing.Size(102, 23)
		Me.DateTimePicker4.TabIndex = 34
		'
		'TextBox1
		'
		Me.TextBox1.Enabled = False
		Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBox1.Location = New System.Drawing.Point(83, 20)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(320, 23)
		Me.TextBox1.TabIndex = 26
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label1.Location = New System.Drawing.Point(13, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(70, 14)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "入住分店:"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label9.Location = New System.Drawing.Point(13, 95)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(70, 14)
		Me.Label9.TabIndex = 8
		Me.Label9.Text = "客房类型:"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label10.Location = New System.Drawing.Point(261, 96)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(42, 14)
		Me.Label10.TabIndex = 9
		Me.Label10.Text = "房号:"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label11.Location = New System.Drawing.Point(415, 96)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(42, 14)
		Me.Label11.TabIndex = 10
		Me.Label11.Text = "房价:"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label13.Location = New System.Drawing.Point(233, 60)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(70, 14)
		Me.Label13.TabIndex = 12
		Me.Label13.Text = "预离日期:"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label12.Location = New System.Drawing.Point(13, 60)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(70, 14)
		Me.Label12.TabIndex = 11
		Me.Label12.Text = "入住日期:"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label14.Location = New System.Drawing.Point(415, 60)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(42, 14)
		Me.Label14.TabIndex = 13
		Me.Label14.Text = "天数:"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.TextBoxV10)
		Me.GroupBox3.Controls.Add(Me.Label25)
		Me.GroupBox3.Controls.Add(Me.ButtonS1)
		Me.GroupBox3.Controls.Add(Me.TextBoxV9)
		Me.GroupBox3.Controls.Add(Me.TextBoxV3)
		Me.GroupBox3.Controls.Add(Me.DateTimePicker3)
		Me.GroupBox3.Controls.Add(Me.TextBoxV7)
		Me.GroupBox3.Controls.Add(Me.TextBoxV5)
		Me.GroupBox3.Controls.Add(Me.TextBoxV4)
		Me.GroupBox3.Controls.Add(Me.TextBoxV6)
		Me.GroupBox3.Controls.Add(Me.TextBoxV2)
		Me.GroupBox3.Controls.Add(Me.TextBoxV8)
		Me.GroupBox3.Controls.Add(Me.TextBoxV1)
		Me.GroupBox3.Controls.Add(Me.Label15)
		Me.GroupBox3.Controls.Add(Me.Label16)
		Me.GroupBox3.Controls.Add(Me.Label17)
		Me.GroupBox3.Controls.Add(Me.Label24)
		Me.GroupBox3.Controls.Add(Me.Label18)
		Me.GroupBox3.Controls.Add(Me.Label23)
		Me.GroupBox3.Controls.Add(Me.Label19)
		Me.GroupBox3.Controls.Add(Me.Label22)
		Me.GroupBox3.Controls.Add(Me.Label20)
		Me.GroupBox3.Controls.Add(Me.Label21)
		Me.GroupBox3.Location = New System.Drawing.Point(22, 145)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(528, 224)
		Me.GroupBox3.TabIndex = 26
		Me.GroupBox3.TabStop = False
		'
		'TextBoxV10
		'
		Me.TextBoxV10.Enabled = False
		Me.TextBoxV10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV10.Location = New System.Drawing.Point(303, 120)
		Me.TextBoxV10.Name = "TextBoxV10"
		Me.TextBoxV10.Size = New System.Drawing.Size(100, 23)
		Me.TextBoxV10.TabIndex = 38
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label25.Location = New System.Drawing.Point(247, 124)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(56, 14)
		Me.Label25.TabIndex = 37
		Me.Label25.Text = "民  族:"
		'
		'ButtonS1
		'
		Me.ButtonS1.BackColor = System.Drawing.SystemColors.Control
		Me.ButtonS1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ButtonS1.Location = New System.Drawing.Point(420, 18)
		Me.ButtonS1.Name = "ButtonS1"
		Me.ButtonS1.Size = New System.Drawing.Size(88, 25)
		Me.ButtonS1.TabIndex = 36
		Me.ButtonS1.Text = "查找会员 F4"
		Me.ButtonS1.UseVisualStyleBackColor = False
		'
		'TextBoxV9
		'
		Me.TextBoxV9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV9.Location = New System.Drawing.Point(83, 188)
		Me.TextBoxV9.Name = "TextBoxV9"
		Me.TextBoxV9.Size = New System.Drawing.Size(425, 23)
		Me.TextBoxV9.TabIndex = 35
		'
		'TextBoxV3
		'
		Me.TextBoxV3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV3.Location = New System.Drawing.Point(83, 52)
		Me.TextBoxV3.Name = "TextBoxV3"
		Me.TextBoxV3.Size = New System.Drawing.Size(159, 23)
		Me.TextBoxV3.TabIndex = 34
		'
		'DateTimePicker3
		'
		Me.DateTimePicker3.CustomFormat = "yyyy-MM-dd"
		Me.DateTimePicker3.Enabled = False
		Me.DateTimePicker3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker3.Location = New System.Drawing.Point(303, 52)
		Me.DateTimePicker3.Name = "DateTimePicker3"
		Me.DateTimePicker3.Size = New System.Drawing.Size(100, 23)
		Me.DateTimePicker3.TabIndex = 33
		'
		'TextBoxV7
		'
		Me.TextBoxV7.Enabled = False
		Me.TextBoxV7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV7.Location = New System.Drawing.Point(83, 120)
		Me.TextBoxV7.Name = "TextBoxV7"
		Me.TextBoxV7.Size = New System.Drawing.Size(159, 23)
		Me.TextBoxV7.TabIndex = 31
		'
		'TextBoxV5
		'
		Me.TextBoxV5.Enabled = False
		Me.TextBoxV5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV5.Location = New System.Drawing.Point(303, 86)
		Me.TextBoxV5.Name = "TextBoxV5"
		Me.TextBoxV5.Size = New System.Drawing.Size(205, 23)
		Me.TextBoxV5.TabIndex = 30
		'
		'TextBoxV4
		'
		Me.TextBoxV4.Enabled = False
		Me.TextBoxV4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV4.Location = New System.Drawing.Point(83, 86)
		Me.TextBoxV4.Name = "TextBoxV4"
		Me.TextBoxV4.Size = New System.Drawing.Size(159, 23)
		Me.TextBoxV4.TabIndex = 29
		'
		'TextBoxV6
		'
		Me.TextBoxV6.Enabled = False
		Me.TextBoxV6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV6.Location = New System.Drawing.Point(456, 53)
		Me.TextBoxV6.Name = "TextBoxV6"
		Me.TextBoxV6.Size = New System.Drawing.Size(52, 23)
		Me.TextBoxV6.TabIndex = 28
		'
		'TextBoxV2
		'
		Me.TextBoxV2.Enabled = False
		Me.TextBoxV2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV2.Location = New System.Drawing.Point(303, 19)
		Me.TextBoxV2.Name = "TextBoxV2"
		Me.TextBoxV2.Size = New System.Drawing.Size(100, 23)
		Me.TextBoxV2.TabIndex = 27
		'
		'TextBoxV8
		'
		Me.TextBoxV8.Enabled = False
		Me.TextBoxV8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV8.Location = New System.Drawing.Point(83, 154)
		Me.TextBoxV8.Name = "TextBoxV8"
		Me.TextBoxV8.Size = New System.Drawing.Size(425, 23)
		Me.TextBoxV8.TabIndex = 26
		'
		'TextBoxV1
		'
		Me.TextBoxV1.Enabled = False
		Me.TextBoxV1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxV1.Location = New System.Drawing.Point(83, 19)
		Me.TextBoxV1.Name = "TextBoxV1"
		Me.TextBoxV1.Size = New System.Drawing.Size(159, 23)
		Me.TextBoxV1.TabIndex = 25
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label15.Location = New System.Drawing.Point(13, 23)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(70, 14)
		Me.Label15.TabIndex = 14
		Me.Label15.Text = "宾客名称:"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label16.Location = New System.Drawing.Point(13, 57)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(70, 14)
		Me.Label16.TabIndex = 15
		Me.Label16.Text = "联系电话:"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label17.Location = New System.Drawing.Point(13, 192)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(70, 14)
		Me.Label17.TabIndex = 16
		Me.Label17.Text = "备注说明:"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label24.Location = New System.Drawing.Point(13, 157)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(70, 14)
		Me.Label24.TabIndex = 23
		Me.Label24.Text = "详细地址:"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label18.Location = New System.Drawing.Point(247, 23)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(56, 14)
		Me.Label18.TabIndex = 17
		Me.Label18.Text = "会员号:"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label23.Location = New System.Drawing.Point(13, 124)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(70, 14)
		Me.Label23.TabIndex = 22
		Me.Label23.Text = "所属地区:"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label19.Location = New System.Drawing.Point(415, 57)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(42, 14)
		Me.Label19.TabIndex = 18
		Me.Label19.Text = "性别:"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label22.Location = New System.Drawing.Point(247, 90)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(56, 14)
		Me.Label22.TabIndex = 21
		Me.Label22.Text = "证件号:"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label20.Location = New System.Drawing.Point(247, 57)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(56, 14)
		Me.Label20.TabIndex = 19
		Me.Label20.Text = "生  日:"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label21.Location = New System.Drawing.Point(13, 90)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(70, 14)
		Me.Label21.TabIndex = 20
		Me.Label21.Text = "证件类型:"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.TextBoxS4)
		Me.GroupBox2.Controls.Add(Me.TextBoxS5)
		Me.GroupBox2.Controls.Add(Me.TextBoxS3)
		Me.GroupBox2.Controls.Add(Me.TextBoxS2)
		Me.GroupBox2.Controls.Add(Me.TextBoxS1)
		Me.GroupBox2.Controls.Add(Me.DateTimePicker2)
		Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
		Me.GroupBox2.Controls.Add(Me.Label2)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Controls.Add(Me.Label4)
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.Label6)
		Me.GroupBox2.Controls.Add(Me.Label7)
		Me.GroupBox2.Controls.Add(Me.Label8)
		Me.GroupBox2.Location = New System.Drawing.Point(22, 18)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(528, 124)
		Me.GroupBox2.TabIndex = 25
		Me.GroupBox2.TabStop = False
		'
		'TextBoxS4
		'
		Me.TextBoxS4.Enabled = False
		Me.TextBoxS4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxS4.Location = New System.Drawing.Point(83, 88)
		Me.TextBoxS4.Name = "TextBoxS4"
		Me.TextBoxS4.Size = New System.Drawing.Size(159, 23)
		Me.TextBoxS4.TabIndex = 14
		'
		'TextBoxS5
		'
		Me.TextBoxS5.Enabled = False
		Me.TextBoxS5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxS5.Location = New System.Drawing.Point(303, 88)
		Me.TextBoxS5.Name = "TextBoxS5"
		Me.TextBoxS5.Size = New System.Drawing.Size(205, 23)
		Me.TextBoxS5.TabIndex = 13
		'
		'TextBoxS3
		'
		Me.TextBoxS3.Enabled = False
		Me.TextBoxS3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxS3.Location = New System.Drawing.Point(303, 54)
		Me.TextBoxS3.Name = "TextBoxS3"
		Me.TextBoxS3.Size = New System.Drawing.Size(84, 23)
		Me.TextBoxS3.TabIndex = 12
		'
		'TextBoxS2
		'
		Me.TextBoxS2.Enabled = False
		Me.TextBoxS2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxS2.Location = New System.Drawing.Point(437, 21)
		Me.TextBoxS2.Name = "TextBoxS2"
		Me.TextBoxS2.Size = New System.Drawing.Size(71, 23)
		Me.TextBoxS2.TabIndex = 11
		'
		'TextBoxS1
		'
		Me.TextBoxS1.Enabled = False
		Me.TextBoxS1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBoxS1.Location = New System.Drawing.Point(303, 21)
		Me.TextBoxS1.Name = "TextBoxS1"
		Me.TextBoxS1.Size = New System.Drawing.Size(84, 23)
		Me.TextBoxS1.TabIndex = 10
		'
		'DateTimePicker2
		'
		Me.DateTimePicker2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
		Me.DateTimePicker2.Enabled = False
		Me.DateTimePicker2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker2.Location = New System.Drawing.Point(83, 54)
		Me.DateTimePicker2.Name = "DateTimePicker2"
		Me.DateTimePicker2.Size = New System.Drawing.Size(159, 23)
		Me.DateTimePicker2.TabIndex = 9
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
		Me.DateTimePicker1.Enabled = False
		Me.DateTimePicker1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker1.Location = New System.Drawing.Point(83, 20)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(159, 23)
		Me.DateTimePicker1.TabIndex = 8
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label2.Location = New System.Drawing.Point(13, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(70, 14)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "登记时间:"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label3.Location = New System.Drawing.Point(262, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(42, 14)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "经办:"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label4.Location = New System.Drawing.Point(13, 58)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(70, 14)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "传输时间:"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label5.Location = New System.Drawing.Point(262, 58)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(42, 14)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "状态:"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label6.Location = New System.Drawing.Point(396, 24)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(42, 14)
		Me.Label6.TabIndex = 5
		Me.Label6.Text = "方式:"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label7.Location = New System.Drawing.Point(262, 92)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(42, 14)
		Me.Label7.TabIndex = 6
		Me.Label7.Text = "结果:"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label8.Location = New System.Drawing.Point(13, 92)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(70, 14)
		Me.Label8.TabIndex = 7
		Me.Label8.Text = "酒店单号:"
		'
		'frmBookEdit
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(679, 529)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBookEdit"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "中央预订信息"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
