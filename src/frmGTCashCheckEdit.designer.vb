<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGTCashCheckEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGTCashCheckEdit))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupCheck4 = New System.Windows.Forms.GroupBox()
        Me.BCheckB4 = New System.Windows.Forms.Button()
        Me.BCheckT4 = New System.Windows.Forms.Button()
        Me.TextCheck43 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextCheck41 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DateTime4 = New System.Windows.Forms.DateTimePicker()
        Me.TextCheck42 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupCheck3 = New System.Windows.Forms.GroupBox()
        Me.TextCheck33 = New System.Windows.Forms.TextBox()
        Me.DateTime3 = New System.Windows.Forms.DateTimePicker()
        Me.BCheckB3 = New System.Windows.Forms.Button()
        Me.BCheckT3 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextCheck31 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextCheck32 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupCheck2 = New System.Windows.Forms.GroupBox()
        Me.BCheckB2 = New System.Windows.Forms.Button()
        Me.BCheckT2 = New System.Windows.Forms.Button()
        Me.TextCheck23 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextCheck21 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DateTime2 = New System.Windows.Forms.DateTimePicker()
        Me.TextCheck22 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupCheck1 = New System.Windows.Forms.GroupBox()
        Me.BCheckB1 = New System.Windows.Forms.Button()
        Me.BCheckT1 = New System.Windows.Forms.Button()
        Me.TextCheck13 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextCheck11 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTime1 = New System.Windows.Forms.DateTimePicker()
        Me.TextCheck12 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox0 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UcWaiterFor1 = New VipApp.ucWaiterFor()
        Me.GroupBox1.SuspendLayout()
        Me.GroupCheck4.SuspendLayout()
        Me.GroupCheck3.SuspendLayout()
        Me.GroupCheck2.SuspendLayout()
        Me.GroupCheck1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UcWaiterFor1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupCheck4)
        Me.GroupBox1.Controls.Add(Me.GroupCheck3)
        Me.GroupBox1.Controls.Add(Me.GroupCheck2)
        Me.GroupBox1.Controls.Add(Me.GroupCheck1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1039, 522)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(932, 170)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 30)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "提交申请"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(932, 104)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 30)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "保存 F1"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(932, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 30)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "关闭 ESC"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupCheck4
        '
        Me.GroupCheck4.Controls.Add(Me.BCheckB4)
        Me.GroupCheck4.Controls.Add(Me.BCheckT4)
        Me.GroupCheck4.Controls.Add(Me.TextCheck43)
        Me.GroupCheck4.Controls.Add(Me.Label19)
        Me.GroupCheck4.Controls.Add(Me.TextCheck41)
        Me.GroupCheck4.Controls.Add(Me.Label20)
        Me.GroupCheck4.Controls.Add(Me.DateTime4)
        Me.GroupCheck4.Controls.Add(Me.TextCheck42)
        Me.GroupCheck4.Controls.Add(Me.Label21)
        Me.GroupCheck4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupCheck4.Location = New System.Drawing.Point(472, 346)
        Me.GroupCheck4.Name = "GroupCheck4"
        Me.GroupCheck4.Size = New System.Drawing.Size(435, 152)
        Me.GroupCheck4.TabIndex = 22
        Me.GroupCheck4.TabStop = False
        Me.GroupCheck4.Text = "审核4"
        '
        'BCheckB4
        '
        Me.BCheckB4.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckB4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckB4.Location = New System.Drawing.Point(255, 30)
        Me.BCheckB4.Name = "BCheckB4"
        Me.BCheckB4.Size = New System.Drawing.Size(76, 30)
        Me.BCheckB4.TabIndex = 29
        Me.BCheckB4.Text = "不通过"
        Me.BCheckB4.UseVisualStyleBackColor = False
        '
        'BCheckT4
        '
        Me.BCheckT4.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckT4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckT4.Location = New System.Drawing.Point(342, 30)
        Me.BCheckT4.Name = "BCheckT4"
        Me.BCheckT4.Size = New System.Drawing.Size(81, 30)
        Me.BCheckT4.TabIndex = 28
        Me.BCheckT4.Text = "审核通过"
        Me.BCheckT4.UseVisualStyleBackColor = False
        '
        'TextCheck43
        '
        Me.TextCheck43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck43.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck43.ForeColor = System.Drawing.Color.Black
        Me.TextCheck43.Location = New System.Drawing.Point(87, 83)
        Me.TextCheck43.Multiline = True
        Me.TextCheck43.Name = "TextCheck43"
        Me.TextCheck43.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextCheck43.Size = New System.Drawing.Size(336, 56)
        Me.TextCheck43.TabIndex = 24
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(18, 85)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 14)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "审核说明:"
        '
        'TextCheck41
        '
        Me.TextCheck41.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck41.Enabled = False
        Me.TextCheck41.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck41.ForeColor = System.Drawing.Color.Black
        Me.TextCheck41.Location = New System.Drawing.Point(87, 52)
        Me.TextCheck41.Name = "TextCheck41"
        Me.TextCheck41.Size = New System.Drawing.Size(92, 23)
        Me.TextCheck41.TabIndex = 22
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(18, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 14)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "审 核 人:"
        '
        'DateTime4
        '
        Me.DateTime4.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime4.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTime4.Enabled = False
        Me.DateTime4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTime4.Location = New System.Drawing.Point(87, 22)
        Me.DateTime4.Name = "DateTime4"
        Me.DateTime4.Size = New System.Drawing.Size(159, 23)
        Me.DateTime4.TabIndex = 20
        '
        'TextCheck42
        '
        Me.TextCheck42.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck42.Enabled = False
        Me.TextCheck42.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck42.ForeColor = System.Drawing.Color.Black
        Me.TextCheck42.Location = New System.Drawing.Point(178, 52)
        Me.TextCheck42.Name = "TextCheck42"
        Me.TextCheck42.Size = New System.Drawing.Size(68, 23)
        Me.TextCheck42.TabIndex = 19
        Me.TextCheck42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(18, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 14)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "审核时间:"
        '
        'GroupCheck3
        '
        Me.GroupCheck3.Controls.Add(Me.TextCheck33)
        Me.GroupCheck3.Controls.Add(Me.DateTime3)
        Me.GroupCheck3.Controls.Add(Me.BCheckB3)
        Me.GroupCheck3.Controls.Add(Me.BCheckT3)
        Me.GroupCheck3.Controls.Add(Me.Label16)
        Me.GroupCheck3.Controls.Add(Me.TextCheck31)
        Me.GroupCheck3.Controls.Add(Me.Label17)
        Me.GroupCheck3.Controls.Add(Me.TextCheck32)
        Me.GroupCheck3.Controls.Add(Me.Label18)
        Me.GroupCheck3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupCheck3.Location = New System.Drawing.Point(472, 185)
        Me.GroupCheck3.Name = "GroupCheck3"
        Me.GroupCheck3.Size = New System.Drawing.Size(435, 152)
        Me.GroupCheck3.TabIndex = 21
        Me.GroupCheck3.TabStop = False
        Me.GroupCheck3.Text = "审核3"
        '
        'TextCheck33
        '
        Me.TextCheck33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck33.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck33.ForeColor = System.Drawing.Color.Black
        Me.TextCheck33.Location = New System.Drawing.Point(87, 85)
        Me.TextCheck33.Multiline = True
        Me.TextCheck33.Name = "TextCheck33"
        Me.TextCheck33.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextCheck33.Size = New System.Drawing.Size(336, 56)
        Me.TextCheck33.TabIndex = 24
        '
        'DateTime3
        '
        Me.DateTime3.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime3.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTime3.Enabled = False
        Me.DateTime3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTime3.Location = New System.Drawing.Point(87, 22)
        Me.DateTime3.Name = "DateTime3"
        Me.DateTime3.Size = New System.Drawing.Size(159, 23)
        Me.DateTime3.TabIndex = 20
        '
        'BCheckB3
        '
        Me.BCheckB3.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckB3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckB3.Location = New System.Drawing.Point(255, 29)
        Me.BCheckB3.Name = "BCheckB3"
        Me.BCheckB3.Size = New System.Drawing.Size(76, 30)
        Me.BCheckB3.TabIndex = 29
        Me.BCheckB3.Text = "不通过"
        Me.BCheckB3.UseVisualStyleBackColor = False
        '
        'BCheckT3
        '
        Me.BCheckT3.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckT3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckT3.Location = New System.Drawing.Point(342, 29)
        Me.BCheckT3.Name = "BCheckT3"
        Me.BCheckT3.Size = New System.Drawing.Size(81, 30)
        Me.BCheckT3.TabIndex = 28
        Me.BCheckT3.Text = "审核通过"
        Me.BCheckT3.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(18, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 14)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "审核说明:"
        '
        'TextCheck31
        '
        Me.TextCheck31.Enabled = False
        Me.TextCheck31.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck31.ForeColor = System.Drawing.Color.Black
        Me.TextCheck31.Location = New System.Drawing.Point(87, 52)
        Me.TextCheck31.Name = "TextCheck31"
        Me.TextCheck31.Size = New System.Drawing.Size(92, 23)
        Me.TextCheck31.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 14)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "审 核 人:"
        '
        'TextCheck32
        '
        Me.TextCheck32.Enabled = False
        Me.TextCheck32.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck32.ForeColor = System.Drawing.Color.Black
        Me.TextCheck32.Location = New System.Drawing.Point(178, 52)
        Me.TextCheck32.Name = "TextCheck32"
        Me.TextCheck32.Size = New System.Drawing.Size(68, 23)
        Me.TextCheck32.TabIndex = 19
        Me.TextCheck32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 14)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "审核时间:"
        '
        'GroupCheck2
        '
        Me.GroupCheck2.Controls.Add(Me.BCheckB2)
        Me.GroupCheck2.Controls.Add(Me.BCheckT2)
        Me.GroupCheck2.Controls.Add(Me.TextCheck23)
        Me.GroupCheck2.Controls.Add(Me.Label11)
        Me.GroupCheck2.Controls.Add(Me.TextCheck21)
        Me.GroupCheck2.Controls.Add(Me.Label14)
        Me.GroupCheck2.Controls.Add(Me.DateTime2)
        Me.GroupCheck2.Controls.Add(Me.TextCheck22)
        Me.GroupCheck2.Controls.Add(Me.Label15)
        Me.GroupCheck2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupCheck2.Location = New System.Drawing.Point(472, 26)
        Me.GroupCheck2.Name = "GroupCheck2"
        Me.GroupCheck2.Size = New System.Drawing.Size(435, 152)
        Me.GroupCheck2.TabIndex = 20
        Me.GroupCheck2.TabStop = False
        Me.GroupCheck2.Text = "审核2"
        '
        'BCheckB2
        '
        Me.BCheckB2.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckB2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckB2.Location = New System.Drawing.Point(255, 27)
        Me.BCheckB2.Name = "BCheckB2"
        Me.BCheckB2.Size = New System.Drawing.Size(76, 30)
        Me.BCheckB2.TabIndex = 29
        Me.BCheckB2.Text = "不通过"
        Me.BCheckB2.UseVisualStyleBackColor = False
        '
        'BCheckT2
        '
        Me.BCheckT2.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckT2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckT2.Location = New System.Drawing.Point(342, 27)
        Me.BCheckT2.Name = "BCheckT2"
        Me.BCheckT2.Size = New System.Drawing.Size(81, 30)
        Me.BCheckT2.TabIndex = 28
        Me.BCheckT2.Text = "审核通过"
        Me.BCheckT2.UseVisualStyleBackColor = False
        '
        'TextCheck23
        '
        Me.TextCheck23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck23.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck23.ForeColor = System.Drawing.Color.Black
        Me.TextCheck23.Location = New System.Drawing.Point(87, 83)
        Me.TextCheck23.Multiline = True
        Me.TextCheck23.Name = "TextCheck23"
        Me.TextCheck23.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextCheck23.Size = New System.Drawing.Size(336, 56)
        Me.TextCheck23.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 14)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "审核说明:"
        '
        'TextCheck21
        '
        Me.TextCheck21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck21.Enabled = False
        Me.TextCheck21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck21.ForeColor = System.Drawing.Color.Black
        Me.TextCheck21.Location = New System.Drawing.Point(87, 52)
        Me.TextCheck21.Name = "TextCheck21"
        Me.TextCheck21.Size = New System.Drawing.Size(92, 23)
        Me.TextCheck21.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(18, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 14)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "审 核 人:"
        '
        'DateTime2
        '
        Me.DateTime2.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTime2.Enabled = False
        Me.DateTime2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTime2.Location = New System.Drawing.Point(87, 22)
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(159, 23)
        Me.DateTime2.TabIndex = 20
        '
        'TextCheck22
        '
        Me.TextCheck22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck22.Enabled = False
        Me.TextCheck22.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck22.ForeColor = System.Drawing.Color.Black
        Me.TextCheck22.Location = New System.Drawing.Point(178, 52)
        Me.TextCheck22.Name = "TextCheck22"
        Me.TextCheck22.Size = New System.Drawing.Size(68, 23)
        Me.TextCheck22.TabIndex = 19
        Me.TextCheck22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(18, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "审核时间:"
        '
        'GroupCheck1
        '
        Me.GroupCheck1.Controls.Add(Me.BCheckB1)
        Me.GroupCheck1.Controls.Add(Me.BCheckT1)
        Me.GroupCheck1.Controls.Add(Me.TextCheck13)
        Me.GroupCheck1.Controls.Add(Me.Label13)
        Me.GroupCheck1.Controls.Add(Me.TextCheck11)
        Me.GroupCheck1.Controls.Add(Me.Label12)
        Me.GroupCheck1.Controls.Add(Me.DateTime1)
        Me.GroupCheck1.Controls.Add(Me.TextCheck12)
        Me.GroupCheck1.Controls.Add(Me.Label10)
        Me.GroupCheck1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupCheck1.Location = New System.Drawing.Point(22, 332)
        Me.GroupCheck1.Name = "GroupCheck1"
        Me.GroupCheck1.Size = New System.Drawing.Size(438, 166)
        Me.GroupCheck1.TabIndex = 19
        Me.GroupCheck1.TabStop = False
        Me.GroupCheck1.Text = "审核1"
        '
        'BCheckB1
        '
        Me.BCheckB1.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckB1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckB1.Location = New System.Drawing.Point(256, 30)
        Me.BCheckB1.Name = "BCheckB1"
        Me.BCheckB1.Size = New System.Drawing.Size(76, 30)
        Me.BCheckB1.TabIndex = 27
        Me.BCheckB1.Text = "不通过"
        Me.BCheckB1.UseVisualStyleBackColor = False
        '
        'BCheckT1
        '
        Me.BCheckT1.BackColor = System.Drawing.SystemColors.Control
        Me.BCheckT1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BCheckT1.Location = New System.Drawing.Point(343, 30)
        Me.BCheckT1.Name = "BCheckT1"
        Me.BCheckT1.Size = New System.Drawing.Size(81, 30)
        Me.BCheckT1.TabIndex = 26
        Me.BCheckT1.Text = "审核通过"
        Me.BCheckT1.UseVisualStyleBackColor = False
        '
        'TextCheck13
        '
        Me.TextCheck13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck13.ForeColor = System.Drawing.Color.Black
        Me.TextCheck13.Location = New System.Drawing.Point(87, 83)
        Me.TextCheck13.Multiline = True
        Me.TextCheck13.Name = "TextCheck13"
        Me.TextCheck13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextCheck13.Size = New System.Drawing.Size(335, 66)
        Me.TextCheck13.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 14)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "审核说明:"
        '
        'TextCheck11
        '
        Me.TextCheck11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck11.Enabled = False
        Me.TextCheck11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck11.ForeColor = System.Drawing.Color.Black
        Me.TextCheck11.Location = New System.Drawing.Point(87, 52)
        Me.TextCheck11.Name = "TextCheck11"
        Me.TextCheck11.Size = New System.Drawing.Size(92, 23)
        Me.TextCheck11.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(18, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "审 核 人:"
        '
        'DateTime1
        '
        Me.DateTime1.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTime1.Enabled = False
        Me.DateTime1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTime1.Location = New System.Drawing.Point(87, 22)
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(159, 23)
        Me.DateTime1.TabIndex = 20
        '
        'TextCheck12
        '
        Me.TextCheck12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCheck12.Enabled = False
        Me.TextCheck12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextCheck12.ForeColor = System.Drawing.Color.Black
        Me.TextCheck12.Location = New System.Drawing.Point(178, 52)
        Me.TextCheck12.Name = "TextCheck12"
        Me.TextCheck12.Size = New System.Drawing.Size(68, 23)
        Me.TextCheck12.TabIndex = 19
        Me.TextCheck12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 14)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "审核时间:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox0)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(22, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(438, 294)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "登记信息"
        '
        'TextBox0
        '
        Me.TextBox0.Enabled = False
        Me.TextBox0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox0.Location = New System.Drawing.Point(203, 24)
        Me.TextBox0.Name = "TextBox0"
        Me.TextBox0.Size = New System.Drawing.Size(219, 23)
        Me.TextBox0.TabIndex = 18
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(336, 123)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(86, 23)
        Me.TextBox6.TabIndex = 17
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(87, 90)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(159, 23)
        Me.DateTimePicker2.TabIndex = 16
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(87, 191)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox5.Size = New System.Drawing.Size(335, 82)
        Me.TextBox5.TabIndex = 15
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(87, 157)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(335, 23)
        Me.TextBox4.TabIndex = 14
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(336, 90)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(86, 23)
        Me.TextBox3.TabIndex = 13
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(87, 124)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(159, 22)
        Me.ComboBox1.TabIndex = 12
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(336, 57)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(86, 23)
        Me.TextBox2.TabIndex = 11
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(87, 57)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(159, 23)
        Me.DateTimePicker1.TabIndex = 10
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(87, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(116, 23)
        Me.TextBox1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "所属分店:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "登记时间:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "项目类型:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "项目标题:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "项目描述:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 14)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "提交时间:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(267, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "经 办 人:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(267, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "当前状态:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(267, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "项目金额:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(292, -50)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 27
        Me.UcWaiterFor1.Visible = False
        '
        'frmGTCashCheckEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1039, 516)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGTCashCheckEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "资金支出审核审批信息"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupCheck4.ResumeLayout(False)
        Me.GroupCheck4.PerformLayout()
        Me.GroupCheck3.ResumeLayout(False)
        Me.GroupCheck3.PerformLayout()
        Me.GroupCheck2.ResumeLayout(False)
        Me.GroupCheck2.PerformLayout()
        Me.GroupCheck1.ResumeLayout(False)
        Me.GroupCheck1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupCheck1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCheck11 As System.Windows.Forms.TextBox
    Friend WithEvents DateTime1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextCheck12 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextCheck13 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupCheck4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCheck43 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextCheck41 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DateTime4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextCheck42 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupCheck3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCheck33 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextCheck31 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DateTime3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextCheck32 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupCheck2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCheck23 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextCheck21 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DateTime2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextCheck22 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox0 As System.Windows.Forms.TextBox
    Friend WithEvents UcWaiterFor1 As VipApp.ucWaiterFor
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BCheckB4 As System.Windows.Forms.Button
    Friend WithEvents BCheckT4 As System.Windows.Forms.Button
    Friend WithEvents BCheckB3 As System.Windows.Forms.Button
    Friend WithEvents BCheckT3 As System.Windows.Forms.Button
    Friend WithEvents BCheckB2 As System.Windows.Forms.Button
    Friend WithEvents BCheckT2 As System.Windows.Forms.Button
    Friend WithEvents BCheckB1 As System.Windows.Forms.Button
    Friend WithEvents BCheckT1 As System.Windows.Forms.Button
End Class
