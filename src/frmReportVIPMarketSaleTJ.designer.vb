<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportVIPMarketSaleTJ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportVIPMarketSaleTJ))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ButChain = New System.Windows.Forms.Button
        Me.TextChain = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.TabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxD2 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBoxD = New System.Windows.Forms.GroupBox
        Me.PanelP3 = New System.Windows.Forms.Panel
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.PanelP1 = New System.Windows.Forms.Panel
        Me.PanelP2 = New System.Windows.Forms.Panel
        Me.LabelPC6 = New System.Windows.Forms.Label
        Me.LabelPB6 = New System.Windows.Forms.Label
        Me.LabelPA6 = New System.Windows.Forms.Label
        Me.LabelP12 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelPC5 = New System.Windows.Forms.Label
        Me.LabelPC4 = New System.Windows.Forms.Label
        Me.LabelPC3 = New System.Windows.Forms.Label
        Me.LabelPC2 = New System.Windows.Forms.Label
        Me.LabelPC1 = New System.Windows.Forms.Label
        Me.LabelPB5 = New System.Windows.Forms.Label
        Me.LabelPB4 = New System.Windows.Forms.Label
        Me.LabelPB3 = New System.Windows.Forms.Label
        Me.LabelPB2 = New System.Windows.Forms.Label
        Me.LabelPB1 = New System.Windows.Forms.Label
        Me.LabelPA5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelP3 = New System.Windows.Forms.Label
        Me.LabelP2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelP11 = New System.Windows.Forms.Label
        Me.LabelP10 = New System.Windows.Forms.Label
        Me.LabelPA4 = New System.Windows.Forms.Label
        Me.LabelP9 = New System.Windows.Forms.Label
        Me.LabelPA3 = New System.Windows.Forms.Label
        Me.LabelP8 = New System.Windows.Forms.Label
        Me.LabelPA2 = New System.Windows.Forms.Label
        Me.LabelP7 = New System.Windows.Forms.Label
        Me.LabelP6 = New System.Windows.Forms.Label
        Me.LabelP5 = New System.Windows.Forms.Label
        Me.LabelPA1 = New System.Windows.Forms.Label
        Me.LabelP4 = New System.Windows.Forms.Label
        Me.LabelP1 = New System.Windows.Forms.Label
        Me.TabItem4 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxB0 = New System.Windows.Forms.GroupBox
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBoxB = New System.Windows.Forms.GroupBox
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.TabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxA = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.TabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.UcWaiterFor1 = New VipApp.ucWaiterFor
        Me.GroupBox1.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.GroupBoxD2.SuspendLayout()
        Me.GroupBoxD.SuspendLayout()
        Me.PanelP3.SuspendLayout()
        Me.PanelP1.SuspendLayout()
        Me.PanelP2.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.GroupBoxB0.SuspendLayout()
        Me.GroupBoxB.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.GroupBoxA.SuspendLayout()
        Me.SuspendLayout()
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.SubTitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ButChain)
        Me.GroupBox1.Controls.Add(Me.TextChain)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1032, 76)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(310, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(593, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "注: 提成 = （房费收入 X 房费提成系数） + （日租天数 X 日租提成系数） + (钟点房数 X 钟点房提成系数)"
        'ButChain
        Me.ButChain.BackColor = System.Drawing.SystemColors.Control
        Me.ButChain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButChain.Location = New System.Drawing.Point(219, 45)
        Me.ButChain.Name = "ButChain"
        Me.ButChain.Size = New System.Drawing.Size(53, 25)
        Me.ButChain.TabIndex = 22
        Me.ButChain.Text = "选择.."
        Me.ButChain.UseVisualStyleBackColor = False
        'TextChain
        Me.TextChain.BackColor = System.Drawing.Color.White
        Me.TextChain.Location = New System.Drawing.Point(60, 46)
        Me.TextChain.Name = "TextChain"
        Me.TextChain.ReadOnly = True
        Me.TextChain.Size = New System.Drawing.Size(159, 21)
        Me.TextChain.TabIndex = 21
        Me.TextChain.Text = "<所有>"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(4, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "归属分店:"
        'ComboBox2
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(338, 17)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 20)
        Me.ComboBox2.TabIndex = 4
        'Button1
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(727, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "查询(&F)"
        Me.Button1.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(278, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "会员类型:"
        'Button3
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(887, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(73, 25)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "关闭 ESC"
        Me.Button3.UseVisualStyleBackColor = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(604, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "至"
        'Button2
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(807, 14)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 25)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "打印(&P)"
        Me.Button2.UseVisualStyleBackColor = False
        'DateTimePicker2
        Me.DateTimePicker2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(626, 16)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(92, 21)
        Me.DateTimePicker2.TabIndex = 2
        'DateTimePicker1
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(509, 16)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 21)
        Me.DateTimePicker1.TabIndex = 1
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(474, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "日期:"
        'ComboBox1
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(60, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(212, 20)
        Me.ComboBox1.TabIndex = 3
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "营业分店:"
        'ImageList1
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        'TabControl1
        Me.TabControl1.ControlBox.CloseBox.Name = ""
        Me.TabControl1.ControlBox.MenuBox.Name = ""
        Me.TabControl1.ControlBox.Name = ""
        Me.TabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabControl1.ControlBox.MenuBox, Me.TabControl1.ControlBox.CloseBox})
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.FixedTabSize = New System.Drawing.Size(110, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.ReorderTabsEnabled = True
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1032, 434)
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
        Me.TabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItem1, Me.TabItem2, Me.TabItem4})
        Me.TabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.TabControl1.Text = "TabControl1"
        'TabControlPanel4
        Me.TabControlPanel4.Controls.Add(Me.GroupBoxD2)
        Me.TabControlPanel4.Controls.Add(Me.GroupBoxD)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Size = New System.Drawing.Size(920, 434)
        Me.TabControlPanel4.TabIndex = 0
        Me.TabControlPanel4.TabItem = Me.TabItem4
        'GroupBoxD2
        Me.GroupBoxD2.BackColor = System.Drawing.Color.White
        Me.GroupBoxD2.Controls.Add(Me.Button4)
        Me.GroupBoxD2.Controls.Add(Me.TextBoxX1)
        Me.GroupBoxD2.Controls.Add(Me.Label7)
        Me.GroupBoxD2.Location = New System.Drawing.Point(3, -7)
        Me.GroupBoxD2.Name = "GroupBoxD2"
        Me.GroupBoxD2.Size = New System.Drawing.Size(570, 55)
        Me.GroupBoxD2.TabIndex = 24
        Me.GroupBoxD2.TabStop = False
        'Button4
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(204, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(93, 26)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "查询提成"
        Me.Button4.UseVisualStyleBackColor = False
        'TextBoxX1
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX1.Location = New System.Drawing.Point(65, 18)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(133, 23)
        Me.TextBoxX1.TabIndex = 22
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 14)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "会员号:"
        'GroupBoxD
        Me.GroupBoxD.BackColor = System.Drawing.Color.White
        Me.GroupBoxD.Controls.Add(Me.PanelP3)
        Me.GroupBoxD.Controls.Add(Me.PanelP1)
        Me.GroupBoxD.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBoxD.Location = New System.Drawing.Point(3, 40)
        Me.GroupBoxD.Name = "GroupBoxD"
        Me.GroupBoxD.Size = New System.Drawing.Size(1117, 469)
        Me.GroupBoxD.TabIndex = 23
        Me.GroupBoxD.TabStop = False
        'PanelP3
        Me.PanelP3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PanelP3.Controls.Add(Me.ListView4)
        Me.PanelP3.Location = New System.Drawing.Point(10, 334)
        Me.PanelP3.Name = "PanelP3"
        Me.PanelP3.Size = New System.Drawing.Size(962, 129)
        Me.PanelP3.TabIndex = 10
        'ListView4
        Me.ListView4.BackColor = System.Drawing.Color.White
        Me.ListView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40})
        Me.ListView4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView4.HideSelection = False
        Me.ListView4.LargeImageList = Me.ImageList1
        Me.ListView4.Location = New System.Drawing.Point(1, 1)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(788, 112)
        Me.ListView4.SmallImageList = Me.ImageList1
        Me.ListView4.StateImageList = Me.ImageList1
        Me.ListView4.TabIndex = 9
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        'ColumnHeader32
        Me.ColumnHeader32.Text = "会员号"
        Me.ColumnHeader32.Width = 90
        'ColumnHeader33
        Me.ColumnHeader33.Text = "会员名称"
        Me.ColumnHeader33.Width = 85
        'ColumnHeader34
        Me.ColumnHeader34.Text = "会员类型"
        Me.ColumnHeader34.Width = 110
        'ColumnHeader35
        Me.ColumnHeader35.Text = "性别"
        Me.ColumnHeader35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader35.Width = 42
        'ColumnHeader36
        Me.ColumnHeader36.Text = "联系电话"
        Me.ColumnHeader36.Width = 100
        'ColumnHeader37
        Me.ColumnHeader37.Text = "证件类型"
        Me.ColumnHeader37.Width = 80
        'ColumnHeader38
        Me.ColumnHeader38.Text = "证件号码"
        Me.ColumnHeader38.Width = 135
        'ColumnHeader39
        Me.ColumnHeader39.Text = "分销级别"
        Me.ColumnHeader39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader39.Width = 65
        'ColumnHeader40
        Me.ColumnHeader40.Text = "状态"
        Me.ColumnHeader40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader40.Width = 45
        'PanelP1
        Me.PanelP1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PanelP1.Controls.Add(Me.PanelP2)
        Me.PanelP1.Location = New System.Drawing.Point(10, 15)
        Me.PanelP1.Name = "PanelP1"
        Me.PanelP1.Size = New System.Drawing.Size(962, 313)
        Me.PanelP1.TabIndex = 9
        'PanelP2
        Me.PanelP2.BackColor = System.Drawing.Color.White
        Me.PanelP2.Controls.Add(Me.LabelPC6)
        Me.PanelP2.Controls.Add(Me.LabelPB6)
        Me.PanelP2.Controls.Add(Me.LabelPA6)
        Me.PanelP2.Controls.Add(Me.LabelP12)
        Me.PanelP2.Controls.Add(Me.Panel3)
        Me.PanelP2.Controls.Add(Me.LabelPC5)
        Me.PanelP2.Controls.Add(Me.LabelPC4)
        Me.PanelP2.Controls.Add(Me.LabelPC3)
        Me.PanelP2.Controls.Add(Me.LabelPC2)
        Me.PanelP2.Controls.Add(Me.LabelPC1)
        Me.PanelP2.Controls.Add(Me.LabelPB5)
        Me.PanelP2.Controls.Add(Me.LabelPB4)
        Me.PanelP2.Controls.Add(Me.LabelPB3)
        Me.PanelP2.Controls.Add(Me.LabelPB2)
        Me.PanelP2.Controls.Add(Me.LabelPB1)
        Me.PanelP2.Controls.Add(Me.LabelPA5)
        Me.PanelP2.Controls.Add(Me.Panel2)
        Me.PanelP2.Controls.Add(Me.LabelP3)
        Me.PanelP2.Controls.Add(Me.LabelP2)
        Me.PanelP2.Controls.Add(Me.Panel1)
        Me.PanelP2.Controls.Add(Me.LabelP11)
        Me.PanelP2.Controls.Add(Me.LabelP10)
        Me.PanelP2.Controls.Add(Me.LabelPA4)
        Me.PanelP2.Controls.Add(Me.LabelP9)
        Me.PanelP2.Controls.Add(Me.LabelPA3)
        Me.PanelP2.Controls.Add(Me.LabelP8)
        Me.PanelP2.Controls.Add(Me.LabelPA2)
        Me.PanelP2.Controls.Add(Me.LabelP7)
        Me.PanelP2.Controls.Add(Me.LabelP6)
        Me.PanelP2.Controls.Add(Me.LabelP5)
        Me.PanelP2.Controls.Add(Me.LabelPA1)
        Me.PanelP2.Controls.Add(Me.LabelP4)
        Me.PanelP2.Controls.Add(Me.LabelP1)
        Me.PanelP2.Location = New System.Drawing.Point(1, 1)
        Me.PanelP2.Name = "PanelP2"
        Me.PanelP2.Size = New System.Drawing.Size(948, 311)
        Me.PanelP2.TabIndex = 5
        'LabelPC6
        Me.LabelPC6.AutoSize = True
        Me.LabelPC6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC6.Location = New System.Drawing.Point(592, 231)
        Me.LabelPC6.Name = "LabelPC6"
        Me.LabelPC6.Size = New System.Drawing.Size(77, 14)
        Me.LabelPC6.TabIndex = 40
        Me.LabelPC6.Text = "会员消费："
        'LabelPB6
        Me.LabelPB6.AutoSize = True
        Me.LabelPB6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB6.Location = New System.Drawing.Point(592, 199)
        Me.LabelPB6.Name = "LabelPB6"
        Me.LabelPB6.Size = New System.Drawing.Size(77, 14)
        Me.LabelPB6.TabIndex = 39
        Me.LabelPB6.Text = "会员消费："
        'LabelPA6
        Me.LabelPA6.AutoSize = True
        Me.LabelPA6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA6.Location = New System.Drawing.Point(592, 164)
        Me.LabelPA6.Name = "LabelPA6"
        Me.LabelPA6.Size = New System.Drawing.Size(77, 14)
        Me.LabelPA6.TabIndex = 38
        Me.LabelPA6.Text = "会员消费："
        'LabelP12
        Me.LabelP12.AutoSize = True
        Me.LabelP12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP12.Location = New System.Drawing.Point(640, 275)
        Me.LabelP12.Name = "LabelP12"
        Me.LabelP12.Size = New System.Drawing.Size(77, 14)
        Me.LabelP12.TabIndex = 37
        Me.LabelP12.Text = "提成总额："
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Location = New System.Drawing.Point(34, 261)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(840, 1)
        Me.Panel3.TabIndex = 36
        'LabelPC5
        Me.LabelPC5.AutoSize = True
        Me.LabelPC5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC5.Location = New System.Drawing.Point(750, 231)
        Me.LabelPC5.Name = "LabelPC5"
        Me.LabelPC5.Size = New System.Drawing.Size(77, 14)
        Me.LabelPC5.TabIndex = 35
        Me.LabelPC5.Text = "提成金额："
        'LabelPC4
        Me.LabelPC4.AutoSize = True
        Me.LabelPC4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC4.Location = New System.Drawing.Point(465, 231)
        Me.LabelPC4.Name = "LabelPC4"
        Me.LabelPC4.Size = New System.Drawing.Size(77, 14)
        Me.LabelPC4.TabIndex = 34
        Me.LabelPC4.Text = "钟点次数："
        'LabelPC3
        Me.LabelPC3.AutoSize = True
        Me.LabelPC3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC3.Location = New System.Drawing.Point(336, 231)
        Me.LabelPC3.Name = "LabelPC3"
        Me.LabelPC3.Size = New System.Drawing.Size(77, 14)
        Me.LabelPC3.TabIndex = 33
        Me.LabelPC3.Text = "日租天数："
        'LabelPC2
        Me.LabelPC2.AutoSize = True
        Me.LabelPC2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC2.Location = New System.Drawing.Point(174, 231)
        Me.LabelPC2.Name = "LabelPC2"
        Me.LabelPC2.Size = New System.Drawing.Size(77, 14)
        Me.LabelPC2.TabIndex = 32
        Me.LabelPC2.Text = "房费收入："
        'LabelPC1
        Me.LabelPC1.AutoSize = True
        Me.LabelPC1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPC1.Location = New System.Drawing.Point(31, 231)
        Me.LabelPC1.Name = "LabelPC1"
        Me.LabelPC1.Size = New System.Drawing.Size(91, 14)
        Me.LabelPC1.TabIndex = 31
        Me.LabelPC1.Text = "三级会员数："
        'LabelPB5
        Me.LabelPB5.AutoSize = True
        Me.LabelPB5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB5.Location = New System.Drawing.Point(750, 199)
        Me.LabelPB5.Name = "LabelPB5"
        Me.LabelPB5.Size = New System.Drawing.Size(77, 14)
        Me.LabelPB5.TabIndex = 30
        Me.LabelPB5.Text = "提成金额："
        'LabelPB4
        Me.LabelPB4.AutoSize = True
        Me.LabelPB4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB4.Location = New System.Drawing.Point(465, 199)
        Me.LabelPB4.Name = "LabelPB4"
        Me.LabelPB4.Size = New System.Drawing.Size(77, 14)
        Me.LabelPB4.TabIndex = 29
        Me.LabelPB4.Text = "钟点次数："
        'LabelPB3
        Me.LabelPB3.AutoSize = True
        Me.LabelPB3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB3.Location = New System.Drawing.Point(336, 199)
        Me.LabelPB3.Name = "LabelPB3"
        Me.LabelPB3.Size = New System.Drawing.Size(77, 14)
        Me.LabelPB3.TabIndex = 28
        Me.LabelPB3.Text = "日租天数："
        'LabelPB2
        Me.LabelPB2.AutoSize = True
        Me.LabelPB2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB2.Location = New System.Drawing.Point(174, 199)
        Me.LabelPB2.Name = "LabelPB2"
        Me.LabelPB2.Size = New System.Drawing.Size(77, 14)
        Me.LabelPB2.TabIndex = 27
        Me.LabelPB2.Text = "房费收入："
        'LabelPB1
        Me.LabelPB1.AutoSize = True
        Me.LabelPB1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPB1.Location = New System.Drawing.Point(31, 199)
        Me.LabelPB1.Name = "LabelPB1"
        Me.LabelPB1.Size = New System.Drawing.Size(91, 14)
        Me.LabelPB1.TabIndex = 26
        Me.LabelPB1.Text = "二级会员数："
        'LabelPA5
        Me.LabelPA5.AutoSize = True
        Me.LabelPA5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA5.Location = New System.Drawing.Point(750, 164)
        Me.LabelPA5.Name = "LabelPA5"
        Me.LabelPA5.Size = New System.Drawing.Size(77, 14)
        Me.LabelPA5.TabIndex = 25
        Me.LabelPA5.Text = "提成金额："
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Location = New System.Drawing.Point(34, 148)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(840, 1)
        Me.Panel2.TabIndex = 20
        'LabelP3
        Me.LabelP3.AutoSize = True
        Me.LabelP3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP3.Location = New System.Drawing.Point(545, 50)
        Me.LabelP3.Name = "LabelP3"
        Me.LabelP3.Size = New System.Drawing.Size(77, 14)
        Me.LabelP3.TabIndex = 19
        Me.LabelP3.Text = "营业分店："
        'LabelP2
        Me.LabelP2.AutoSize = True
        Me.LabelP2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP2.Location = New System.Drawing.Point(33, 50)
        Me.LabelP2.Name = "LabelP2"
        Me.LabelP2.Size = New System.Drawing.Size(77, 14)
        Me.LabelP2.TabIndex = 18
        Me.LabelP2.Text = "营业日期："
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(34, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(840, 1)
        Me.Panel1.TabIndex = 17
        'LabelP11
        Me.LabelP11.AutoSize = True
        Me.LabelP11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP11.Location = New System.Drawing.Point(680, 121)
        Me.LabelP11.Name = "LabelP11"
        Me.LabelP11.Size = New System.Drawing.Size(49, 14)
        Me.LabelP11.TabIndex = 15
        Me.LabelP11.Text = "状态："
        'LabelP10
        Me.LabelP10.AutoSize = True
        Me.LabelP10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP10.Location = New System.Drawing.Point(465, 121)
        Me.LabelP10.Name = "LabelP10"
        Me.LabelP10.Size = New System.Drawing.Size(77, 14)
        Me.LabelP10.TabIndex = 13
        Me.LabelP10.Text = "手机号码："
        'LabelPA4
        Me.LabelPA4.AutoSize = True
        Me.LabelPA4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA4.Location = New System.Drawing.Point(465, 164)
        Me.LabelPA4.Name = "LabelPA4"
        Me.LabelPA4.Size = New System.Drawing.Size(77, 14)
        Me.LabelPA4.TabIndex = 12
        Me.LabelPA4.Text = "钟点次数："
        'LabelP9
        Me.LabelP9.AutoSize = True
        Me.LabelP9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP9.Location = New System.Drawing.Point(214, 121)
        Me.LabelP9.Name = "LabelP9"
        Me.LabelP9.Size = New System.Drawing.Size(77, 14)
        Me.LabelP9.TabIndex = 11
        Me.LabelP9.Text = "证件号码："
        'LabelPA3
        Me.LabelPA3.AutoSize = True
        Me.LabelPA3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA3.Location = New System.Drawing.Point(336, 164)
        Me.LabelPA3.Name = "LabelPA3"
        Me.LabelPA3.Size = New System.Drawing.Size(77, 14)
        Me.LabelPA3.TabIndex = 10
        Me.LabelPA3.Text = "日租天数："
        'LabelP8
        Me.LabelP8.AutoSize = True
        Me.LabelP8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP8.Location = New System.Drawing.Point(33, 121)
        Me.LabelP8.Name = "LabelP8"
        Me.LabelP8.Size = New System.Drawing.Size(77, 14)
        Me.LabelP8.TabIndex = 9
        Me.LabelP8.Text = "证件类型："
        'LabelPA2
        Me.LabelPA2.AutoSize = True
        Me.LabelPA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA2.Location = New System.Drawing.Point(174, 164)
        Me.LabelPA2.Name = "LabelPA2"
        Me.LabelPA2.Size = New System.Drawing.Size(77, 14)
        Me.LabelPA2.TabIndex = 8
        Me.LabelPA2.Text = "房费收入："
        'LabelP7
        Me.LabelP7.AutoSize = True
        Me.LabelP7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP7.Location = New System.Drawing.Point(680, 89)
        Me.LabelP7.Name = "LabelP7"
        Me.LabelP7.Size = New System.Drawing.Size(49, 14)
        Me.LabelP7.TabIndex = 7
        Me.LabelP7.Text = "性别："
        'LabelP6
        Me.LabelP6.AutoSize = True
        Me.LabelP6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP6.Location = New System.Drawing.Point(465, 89)
        Me.LabelP6.Name = "LabelP6"
        Me.LabelP6.Size = New System.Drawing.Size(77, 14)
        Me.LabelP6.TabIndex = 5
        Me.LabelP6.Text = "会员类型："
        'LabelP5
        Me.LabelP5.AutoSize = True
        Me.LabelP5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP5.Location = New System.Drawing.Point(214, 89)
        Me.LabelP5.Name = "LabelP5"
        Me.LabelP5.Size = New System.Drawing.Size(77, 14)
        Me.LabelP5.TabIndex = 3
        Me.LabelP5.Text = "会员姓名："
        'LabelPA1
        Me.LabelPA1.AutoSize = True
        Me.LabelPA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPA1.Location = New System.Drawing.Point(31, 164)
        Me.LabelPA1.Name = "LabelPA1"
        Me.LabelPA1.Size = New System.Drawing.Size(91, 14)
        Me.LabelPA1.TabIndex = 2
        Me.LabelPA1.Text = "一级会员数："
        'LabelP4
        Me.LabelP4.AutoSize = True
        Me.LabelP4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP4.Location = New System.Drawing.Point(33, 89)
        Me.LabelP4.Name = "LabelP4"
        Me.LabelP4.Size = New System.Drawing.Size(77, 14)
        Me.LabelP4.TabIndex = 1
        Me.LabelP4.Text = "会员编号："
        'LabelP1
        Me.LabelP1.AutoSize = True
        Me.LabelP1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP1.Location = New System.Drawing.Point(315, 14)
        Me.LabelP1.Name = "LabelP1"
        Me.LabelP1.Size = New System.Drawing.Size(164, 21)
        Me.LabelP1.TabIndex = 0
        Me.LabelP1.Text = "会员分销提成表"
        'TabItem4
        Me.TabItem4.AttachedControl = Me.TabControlPanel4
        Me.TabItem4.GlobalItem = False
        Me.TabItem4.Name = "TabItem4"
        Me.TabItem4.Text = "3.会员提成查询"
        'TabControlPanel2
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB0)
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Size = New System.Drawing.Size(920, 434)
        Me.TabControlPanel2.TabIndex = 0
        Me.TabControlPanel2.TabItem = Me.TabItem2
        'GroupBoxB0
        Me.GroupBoxB0.BackColor = System.Drawing.Color.White
        Me.GroupBoxB0.Controls.Add(Me.TextBoxX2)
        Me.GroupBoxB0.Controls.Add(Me.Label8)
        Me.GroupBoxB0.Location = New System.Drawing.Point(3, -7)
        Me.GroupBoxB0.Name = "GroupBoxB0"
        Me.GroupBoxB0.Size = New System.Drawing.Size(570, 55)
        Me.GroupBoxB0.TabIndex = 25
        Me.GroupBoxB0.TabStop = False
        'TextBoxX2
        Me.TextBoxX2.Border.Class = "TextBoxBorder"
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.FocusHighlightEnabled = True
        Me.TextBoxX2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX2.Location = New System.Drawing.Point(150, 18)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(133, 23)
        Me.TextBoxX2.TabIndex = 22
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 14)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "会员号|账户号|姓名:"
        'GroupBoxB
        Me.GroupBoxB.BackColor = System.Drawing.Color.White
        Me.GroupBoxB.Controls.Add(Me.ListView2)
        Me.GroupBoxB.Location = New System.Drawing.Point(3, 40)
        Me.GroupBoxB.Name = "GroupBoxB"
        Me.GroupBoxB.Size = New System.Drawing.Size(814, 224)
        Me.GroupBoxB.TabIndex = 22
        Me.GroupBoxB.TabStop = False
        'ListView2
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader42, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader23, Me.ColumnHeader15})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.LargeImageList = Me.ImageList1
        Me.ListView2.Location = New System.Drawing.Point(1, 8)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(788, 168)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.StateImageList = Me.ImageList1
        Me.ListView2.TabIndex = 9
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        'ColumnHeader8
        Me.ColumnHeader8.Text = "会员号"
        Me.ColumnHeader8.Width = 90
        'ColumnHeader9
        Me.ColumnHeader9.Text = "会员名称"
        Me.ColumnHeader9.Width = 85
        'ColumnHeader10
        Me.ColumnHeader10.Text = "会员类型"
        Me.ColumnHeader10.Width = 110
        'ColumnHeader11
        Me.ColumnHeader11.Text = "性别"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 42
        'ColumnHeader12
        Me.ColumnHeader12.Text = "联系电话"
        Me.ColumnHeader12.Width = 100
        'ColumnHeader26
        Me.ColumnHeader26.Text = "证件类型"
        Me.ColumnHeader26.Width = 80
        'ColumnHeader27
        Me.ColumnHeader27.Text = "证件号"
        Me.ColumnHeader27.Width = 135
        'ColumnHeader42
        Me.ColumnHeader42.Text = "状态"
        Me.ColumnHeader42.Width = 45
        'ColumnHeader13
        Me.ColumnHeader13.Text = "房费合计"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 72
        'ColumnHeader14
        Me.ColumnHeader14.Text = "日租天数"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 72
        'ColumnHeader23
        Me.ColumnHeader23.Text = "钟点房数"
        Me.ColumnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader23.Width = 72
        'ColumnHeader15
        Me.ColumnHeader15.Text = "消费金额"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 80
        'TabItem2
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.GlobalItem = False
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "2.会员消费统计"
        'TabControlPanel1
        Me.TabControlPanel1.Controls.Add(Me.GroupBoxA)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Size = New System.Drawing.Size(920, 434)
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        'GroupBoxA
        Me.GroupBoxA.BackColor = System.Drawing.Color.White
        Me.GroupBoxA.Controls.Add(Me.ListView1)
        Me.GroupBoxA.Location = New System.Drawing.Point(3, -7)
        Me.GroupBoxA.Name = "GroupBoxA"
        Me.GroupBoxA.Size = New System.Drawing.Size(814, 250)
        Me.GroupBoxA.TabIndex = 21
        Me.GroupBoxA.TabStop = False
        'ListView1
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader41, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader22})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(1, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(788, 168)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "会员号"
        Me.ColumnHeader1.Width = 90
        'ColumnHeader2
        Me.ColumnHeader2.Text = "会员名称"
        Me.ColumnHeader2.Width = 85
        'ColumnHeader3
        Me.ColumnHeader3.Text = "会员类型"
        Me.ColumnHeader3.Width = 110
        'ColumnHeader4
        Me.ColumnHeader4.Text = "性别"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 42
        'ColumnHeader5
        Me.ColumnHeader5.Text = "联系电话"
        Me.ColumnHeader5.Width = 100
        'ColumnHeader24
        Me.ColumnHeader24.Text = "证件类型"
        Me.ColumnHeader24.Width = 80
        'ColumnHeader25
        Me.ColumnHeader25.Text = "证件号码"
        Me.ColumnHeader25.Width = 135
        'ColumnHeader41
        Me.ColumnHeader41.Text = "状态"
        Me.ColumnHeader41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader41.Width = 45
        'ColumnHeader6
        Me.ColumnHeader6.Text = "A级会员数"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 72
        'ColumnHeader7
        Me.ColumnHeader7.Text = "B级会员数"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 72
        'ColumnHeader22
        Me.ColumnHeader22.Text = "C级会员数"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader22.Width = 72
        'TabItem1
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.GlobalItem = False
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "1.分销会员信息"
        'UcWaiterFor1
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(252, 468)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 21
        'frmReportVIPMarketSaleTJ
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1062, 586)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmReportVIPMarketSaleTJ"
        Me.Text = "会员分销统计报表"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        Me.GroupBoxD2.ResumeLayout(False)
        Me.GroupBoxD2.PerformLayout()
        Me.GroupBoxD.ResumeLayout(False)
        Me.PanelP3.ResumeLayout(False)
        Me.PanelP1.ResumeLayout(False)
        Me.PanelP2.ResumeLayout(False)
        Me.PanelP2.PerformLayout()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.GroupBoxB0.ResumeLayout(False)
        Me.GroupBoxB0.PerformLayout()
        Me.GroupBoxB.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.GroupBoxA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
