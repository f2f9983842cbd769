<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemInform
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextLF7 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TextLF9 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextLF8 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextLF2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextLF6 = New System.Windows.Forms.TextBox
        Me.TextLF1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextLF5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextLF4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextLF3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckDB1 = New System.Windows.Forms.CheckBox
        Me.TextDB1 = New System.Windows.Forms.TextBox
        Me.CheckDB2 = New System.Windows.Forms.CheckBox
        Me.CheckDB3 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RButton6 = New System.Windows.Forms.RadioButton
        Me.RButton5 = New System.Windows.Forms.RadioButton
        Me.RButton4 = New System.Windows.Forms.RadioButton
        Me.RButton3 = New System.Windows.Forms.RadioButton
        Me.RButton2 = New System.Windows.Forms.RadioButton
        Me.RButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioBDB2 = New System.Windows.Forms.RadioButton
        Me.RadioBDB1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.TextSMS3 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CheckSMS1 = New System.Windows.Forms.CheckBox
        Me.TextSMS2 = New System.Windows.Forms.TextBox
        Me.TextSMS1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RBAuto3 = New System.Windows.Forms.RadioButton
        Me.RBAuto2 = New System.Windows.Forms.RadioButton
        Me.RBAuto1 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckLF2 = New System.Windows.Forms.CheckBox
        Me.CheckLF1 = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.ComboRD1 = New System.Windows.Forms.ComboBox
        Me.TextRD7 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextRD6 = New System.Windows.Forms.TextBox
        Me.TextRD5 = New System.Windows.Forms.TextBox
        Me.TextRD4 = New System.Windows.Forms.TextBox
        Me.TextRD3 = New System.Windows.Forms.TextBox
        Me.TextRD2 = New System.Windows.Forms.TextBox
        Me.TextRD1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(90, 24)
        Me.TabControl1.Location = New System.Drawing.Point(5, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(12, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(696, 456)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(688, 424)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "数据连接配置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ComboBox1)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.TextBox5)
        Me.GroupBox7.Controls.Add(Me.TextLF7)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Location = New System.Drawing.Point(313, 294)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(360, 109)
        Me.GroupBox7.TabIndex = 29
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "二代身份证"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(82, 60)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(246, 20)
        Me.ComboBox1.TabIndex = 29
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(13, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 12)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "身份证型号:"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(181, 23)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(147, 21)
        Me.TextBox5.TabIndex = 27
        Me.TextBox5.Text = "端口号1001 至 1016"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLF7
        '
        Me.TextLF7.Location = New System.Drawing.Point(82, 24)
        Me.TextLF7.Name = "TextLF7"
        Me.TextLF7.Size = New System.Drawing.Size(97, 21)
        Me.TextLF7.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "身份证端口:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextLF9)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.TextLF8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.TextLF2)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.TextLF6)
        Me.GroupBox5.Controls.Add(Me.TextLF1)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.TextLF5)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.TextLF4)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.TextLF3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.TextBox3)
        Me.GroupBox5.Location = New System.Drawing.Point(313, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(360, 265)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "分店信息"
        '
        'TextLF9
        '
        Me.TextLF9.Location = New System.Drawing.Point(73, 233)
        Me.TextLF9.Name = "TextLF9"
        Me.TextLF9.Size = New System.Drawing.Size(265, 21)
        Me.TextLF9.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "营业点名:"
        '
        'TextLF8
        '
        Me.TextLF8.Location = New System.Drawing.Point(73, 202)
        Me.TextLF8.Name = "TextLF8"
        Me.TextLF8.Size = New System.Drawing.Size(79, 21)
        Me.TextLF8.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "营业点号:"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(152, 202)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(186, 21)
        Me.TextBox7.TabIndex = 31
        Me.TextBox7.Text = "请勿随意更改此项信息,关联账单"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLF2
        '
        Me.TextLF2.Location = New System.Drawing.Point(73, 51)
        Me.TextLF2.Name = "TextLF2"
        Me.TextLF2.Size = New System.Drawing.Size(265, 21)
        Me.TextLF2.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "分店名称:"
        '
        'TextLF6
        '
        Me.TextLF6.Location = New System.Drawing.Point(73, 171)
        Me.TextLF6.Name = "TextLF6"
        Me.TextLF6.Size = New System.Drawing.Size(265, 21)
        Me.TextLF6.TabIndex = 18
        '
        'TextLF1
        '
        Me.TextLF1.Location = New System.Drawing.Point(73, 22)
        Me.TextLF1.Name = "TextLF1"
        Me.TextLF1.Size = New System.Drawing.Size(79, 21)
        Me.TextLF1.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 174)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "分店地址:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "分店编号:"
        '
        'TextLF5
        '
        Me.TextLF5.Location = New System.Drawing.Point(73, 141)
        Me.TextLF5.Name = "TextLF5"
        Me.TextLF5.Size = New System.Drawing.Size(265, 21)
        Me.TextLF5.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "分店传真:"
        '
        'TextLF4
        '
        Me.TextLF4.Location = New System.Drawing.Point(73, 111)
        Me.TextLF4.Name = "TextLF4"
        Me.TextLF4.Size = New System.Drawing.Size(265, 21)
        Me.TextLF4.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "分店电话:"
        '
        'TextLF3
        '
        Me.TextLF3.Location = New System.Drawing.Point(73, 81)
        Me.TextLF3.Name = "TextLF3"
        Me.TextLF3.Size = New System.Drawing.Size(265, 21)
        Me.TextLF3.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "酒店名称:"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(152, 22)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(186, 21)
        Me.TextBox3.TabIndex = 26
        Me.TextBox3.Text = "请勿随意更改此项信息,关联账单"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckDB1)
        Me.GroupBox4.Controls.Add(Me.TextDB1)
        Me.GroupBox4.Controls.Add(Me.CheckDB2)
        Me.GroupBox4.Controls.Add(Me.CheckDB3)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(284, 107)
        Me.GroupBox4.TabIndex = 27
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "会员参数"
        '
        'CheckDB1
        '
        Me.CheckDB1.AutoSize = True
        Me.CheckDB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckDB1.Location = New System.Drawing.Point(14, 25)
        Me.CheckDB1.Name = "CheckDB1"
        Me.CheckDB1.Size = New System.Drawing.Size(204, 16)
        Me.CheckDB1.TabIndex = 9
        Me.CheckDB1.Text = "会员刷卡消费允许手动输入会员号"
        Me.CheckDB1.UseVisualStyleBackColor = True
        '
        'TextDB1
        '
        Me.TextDB1.Location = New System.Drawing.Point(190, 73)
        Me.TextDB1.Name = "TextDB1"
        Me.TextDB1.Size = New System.Drawing.Size(76, 21)
        Me.TextDB1.TabIndex = 12
        '
        'CheckDB2
        '
        Me.CheckDB2.AutoSize = True
        Me.CheckDB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckDB2.Location = New System.Drawing.Point(14, 50)
        Me.CheckDB2.Name = "CheckDB2"
        Me.CheckDB2.Size = New System.Drawing.Size(216, 16)
        Me.CheckDB2.TabIndex = 10
        Me.CheckDB2.Text = "会员卡账务交易时自动启动刷卡界面"
        Me.CheckDB2.UseVisualStyleBackColor = True
        '
        'CheckDB3
        '
        Me.CheckDB3.AutoSize = True
        Me.CheckDB3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckDB3.Location = New System.Drawing.Point(14, 75)
        Me.CheckDB3.Name = "CheckDB3"
        Me.CheckDB3.Size = New System.Drawing.Size(180, 16)
        Me.CheckDB3.TabIndex = 11
        Me.CheckDB3.Text = "会员余额报警提醒,报警底线:"
        Me.CheckDB3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RButton6)
        Me.GroupBox3.Controls.Add(Me.RButton5)
        Me.GroupBox3.Controls.Add(Me.RButton4)
        Me.GroupBox3.Controls.Add(Me.RButton3)
        Me.GroupBox3.Controls.Add(Me.RButton2)
        Me.GroupBox3.Controls.Add(Me.RButton1)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 88)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "会员卡类型"
        '
        'RButton6
        '
        Me.RButton6.AutoSize = True
        Me.RButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton6.Location = New System.Drawing.Point(155, 58)
        Me.RButton6.Name = "RButton6"
        Me.RButton6.Size = New System.Drawing.Size(107, 16)
        Me.RButton6.TabIndex = 10
        Me.RButton6.TabStop = True
        Me.RButton6.Text = "明泰URF-R300-R"
        Me.RButton6.UseVisualStyleBackColor = True
        '
        'RButton5
        '
        Me.RButton5.AutoSize = True
        Me.RButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton5.Location = New System.Drawing.Point(220, 27)
        Me.RButton5.Name = "RButton5"
        Me.RButton5.Size = New System.Drawing.Size(59, 16)
        Me.RButton5.TabIndex = 9
        Me.RButton5.TabStop = True
        Me.RButton5.Text = "门锁卡"
        Me.RButton5.UseVisualStyleBackColor = True
        '
        'RButton4
        '
        Me.RButton4.AutoSize = True
        Me.RButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton4.Location = New System.Drawing.Point(14, 58)
        Me.RButton4.Name = "RButton4"
        Me.RButton4.Size = New System.Drawing.Size(95, 16)
        Me.RButton4.TabIndex = 8
        Me.RButton4.TabStop = True
        Me.RButton4.Text = "RFM1卡(联盟)"
        Me.RButton4.UseVisualStyleBackColor = True
        '
        'RButton3
        '
        Me.RButton3.AutoSize = True
        Me.RButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton3.Location = New System.Drawing.Point(155, 27)
        Me.RButton3.Name = "RButton3"
        Me.RButton3.Size = New System.Drawing.Size(59, 16)
        Me.RButton3.TabIndex = 7
        Me.RButton3.TabStop = True
        Me.RButton3.Text = "RFID卡"
        Me.RButton3.UseVisualStyleBackColor = True
        '
        'RButton2
        '
        Me.RButton2.AutoSize = True
        Me.RButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton2.Location = New System.Drawing.Point(84, 27)
        Me.RButton2.Name = "RButton2"
        Me.RButton2.Size = New System.Drawing.Size(59, 16)
        Me.RButton2.TabIndex = 6
        Me.RButton2.TabStop = True
        Me.RButton2.Text = "磁条卡"
        Me.RButton2.UseVisualStyleBackColor = True
        '
        'RButton1
        '
        Me.RButton1.AutoSize = True
        Me.RButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RButton1.Location = New System.Drawing.Point(15, 27)
        Me.RButton1.Name = "RButton1"
        Me.RButton1.Size = New System.Drawing.Size(59, 16)
        Me.RButton1.TabIndex = 5
        Me.RButton1.TabStop = True
        Me.RButton1.Text = "标签卡"
        Me.RButton1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioBDB2)
        Me.GroupBox1.Controls.Add(Me.RadioBDB1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 51)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "数据源配置"
        '
        'RadioBDB2
        '
        Me.RadioBDB2.AutoSize = True
        Me.RadioBDB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioBDB2.Location = New System.Drawing.Point(159, 24)
        Me.RadioBDB2.Name = "RadioBDB2"
        Me.RadioBDB2.Size = New System.Drawing.Size(107, 16)
        Me.RadioBDB2.TabIndex = 2
        Me.RadioBDB2.TabStop = True
        Me.RadioBDB2.Text = "远程数据库服务"
        Me.RadioBDB2.UseVisualStyleBackColor = True
        '
        'RadioBDB1
        '
        Me.RadioBDB1.AutoSize = True
        Me.RadioBDB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioBDB1.Location = New System.Drawing.Point(14, 24)
        Me.RadioBDB1.Name = "RadioBDB1"
        Me.RadioBDB1.Size = New System.Drawing.Size(83, 16)
        Me.RadioBDB1.TabIndex = 1
        Me.RadioBDB1.TabStop = True
        Me.RadioBDB1.Text = "本地数据库"
        Me.RadioBDB1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 99)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "本地服务配置"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(72, 60)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(194, 21)
        Me.TextBox2.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "服务地址:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(72, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(194, 21)
        Me.TextBox1.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "用户密码:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBox6)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.CheckBox6)
        Me.TabPage2.Controls.Add(Me.CheckBox5)
        Me.TabPage2.Controls.Add(Me.CheckBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.CheckBox3)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(688, 424)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "用户信息"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox5.Location = New System.Drawing.Point(309, 126)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox5.TabIndex = 99
        Me.CheckBox5.Text = "注册会员自动生成初始密码（发送短信）"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox4.Location = New System.Drawing.Point(309, 101)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox4.TabIndex = 98
        Me.CheckBox4.Text = "允许相同手机多个会员号"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBox4)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Location = New System.Drawing.Point(9, 358)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(270, 54)
        Me.GroupBox11.TabIndex = 97
        Me.GroupBox11.TabStop = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(83, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(57, 21)
        Me.TextBox4.TabIndex = 95
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(145, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(107, 12)
        Me.Label32.TabIndex = 96
        Me.Label32.Text = "积分抵用1元人民币"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(15, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 94
        Me.Label31.Text = "微信商城中"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.Location = New System.Drawing.Point(309, 75)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox3.TabIndex = 92
        Me.CheckBox3.Text = "是否允许会员跨店充值"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Location = New System.Drawing.Point(309, 48)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox2.TabIndex = 91
        Me.CheckBox2.Text = "自动生成会员编号"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(309, 22)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox1.TabIndex = 90
        Me.CheckBox1.Text = "会员登记时默认状态为""未激活"""
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Button4)
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.GroupBox10.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox10.Location = New System.Drawing.Point(9, 302)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(270, 50)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "分店客房状态图参数"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(141, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(109, 23)
        Me.Button4.TabIndex = 87
        Me.Button4.Text = "保存为默认样式"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 12)
        Me.Label28.TabIndex = 85
        Me.Label28.Text = "每行房间数:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(83, 20)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(52, 21)
        Me.NumericUpDown1.TabIndex = 86
        Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(551, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 26)
        Me.Button1.TabIndex = 84
        Me.Button1.Text = "清空短信发送记录"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextSMS3)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.CheckSMS1)
        Me.GroupBox9.Controls.Add(Me.TextSMS2)
        Me.GroupBox9.Controls.Add(Me.TextSMS1)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 166)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(270, 125)
        Me.GroupBox9.TabIndex = 83
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "集团短信相关参数"
        '
        'TextSMS3
        '
        Me.TextSMS3.Location = New System.Drawing.Point(72, 84)
        Me.TextSMS3.Name = "TextSMS3"
        Me.TextSMS3.Size = New System.Drawing.Size(178, 21)
        Me.TextSMS3.TabIndex = 39
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "短信后缀:"
        '
        'CheckSMS1
        '
        Me.CheckSMS1.AutoSize = True
        Me.CheckSMS1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckSMS1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckSMS1.Location = New System.Drawing.Point(178, 56)
        Me.CheckSMS1.Name = "CheckSMS1"
        Me.CheckSMS1.Size = New System.Drawing.Size(72, 16)
        Me.CheckSMS1.TabIndex = 37
        Me.CheckSMS1.Text = "启用短信"
        Me.CheckSMS1.UseVisualStyleBackColor = True
        '
        'TextSMS2
        '
        Me.TextSMS2.Location = New System.Drawing.Point(72, 53)
        Me.TextSMS2.Name = "TextSMS2"
        Me.TextSMS2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextSMS2.Size = New System.Drawing.Size(100, 21)
        Me.TextSMS2.TabIndex = 18
        '
        'TextSMS1
        '
        Me.TextSMS1.Location = New System.Drawing.Point(72, 22)
        Me.TextSMS1.Name = "TextSMS1"
        Me.TextSMS1.Size = New System.Drawing.Size(178, 21)
        Me.TextSMS1.TabIndex = 17
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "验证密码:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 12)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "注 册 号:"
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(551, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(121, 26)
        Me.Button3.TabIndex = 82
        Me.Button3.Text = "设置系统版本号"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RBAuto3)
        Me.GroupBox8.Controls.Add(Me.RBAuto2)
        Me.GroupBox8.Controls.Add(Me.RBAuto1)
        Me.GroupBox8.Location = New System.Drawing.Point(9, 95)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(270, 58)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "收款金额取整方式"
        '
        'RBAuto3
        '
        Me.RBAuto3.AutoSize = True
        Me.RBAuto3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBAuto3.Location = New System.Drawing.Point(179, 27)
        Me.RBAuto3.Name = "RBAuto3"
        Me.RBAuto3.Size = New System.Drawing.Size(71, 16)
        Me.RBAuto3.TabIndex = 2
        Me.RBAuto3.TabStop = True
        Me.RBAuto3.Text = "四舍五入"
        Me.RBAuto3.UseVisualStyleBackColor = True
        '
        'RBAuto2
        '
        Me.RBAuto2.AutoSize = True
        Me.RBAuto2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBAuto2.Location = New System.Drawing.Point(89, 27)
        Me.RBAuto2.Name = "RBAuto2"
        Me.RBAuto2.Size = New System.Drawing.Size(71, 16)
        Me.RBAuto2.TabIndex = 1
        Me.RBAuto2.TabStop = True
        Me.RBAuto2.Text = "自动取整"
        Me.RBAuto2.UseVisualStyleBackColor = True
        '
        'RBAuto1
        '
        Me.RBAuto1.AutoSize = True
        Me.RBAuto1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBAuto1.Location = New System.Drawing.Point(10, 27)
        Me.RBAuto1.Name = "RBAuto1"
        Me.RBAuto1.Size = New System.Drawing.Size(59, 16)
        Me.RBAuto1.TabIndex = 0
        Me.RBAuto1.TabStop = True
        Me.RBAuto1.Text = "不处理"
        Me.RBAuto1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckLF2)
        Me.GroupBox6.Controls.Add(Me.CheckLF1)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(270, 72)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "用户登录设置"
        '
        'CheckLF2
        '
        Me.CheckLF2.AutoSize = True
        Me.CheckLF2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckLF2.Location = New System.Drawing.Point(10, 44)
        Me.CheckLF2.Name = "CheckLF2"
        Me.CheckLF2.Size = New System.Drawing.Size(216, 16)
        Me.CheckLF2.TabIndex = 84
        Me.CheckLF2.Text = "启用网络监测功能(开通外网时启用)"
        Me.CheckLF2.UseVisualStyleBackColor = True
        '
        'CheckLF1
        '
        Me.CheckLF1.AutoSize = True
        Me.CheckLF1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckLF1.Location = New System.Drawing.Point(11, 22)
        Me.CheckLF1.Name = "CheckLF1"
        Me.CheckLF1.Size = New System.Drawing.Size(192, 16)
        Me.CheckLF1.TabIndex = 10
        Me.CheckLF1.Text = "登录系统时是否允许选择分店号"
        Me.CheckLF1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.ComboRD1)
        Me.TabPage3.Controls.Add(Me.TextRD7)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.TextRD6)
        Me.TabPage3.Controls.Add(Me.TextRD5)
        Me.TabPage3.Controls.Add(Me.TextRD4)
        Me.TabPage3.Controls.Add(Me.TextRD3)
        Me.TabPage3.Controls.Add(Me.TextRD2)
        Me.TabPage3.Controls.Add(Me.TextRD1)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(688, 424)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "读卡器参数"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(23, 270)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(192, 31)
        Me.Button6.TabIndex = 42
        Me.Button6.Text = "会员读卡参数(门锁接口方式)"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'ComboRD1
        '
        Me.ComboRD1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRD1.Enabled = False
        Me.ComboRD1.FormattingEnabled = True
        Me.ComboRD1.Location = New System.Drawing.Point(67, 20)
        Me.ComboRD1.Name = "ComboRD1"
        Me.ComboRD1.Size = New System.Drawing.Size(99, 20)
        Me.ComboRD1.TabIndex = 41
        '
        'TextRD7
        '
        Me.TextRD7.Enabled = False
        Me.TextRD7.Location = New System.Drawing.Point(67, 227)
        Me.TextRD7.Name = "TextRD7"
        Me.TextRD7.Size = New System.Drawing.Size(179, 21)
        Me.TextRD7.TabIndex = 40
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Enabled = False
        Me.Label17.Location = New System.Drawing.Point(252, 228)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 12)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "(strLockType)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Enabled = False
        Me.Label18.Location = New System.Drawing.Point(252, 194)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 12)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "(strRoomNoHeader)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Enabled = False
        Me.Label19.Location = New System.Drawing.Point(252, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(119, 12)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "(strServerUserPswd)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Enabled = False
        Me.Label20.Location = New System.Drawing.Point(252, 124)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(119, 12)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "(strServerUserName)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Enabled = False
        Me.Label21.Location = New System.Drawing.Point(252, 91)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 12)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "(strServerName)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Enabled = False
        Me.Label22.Location = New System.Drawing.Point(252, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 12)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "(lngComBaudRate)"
        '
        'TextRD6
        '
        Me.TextRD6.Enabled = False
        Me.TextRD6.Location = New System.Drawing.Point(67, 191)
        Me.TextRD6.Name = "TextRD6"
        Me.TextRD6.Size = New System.Drawing.Size(179, 21)
        Me.TextRD6.TabIndex = 33
        '
        'TextRD5
        '
        Me.TextRD5.Enabled = False
        Me.TextRD5.Location = New System.Drawing.Point(67, 157)
        Me.TextRD5.Name = "TextRD5"
        Me.TextRD5.Size = New System.Drawing.Size(179, 21)
        Me.TextRD5.TabIndex = 32
        '
        'TextRD4
        '
        Me.TextRD4.Enabled = False
        Me.TextRD4.Location = New System.Drawing.Point(67, 122)
        Me.TextRD4.Name = "TextRD4"
        Me.TextRD4.Size = New System.Drawing.Size(179, 21)
        Me.TextRD4.TabIndex = 31
        '
        'TextRD3
        '
        Me.TextRD3.Enabled = False
        Me.TextRD3.Location = New System.Drawing.Point(67, 87)
        Me.TextRD3.Name = "TextRD3"
        Me.TextRD3.Size = New System.Drawing.Size(179, 21)
        Me.TextRD3.TabIndex = 30
        '
        'TextRD2
        '
        Me.TextRD2.Enabled = False
        Me.TextRD2.Location = New System.Drawing.Point(67, 54)
        Me.TextRD2.Name = "TextRD2"
        Me.TextRD2.Size = New System.Drawing.Size(99, 21)
        Me.TextRD2.TabIndex = 29
        '
        'TextRD1
        '
        Me.TextRD1.Enabled = False
        Me.TextRD1.Location = New System.Drawing.Point(166, 54)
        Me.TextRD1.Name = "TextRD1"
        Me.TextRD1.Size = New System.Drawing.Size(80, 21)
        Me.TextRD1.TabIndex = 28
        Me.TextRD1.Text = "此项目为数字"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(21, 230)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "项目五:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(21, 194)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 12)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "项目四:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(21, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "项目三:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(21, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "项目二:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(21, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "项目一:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Enabled = False
        Me.Label23.Location = New System.Drawing.Point(21, 58)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 12)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "波特率:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Enabled = False
        Me.Label24.Location = New System.Drawing.Point(21, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 12)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "串口号:"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(614, 473)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 27)
        Me.Button2.TabIndex = 87
        Me.Button2.Text = "取消 ESC"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(496, 473)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 27)
        Me.Button5.TabIndex = 86
        Me.Button5.Text = "确定 F1"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(18, 473)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(103, 27)
        Me.Button7.TabIndex = 88
        Me.Button7.Text = "系统模块参数"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox6.Location = New System.Drawing.Point(309, 219)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(252, 16)
        Me.CheckBox6.TabIndex = 100
        Me.CheckBox6.Text = "微信商城消费项目启用自动编号(不可修改)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label37.Location = New System.Drawing.Point(565, 254)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 12)
        Me.Label37.TabIndex = 104
        Me.Label37.Text = "必须以""/""符号结尾"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label36.Location = New System.Drawing.Point(308, 319)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(257, 12)
        Me.Label36.TabIndex = 103
        Me.Label36.Text = "微信退款证书必须采用绝对路径(WxPay.Config)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label35.Location = New System.Drawing.Point(307, 301)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(221, 12)
        Me.Label35.TabIndex = 102
        Me.Label35.Text = "格式：http://www.hotelvip.example/weixin/"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(306, 273)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 101
        Me.Label34.Text = "微信应用URL:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(385, 269)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(287, 21)
        Me.TextBox6.TabIndex = 105
        '
        'frmSystemInform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 512)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemInform"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统信息设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextLF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextLF1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBDB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBDB1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextDB1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckDB3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDB2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDB1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextLF6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextLF5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextLF4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextLF3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckLF1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextLF7 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAuto3 As System.Windows.Forms.RadioButton
    Friend WithEvents RBAuto2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBAuto1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextLF9 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextLF8 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TextRD7 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextRD6 As System.Windows.Forms.TextBox
    Friend WithEvents TextRD5 As System.Windows.Forms.TextBox
    Friend WithEvents TextRD4 As System.Windows.Forms.TextBox
    Friend WithEvents TextRD3 As System.Windows.Forms.TextBox
    Friend WithEvents TextRD2 As System.Windows.Forms.TextBox
    Friend WithEvents TextRD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents RButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboRD1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TextSMS3 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CheckSMS1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextSMS2 As System.Windows.Forms.TextBox
    Friend WithEvents TextSMS1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CheckLF2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents RButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
End Class
