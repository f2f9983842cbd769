<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoucherList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVoucherList))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelA1 = New System.Windows.Forms.Label()
        Me.TextBoxA1 = New System.Windows.Forms.TextBox()
        Me.LabelA2 = New System.Windows.Forms.Label()
        Me.TextBoxA2 = New System.Windows.Forms.TextBox()
        Me.LabelA3 = New System.Windows.Forms.Label()
        Me.TextBoxA3 = New System.Windows.Forms.TextBox()
        Me.LabelA4 = New System.Windows.Forms.Label()
        Me.ComboBoxA1 = New System.Windows.Forms.ComboBox()
        Me.LabelA5 = New System.Windows.Forms.Label()
        Me.DateTimePickerA1 = New System.Windows.Forms.DateTimePicker()
        Me.LabelA6 = New System.Windows.Forms.Label()
        Me.DateTimePickerA2 = New System.Windows.Forms.DateTimePicker()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelB1 = New System.Windows.Forms.Label()
        Me.TextBoxB1 = New System.Windows.Forms.TextBox()
        Me.LabelB2 = New System.Windows.Forms.Label()
        Me.ComboBoxB1 = New System.Windows.Forms.ComboBox()
        Me.LabelB3 = New System.Windows.Forms.Label()
        Me.TextBoxB2 = New System.Windows.Forms.TextBox()
        Me.LabelB4 = New System.Windows.Forms.Label()
        Me.DateTimePickerB1 = New System.Windows.Forms.DateTimePicker()
        Me.LabelB5 = New System.Windows.Forms.Label()
        Me.ComboBoxB2 = New System.Windows.Forms.ComboBox()
        Me.LabelB6 = New System.Windows.Forms.Label()
        Me.TextBoxB3 = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UcWaiterFor1 = New VipApp.ucWaiterFor()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.SubTitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "分店:"
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.White
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(42, 20)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(200, 20)
        Me.ComboBox3.TabIndex = 11
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(254, 17)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 27)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "查 询"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(340, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "添 加"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(426, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 27)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "编 辑"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(512, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 27)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "删 除"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(598, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 27)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "打 印"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(684, 17)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(74, 27)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "关闭 ESC"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 592)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(992, 566)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "电子券类型"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(992, 508)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "电子券名称"
        Me.ColumnHeader1.Width = 160
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "面额"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "有效天数"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "可用分店"
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "使用时段"
        Me.ColumnHeader5.Width = 110
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelA1)
        Me.GroupBox3.Controls.Add(Me.TextBoxA1)
        Me.GroupBox3.Controls.Add(Me.LabelA2)
        Me.GroupBox3.Controls.Add(Me.TextBoxA2)
        Me.GroupBox3.Controls.Add(Me.LabelA3)
        Me.GroupBox3.Controls.Add(Me.TextBoxA3)
        Me.GroupBox3.Controls.Add(Me.LabelA4)
        Me.GroupBox3.Controls.Add(Me.ComboBoxA1)
        Me.GroupBox3.Controls.Add(Me.LabelA5)
        Me.GroupBox3.Controls.Add(Me.DateTimePickerA1)
        Me.GroupBox3.Controls.Add(Me.LabelA6)
        Me.GroupBox3.Controls.Add(Me.DateTimePickerA2)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 504)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(992, 62)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'LabelA1
        '
        Me.LabelA1.AutoSize = True
        Me.LabelA1.Location = New System.Drawing.Point(8, 24)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Size = New System.Drawing.Size(71, 12)
        Me.LabelA1.TabIndex = 0
        Me.LabelA1.Text = "电子券名称:"
        '
        'TextBoxA1
        '
        Me.TextBoxA1.Location = New System.Drawing.Point(80, 20)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.Size = New System.Drawing.Size(140, 21)
        Me.TextBoxA1.TabIndex = 1
        '
        'LabelA2
        '
        Me.LabelA2.AutoSize = True
        Me.LabelA2.Location = New System.Drawing.Point(232, 24)
        Me.LabelA2.Name = "LabelA2"
        Me.LabelA2.Size = New System.Drawing.Size(35, 12)
        Me.LabelA2.TabIndex = 2
        Me.LabelA2.Text = "面额:"
        '
        'TextBoxA2
        '
        Me.TextBoxA2.Location = New System.Drawing.Point(268, 20)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxA2.TabIndex = 3
        '
        'LabelA3
        '
        Me.LabelA3.AutoSize = True
        Me.LabelA3.Location = New System.Drawing.Point(340, 24)
        Me.LabelA3.Name = "LabelA3"
        Me.LabelA3.Size = New System.Drawing.Size(59, 12)
        Me.LabelA3.TabIndex = 4
        Me.LabelA3.Text = "有效天数:"
        '
        'TextBoxA3
        '
        Me.TextBoxA3.Location = New System.Drawing.Point(400, 20)
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxA3.TabIndex = 5
        '
        'LabelA4
        '
        Me.LabelA4.AutoSize = True
        Me.LabelA4.Location = New System.Drawing.Point(462, 24)
        Me.LabelA4.Name = "LabelA4"
        Me.LabelA4.Size = New System.Drawing.Size(59, 12)
        Me.LabelA4.TabIndex = 6
        Me.LabelA4.Text = "可用分店:"
        '
        'ComboBoxA1
        '
        Me.ComboBoxA1.BackColor = System.Drawing.Color.White
        Me.ComboBoxA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxA1.FormattingEnabled = True
        Me.ComboBoxA1.Location = New System.Drawing.Point(522, 20)
        Me.ComboBoxA1.Name = "ComboBoxA1"
        Me.ComboBoxA1.Size = New System.Drawing.Size(160, 20)
        Me.ComboBoxA1.TabIndex = 7
        '
        'LabelA5
        '
        Me.LabelA5.AutoSize = True
        Me.LabelA5.Location = New System.Drawing.Point(694, 24)
        Me.LabelA5.Name = "LabelA5"
        Me.LabelA5.Size = New System.Drawing.Size(59, 12)
        Me.LabelA5.TabIndex = 8
        Me.LabelA5.Text = "使用时段:"
        '
        'DateTimePickerA1
        '
        Me.DateTimePickerA1.CustomFormat = "HH:mm"
        Me.DateTimePickerA1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerA1.Location = New System.Drawing.Point(754, 20)
        Me.DateTimePickerA1.Name = "DateTimePickerA1"
        Me.DateTimePickerA1.ShowUpDown = True
        Me.DateTimePickerA1.Size = New System.Drawing.Size(60, 21)
        Me.DateTimePickerA1.TabIndex = 9
        '
        'LabelA6
        '
        Me.LabelA6.AutoSize = True
        Me.LabelA6.Location = New System.Drawing.Point(818, 24)
        Me.LabelA6.Name = "LabelA6"
        Me.LabelA6.Size = New System.Drawing.Size(17, 12)
        Me.LabelA6.TabIndex = 10
        Me.LabelA6.Text = "至"
        '
        'DateTimePickerA2
        '
        Me.DateTimePickerA2.CustomFormat = "HH:mm"
        Me.DateTimePickerA2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerA2.Location = New System.Drawing.Point(836, 20)
        Me.DateTimePickerA2.Name = "DateTimePickerA2"
        Me.DateTimePickerA2.ShowUpDown = True
        Me.DateTimePickerA2.Size = New System.Drawing.Size(60, 21)
        Me.DateTimePickerA2.TabIndex = 11
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(992, 566)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "会员电子券"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.LargeImageList = Me.ImageList1
        Me.ListView2.Location = New System.Drawing.Point(0, 0)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(992, 508)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "券号"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 60
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "电子券名称"
        Me.ColumnHeader7.Width = 140
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "面额"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 60
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "会员号"
        Me.ColumnHeader9.Width = 100
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "会员名称"
        Me.ColumnHeader10.Width = 90
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "发放时间"
        Me.ColumnHeader11.Width = 120
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "有效期至"
        Me.ColumnHeader12.Width = 90
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "状态"
        Me.ColumnHeader13.Width = 60
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "发放分店"
        Me.ColumnHeader14.Width = 70
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "操作员"
        Me.ColumnHeader15.Width = 70
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "备注"
        Me.ColumnHeader16.Width = 150
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelB1)
        Me.GroupBox4.Controls.Add(Me.TextBoxB1)
        Me.GroupBox4.Controls.Add(Me.LabelB2)
        Me.GroupBox4.Controls.Add(Me.ComboBoxB1)
        Me.GroupBox4.Controls.Add(Me.LabelB3)
        Me.GroupBox4.Controls.Add(Me.TextBoxB2)
        Me.GroupBox4.Controls.Add(Me.LabelB4)
        Me.GroupBox4.Controls.Add(Me.DateTimePickerB1)
        Me.GroupBox4.Controls.Add(Me.LabelB5)
        Me.GroupBox4.Controls.Add(Me.ComboBoxB2)
        Me.GroupBox4.Controls.Add(Me.LabelB6)
        Me.GroupBox4.Controls.Add(Me.TextBoxB3)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 504)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(992, 62)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'LabelB1
        '
        Me.LabelB1.AutoSize = True
        Me.LabelB1.Location = New System.Drawing.Point(8, 24)
        Me.LabelB1.Name = "LabelB1"
        Me.LabelB1.Size = New System.Drawing.Size(47, 12)
        Me.LabelB1.TabIndex = 0
        Me.LabelB1.Text = "会员号:"
        '
        'TextBoxB1
        '
        Me.TextBoxB1.Location = New System.Drawing.Point(56, 20)
        Me.TextBoxB1.Name = "TextBoxB1"
        Me.TextBoxB1.Size = New System.Drawing.Size(110, 21)
        Me.TextBoxB1.TabIndex = 1
        '
        'LabelB2
        '
        Me.LabelB2.AutoSize = True
        Me.LabelB2.Location = New System.Drawing.Point(178, 24)
        Me.LabelB2.Name = "LabelB2"
        Me.LabelB2.Size = New System.Drawing.Size(71, 12)
        Me.LabelB2.TabIndex = 2
        Me.LabelB2.Text = "电子券类型:"
        '
        'ComboBoxB1
        '
        Me.ComboBoxB1.BackColor = System.Drawing.Color.White
        Me.ComboBoxB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxB1.FormattingEnabled = True
        Me.ComboBoxB1.Location = New System.Drawing.Point(250, 20)
        Me.ComboBoxB1.Name = "ComboBoxB1"
        Me.ComboBoxB1.Size = New System.Drawing.Size(180, 20)
        Me.ComboBoxB1.TabIndex = 3
        '
        'LabelB3
        '
        Me.LabelB3.AutoSize = True
        Me.LabelB3.Location = New System.Drawing.Point(440, 24)
        Me.LabelB3.Name = "LabelB3"
        Me.LabelB3.Size = New System.Drawing.Size(35, 12)
        Me.LabelB3.TabIndex = 4
        Me.LabelB3.Text = "数量:"
        '
        'TextBoxB2
        '
        Me.TextBoxB2.Location = New System.Drawing.Point(476, 20)
        Me.TextBoxB2.Text = "1"
        Me.TextBoxB2.Name = "TextBoxB2"
        Me.TextBoxB2.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxB2.TabIndex = 5
        '
        'LabelB4
        '
        Me.LabelB4.AutoSize = True
        Me.LabelB4.Location = New System.Drawing.Point(528, 24)
        Me.LabelB4.Name = "LabelB4"
        Me.LabelB4.Size = New System.Drawing.Size(59, 12)
        Me.LabelB4.TabIndex = 6
        Me.LabelB4.Text = "有效期至:"
        '
        'DateTimePickerB1
        '
        Me.DateTimePickerB1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePickerB1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerB1.Location = New System.Drawing.Point(588, 20)
        Me.DateTimePickerB1.Name = "DateTimePickerB1"
        Me.DateTimePickerB1.Size = New System.Drawing.Size(100, 21)
        Me.DateTimePickerB1.TabIndex = 7
        '
        'LabelB5
        '
        Me.LabelB5.AutoSize = True
        Me.LabelB5.Location = New System.Drawing.Point(700, 24)
        Me.LabelB5.Name = "LabelB5"
        Me.LabelB5.Size = New System.Drawing.Size(35, 12)
        Me.LabelB5.TabIndex = 8
        Me.LabelB5.Text = "状态:"
        '
        'ComboBoxB2
        '
        Me.ComboBoxB2.BackColor = System.Drawing.Color.White
        Me.ComboBoxB2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxB2.FormattingEnabled = True
        Me.ComboBoxB2.Location = New System.Drawing.Point(736, 20)
        Me.ComboBoxB2.Name = "ComboBoxB2"
        Me.ComboBoxB2.Size = New System.Drawing.Size(70, 20)
        Me.ComboBoxB2.TabIndex = 9
        '
        'LabelB6
        '
        Me.LabelB6.AutoSize = True
        Me.LabelB6.Location = New System.Drawing.Point(818, 24)
        Me.LabelB6.Name = "LabelB6"
        Me.LabelB6.Size = New System.Drawing.Size(35, 12)
        Me.LabelB6.TabIndex = 10
        Me.LabelB6.Text = "备注:"
        '
        'TextBoxB3
        '
        Me.TextBoxB3.Location = New System.Drawing.Point(854, 20)
        Me.TextBoxB3.Name = "TextBoxB3"
        Me.TextBoxB3.Size = New System.Drawing.Size(130, 21)
        Me.TextBoxB3.TabIndex = 11
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(279, 270)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 20
        Me.UcWaiterFor1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'frmVoucherList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmVoucherList"
        Me.Text = "电子券管理"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelA1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelA2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelA3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelA4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxA1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelA5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerA1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelA6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerA2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelB1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxB1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelB2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxB1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelB3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxB2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelB4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerB1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelB5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxB2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelB6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxB3 As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UcWaiterFor1 As VipApp.ucWaiterFor
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
