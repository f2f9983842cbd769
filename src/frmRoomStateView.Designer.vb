Partial Class frmRoomStateView
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomStateView))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelW3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelW2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelW1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RoomView = New System.Windows.Forms.Panel()
        Me.RoomNoJ0 = New VipApp.RoomSuit()
        Me.RoomNoI9 = New VipApp.RoomSuit()
        Me.RoomNoI8 = New VipApp.RoomSuit()
        Me.RoomNoI7 = New VipApp.RoomSuit()
        Me.RoomNoI6 = New VipApp.RoomSuit()
        Me.RoomNoI5 = New VipApp.RoomSuit()
        Me.RoomNoI4 = New VipApp.RoomSuit()
        Me.RoomNoI3 = New VipApp.RoomSuit()
        Me.RoomNoI2 = New VipApp.RoomSuit()
        Me.RoomNoI1 = New VipApp.RoomSuit()
        Me.RoomNoI0 = New VipApp.RoomSuit()
        Me.RoomNoH9 = New VipApp.RoomSuit()
        Me.RoomNoH8 = New VipApp.RoomSuit()
        Me.RoomNoH7 = New VipApp.RoomSuit()
        Me.RoomNoH6 = New VipApp.RoomSuit()
        Me.RoomNoH5 = New VipApp.RoomSuit()
        Me.RoomNoH4 = New VipApp.RoomSuit()
        Me.RoomNoH3 = New VipApp.RoomSuit()
        Me.RoomNoH2 = New VipApp.RoomSuit()
        Me.RoomNoH1 = New VipApp.RoomSuit()
        Me.RoomNoH0 = New VipApp.RoomSuit()
        Me.RoomNoG9 = New VipApp.RoomSuit()
        Me.RoomNoG8 = New VipApp.RoomSuit()
        Me.RoomNoG7 = New VipApp.RoomSuit()
        Me.RoomNoG6 = New VipApp.RoomSuit()
        Me.RoomNoG5 = New VipApp.RoomSuit()
        Me.RoomNoG4 = New VipApp.RoomSuit()
        Me.RoomNoG3 = New VipApp.RoomSuit()
        Me.RoomNoG2 = New VipApp.RoomSuit()
        Me.RoomNoG1 = New VipApp.RoomSuit()
        Me.RoomNoG0 = New VipApp.RoomSuit()
        Me.RoomNoF9 = New VipApp.RoomSuit()
        Me.RoomNoF8 = New VipApp.RoomSuit()
        Me.RoomNoF7 = New VipApp.RoomSuit()
        Me.RoomNoF6 = New VipApp.RoomSuit()
        Me.RoomNoF5 = New VipApp.RoomSuit()
        Me.RoomNoF4 = New VipApp.RoomSuit()
        Me.RoomNoF3 = New VipApp.RoomSuit()
        Me.RoomNoF2 = New VipApp.RoomSuit()
        Me.RoomNoF1 = New VipApp.RoomSuit()
        Me.RoomNoF0 = New VipApp.RoomSuit()
        Me.RoomNoE0 = New VipApp.RoomSuit()
        Me.RoomNoE9 = New VipApp.RoomSuit()
        Me.RoomNoE8 = New VipApp.RoomSuit()
        Me.RoomNoD9 = New VipApp.RoomSuit()
        Me.RoomNoE7 = New VipApp.RoomSuit()
        Me.RoomNoD8 = New VipApp.RoomSuit()
        Me.RoomNoE6 = New VipApp.RoomSuit()
        Me.RoomNoD7 = New VipApp.RoomSuit()
        Me.RoomNoE5 = New VipApp.RoomSuit()
        Me.RoomNoD6 = New VipApp.RoomSuit()
        Me.RoomNoE4 = New VipApp.RoomSuit()
        Me.RoomNoD5 = New VipApp.RoomSuit()
        Me.RoomNoE3 = New VipApp.RoomSuit()
        Me.RoomNoD4 = New VipApp.RoomSuit()
        Me.RoomNoE2 = New VipApp.RoomSuit()
        Me.RoomNoD3 = New VipApp.RoomSuit()
        Me.RoomNoE1 = New VipApp.RoomSuit()
        Me.RoomNoD2 = New VipApp.RoomSuit()
        Me.RoomNoD1 = New VipApp.RoomSuit()
        Me.RoomNoD0 = New VipApp.RoomSuit()
        Me.RoomNoC9 = New VipApp.RoomSuit()
        Me.RoomNoC8 = New VipApp.RoomSuit()
        Me.RoomNoC7 = New VipApp.RoomSuit()
        Me.RoomNoC6 = New VipApp.RoomSuit()
        Me.RoomNoC5 = New VipApp.RoomSuit()
        Me.RoomNoC4 = New VipApp.RoomSuit()
        Me.RoomNoC3 = New VipApp.RoomSuit()
        Me.RoomNoC2 = New VipApp.RoomSuit()
        Me.RoomNoC1 = New VipApp.RoomSuit()
        Me.RoomNoC0 = New VipApp.RoomSuit()
        Me.RoomNoB0 = New VipApp.RoomSuit()
        Me.RoomNoB9 = New VipApp.RoomSuit()
        Me.RoomNoB8 = New VipApp.RoomSuit()
        Me.RoomNoA9 = New VipApp.RoomSuit()
        Me.RoomNoB7 = New VipApp.RoomSuit()
        Me.RoomNoA8 = New VipApp.RoomSuit()
        Me.RoomNoB6 = New VipApp.RoomSuit()
        Me.RoomNoA7 = New VipApp.RoomSuit()
        Me.RoomNoB5 = New VipApp.RoomSuit()
        Me.RoomNoA6 = New VipApp.RoomSuit()
        Me.RoomNoB4 = New VipApp.RoomSuit()
        Me.RoomNoA5 = New VipApp.RoomSuit()
        Me.RoomNoB3 = New VipApp.RoomSuit()
        Me.RoomNoA4 = New VipApp.RoomSuit()
        Me.RoomNoB2 = New VipApp.RoomSuit()
        Me.RoomNoA3 = New VipApp.RoomSuit()
        Me.RoomNoB1 = New VipApp.RoomSuit()
        Me.RoomNoA2 = New VipApp.RoomSuit()
        Me.RoomNoA1 = New VipApp.RoomSuit()
        Me.RoomNoA0 = New VipApp.RoomSuit()
        Me.RoomNo99 = New VipApp.RoomSuit()
        Me.RoomNo98 = New VipApp.RoomSuit()
        Me.RoomNo97 = New VipApp.RoomSuit()
        Me.RoomNo96 = New VipApp.RoomSuit()
        Me.RoomNo95 = New VipApp.RoomSuit()
        Me.RoomNo94 = New VipApp.RoomSuit()
        Me.RoomNo93 = New VipApp.RoomSuit()
        Me.RoomNo92 = New VipApp.RoomSuit()
        Me.RoomNo91 = New VipApp.RoomSuit()
        Me.RoomNo90 = New VipApp.RoomSuit()
        Me.RoomNo80 = New VipApp.RoomSuit()
        Me.RoomNo89 = New VipApp.RoomSuit()
        Me.RoomNo88 = New VipApp.RoomSuit()
        Me.RoomNo79 = New VipApp.RoomSuit()
        Me.RoomNo87 = New VipApp.RoomSuit()
        Me.RoomNo78 = New VipApp.RoomSuit()
        Me.RoomNo86 = New VipApp.RoomSuit()
        Me.RoomNo77 = New VipApp.RoomSuit()
        Me.RoomNo85 = New VipApp.RoomSuit()
        Me.RoomNo76 = New VipApp.RoomSuit()
        Me.RoomNo84 = New VipApp.RoomSuit()
        Me.RoomNo75 = New VipApp.RoomSuit()
        Me.RoomNo83 = New VipApp.RoomSuit()
        Me.RoomNo74 = New VipApp.RoomSuit()
        Me.RoomNo82 = New VipApp.RoomSuit()
        Me.RoomNo73 = New VipApp.RoomSuit()
        Me.RoomNo81 = New VipApp.RoomSuit()
        Me.RoomNo72 = New VipApp.RoomSuit()
        Me.RoomNo71 = New VipApp.RoomSuit()
        Me.RoomNo70 = New VipApp.RoomSuit()
        Me.RoomNo69 = New VipApp.RoomSuit()
        Me.RoomNo68 = New VipApp.RoomSuit()
        Me.RoomNo67 = New VipApp.RoomSuit()
        Me.RoomNo66 = New VipApp.RoomSuit()
        Me.RoomNo65 = New VipApp.RoomSuit()
        Me.RoomNo64 = New VipApp.RoomSuit()
        Me.RoomNo63 = New VipApp.RoomSuit()
        Me.RoomNo62 = New VipApp.RoomSuit()
        Me.RoomNo61 = New VipApp.RoomSuit()
        Me.RoomNo60 = New VipApp.RoomSuit()
        Me.RoomNo50 = New VipApp.RoomSuit()
        Me.RoomNo59 = New VipApp.RoomSuit()
        Me.RoomNo58 = New VipApp.RoomSuit()
        Me.RoomNo49 = New VipApp.RoomSuit()
        Me.RoomNo57 = New VipApp.RoomSuit()
        Me.RoomNo48 = New VipApp.RoomSuit()
        Me.RoomNo56 = New VipApp.RoomSuit()
        Me.RoomNo47 = New VipApp.RoomSuit()
        Me.RoomNo55 = New VipApp.RoomSuit()
        Me.RoomNo46 = New VipApp.RoomSuit()
        Me.RoomNo54 = New VipApp.RoomSuit()
        Me.RoomNo45 = New VipApp.RoomSuit()
        Me.RoomNo53 = New VipApp.RoomSuit()
        Me.RoomNo44 = New VipApp.RoomSuit()
        Me.RoomNo52 = New VipApp.RoomSuit()
        Me.RoomNo43 = New VipApp.RoomSuit()
        Me.RoomNo51 = New VipApp.RoomSuit()
        Me.RoomNo42 = New VipApp.RoomSuit()
        Me.RoomNo41 = New VipApp.RoomSuit()
        Me.RoomNo40 = New VipApp.RoomSuit()
        Me.RoomNo39 = New VipApp.RoomSuit()
        Me.RoomNo38 = New VipApp.RoomSuit()
        Me.RoomNo37 = New VipApp.RoomSuit()
        Me.RoomNo36 = New VipApp.RoomSuit()
        Me.RoomNo35 = New VipApp.RoomSuit()
        Me.RoomNo34 = New VipApp.RoomSuit()
        Me.RoomNo33 = New VipApp.RoomSuit()
        Me.RoomNo32 = New VipApp.RoomSuit()
        Me.RoomNo31 = New VipApp.RoomSuit()
        Me.RoomNo30 = New VipApp.RoomSuit()
        Me.RoomNo20 = New VipApp.RoomSuit()
        Me.RoomNo29 = New VipApp.RoomSuit()
        Me.RoomNo28 = New VipApp.RoomSuit()
        Me.RoomNo19 = New VipApp.RoomSuit()
        Me.RoomNo27 = New VipApp.RoomSuit()
        Me.RoomNo18 = New VipApp.RoomSuit()
        Me.RoomNo26 = New VipApp.RoomSuit()
        Me.RoomNo17 = New VipApp.RoomSuit()
        Me.RoomNo25 = New VipApp.RoomSuit()
        Me.RoomNo16 = New VipApp.RoomSuit()
        Me.RoomNo24 = New VipApp.RoomSuit()
        Me.RoomNo15 = New VipApp.RoomSuit()
        Me.RoomNo23 = New VipApp.RoomSuit()
        Me.RoomNo14 = New VipApp.RoomSuit()
        Me.RoomNo22 = New VipApp.RoomSuit()
        Me.RoomNo13 = New VipApp.RoomSuit()
        Me.RoomNo21 = New VipApp.RoomSuit()
        Me.RoomNo12 = New VipApp.RoomSuit()
        Me.RoomNo11 = New VipApp.RoomSuit()
        Me.RoomNo10 = New VipApp.RoomSuit()
        Me.RoomNo09 = New VipApp.RoomSuit()
        Me.RoomNo08 = New VipApp.RoomSuit()
        Me.RoomNo07 = New VipApp.RoomSuit()
        Me.RoomNo06 = New VipApp.RoomSuit()
        Me.RoomNo05 = New VipApp.RoomSuit()
        Me.RoomNo04 = New VipApp.RoomSuit()
        Me.RoomNo03 = New VipApp.RoomSuit()
        Me.RoomNo02 = New VipApp.RoomSuit()
        Me.RoomNo01 = New VipApp.RoomSuit()
        Me.UcWaiterFor1 = New VipApp.ucWaiterFor()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.RoomView.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.SubTitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.LabelW3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.LabelW2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.LabelW1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(975, 69)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'LabelW3
        '
        Me.LabelW3.AutoSize = True
        Me.LabelW3.BackColor = System.Drawing.Color.Transparent
        Me.LabelW3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelW3.Location = New System.Drawing.Point(410, 48)
        Me.LabelW3.Name = "LabelW3"
        Me.LabelW3.Size = New System.Drawing.Size(26, 12)
        Me.LabelW3.TabIndex = 20
        Me.LabelW3.Text = "..."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(351, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "酒店日期:"
        '
        'LabelW2
        '
        Me.LabelW2.AutoSize = True
        Me.LabelW2.BackColor = System.Drawing.Color.Transparent
        Me.LabelW2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelW2.Location = New System.Drawing.Point(195, 48)
        Me.LabelW2.Name = "LabelW2"
        Me.LabelW2.Size = New System.Drawing.Size(26, 12)
        Me.LabelW2.TabIndex = 18
        Me.LabelW2.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(113, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "最后连接时间:"
        '
        'LabelW1
        '
        Me.LabelW1.AutoSize = True
        Me.LabelW1.BackColor = System.Drawing.Color.Transparent
        Me.LabelW1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelW1.Location = New System.Drawing.Point(60, 48)
        Me.LabelW1.Name = "LabelW1"
        Me.LabelW1.Size = New System.Drawing.Size(26, 12)
        Me.LabelW1.TabIndex = 16
        Me.LabelW1.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "网络状态:"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.White
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(340, 18)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(157, 20)
        Me.ComboBox2.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(282, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "客房类型:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(534, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 26)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "查询(&F)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(698, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(73, 26)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "关闭 ESC"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(616, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 26)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "预订登记"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(60, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(217, 20)
        Me.ComboBox1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "所属分店:"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RoomView)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(975, 780)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        '
        'RoomView
        '
        Me.RoomView.AutoScroll = True
        Me.RoomView.BackColor = System.Drawing.Color.OldLace
        Me.RoomView.Controls.Add(Me.RoomNoJ0)
        Me.RoomView.Controls.Add(Me.RoomNoI9)
        Me.RoomView.Controls.Add(Me.RoomNoI8)
        Me.RoomView.Controls.Add(Me.RoomNoI7)
        Me.RoomView.Controls.Add(Me.RoomNoI6)
        Me.RoomView.Controls.Add(Me.RoomNoI5)
        Me.RoomView.Controls.Add(Me.RoomNoI4)
        Me.RoomView.Controls.Add(Me.RoomNoI3)
        Me.RoomView.Controls.Add(Me.RoomNoI2)
        Me.RoomView.Controls.Add(Me.RoomNoI1)
        Me.RoomView.Controls.Add(Me.RoomNoI0)
        Me.RoomView.Controls.Add(Me.RoomNoH9)
        Me.RoomView.Controls.Add(Me.RoomNoH8)
        Me.RoomView.Controls.Add(Me.RoomNoH7)
        Me.RoomView.Controls.Add(Me.RoomNoH6)
        Me.RoomView.Controls.Add(Me.RoomNoH5)
        Me.RoomView.Controls.Add(Me.RoomNoH4)
        Me.RoomView.Controls.Add(Me.RoomNoH3)
        Me.RoomView.Controls.Add(Me.RoomNoH2)
        Me.RoomView.Controls.Add(Me.RoomNoH1)
        Me.RoomView.Controls.Add(Me.RoomNoH0)
        Me.RoomView.Controls.Add(Me.RoomNoG9)
        Me.RoomView.Controls.Add(Me.RoomNoG8)
        Me.RoomView.Controls.Add(Me.RoomNoG7)
        Me.RoomView.Controls.Add(Me.RoomNoG6)
        Me.RoomView.Controls.Add(Me.RoomNoG5)
        Me.RoomView.Controls.Add(Me.RoomNoG4)
        Me.RoomView.Controls.Add(Me.RoomNoG3)
        Me.RoomView.Controls.Add(Me.RoomNoG2)
        Me.RoomView.Controls.Add(Me.RoomNoG1)
        Me.RoomView.Controls.Add(Me.RoomNoG0)
        Me.RoomView.Controls.Add(Me.RoomNoF9)
        Me.RoomView.Controls.Add(Me.RoomNoF8)
        Me.RoomView.Controls.Add(Me.RoomNoF7)
        Me.RoomView.Controls.Add(Me.RoomNoF6)
        Me.RoomView.Controls.Add(Me.RoomNoF5)
        Me.RoomView.Controls.Add(Me.RoomNoF4)
        Me.RoomView.Controls.Add(Me.RoomNoF3)
        Me.RoomView.Controls.Add(Me.RoomNoF2)
        Me.RoomView.Controls.Add(Me.RoomNoF1)
        Me.RoomView.Controls.Add(Me.RoomNoF0)
        Me.RoomView.Controls.Add(Me.RoomNoE0)
        Me.RoomView.Controls.Add(Me.RoomNoE9)
        Me.RoomView.Controls.Add(Me.RoomNoE8)
        Me.RoomView.Controls.Add(Me.RoomNoD9)
        Me.RoomView.Controls.Add(Me.RoomNoE7)
        Me.RoomView.Controls.Add(Me.RoomNoD8)
        Me.RoomView.Controls.Add(Me.RoomNoE6)
        Me.RoomView.Controls.Add(Me.RoomNoD7)
        Me.RoomView.Controls.Add(Me.RoomNoE5)
        Me.RoomView.Controls.Add(Me.RoomNoD6)
        Me.RoomView.Controls.Add(Me.RoomNoE4)
        Me.RoomView.Controls.Add(Me.RoomNoD5)
        Me.RoomView.Controls.Add(Me.RoomNoE3)
        Me.RoomView.Controls.Add(Me.RoomNoD4)
        Me.RoomView.Controls.Add(Me.RoomNoE2)
        Me.RoomView.Controls.Add(Me.RoomNoD3)
        Me.RoomView.Controls.Add(Me.RoomNoE1)
        Me.RoomView.Controls.Add(Me.RoomNoD2)
        Me.RoomView.Controls.Add(Me.RoomNoD1)
        Me.RoomView.Controls.Add(Me.RoomNoD0)
        Me.RoomView.Controls.Add(Me.RoomNoC9)
        Me.RoomView.Controls.Add(Me.RoomNoC8)
        Me.RoomView.Controls.Add(Me.RoomNoC7)
        Me.RoomView.Controls.Add(Me.RoomNoC6)
        Me.RoomView.Controls.Add(Me.RoomNoC5)
        Me.RoomView.Controls.Add(Me.RoomNoC4)
        Me.RoomView.Controls.Add(Me.RoomNoC3)
        Me.RoomView.Controls.Add(Me.RoomNoC2)
        Me.RoomView.Controls.Add(Me.RoomNoC1)
        Me.RoomView.Controls.Add(Me.RoomNoC0)
        Me.RoomView.Controls.Add(Me.RoomNoB0)
        Me.RoomView.Controls.Add(Me.RoomNoB9)
        Me.RoomView.Controls.Add(Me.RoomNoB8)
        Me.RoomView.Controls.Add(Me.RoomNoA9)
        Me.RoomView.Controls.Add(Me.RoomNoB7)
        Me.RoomView.Controls.Add(Me.RoomNoA8)
        Me.RoomView.Controls.Add(Me.RoomNoB6)
        Me.RoomView.Controls.Add(Me.RoomNoA7)
        Me.RoomView.Controls.Add(Me.RoomNoB5)
        Me.RoomView.Controls.Add(Me.RoomNoA6)
        Me.RoomView.Controls.Add(Me.RoomNoB4)
        Me.RoomView.Controls.Add(Me.RoomNoA5)
        Me.RoomView.Controls.Add(Me.RoomNoB3)
        Me.RoomView.Controls.Add(Me.RoomNoA4)
        Me.RoomView.Controls.Add(Me.RoomNoB2)
        Me.RoomView.Controls.Add(Me.RoomNoA3)
        Me.RoomView.Controls.Add(Me.RoomNoB1)
        Me.RoomView.Controls.Add(Me.RoomNoA2)
        Me.RoomView.Controls.Add(Me.RoomNoA1)
        Me.RoomView.Controls.Add(Me.RoomNoA0)
        Me.RoomView.Controls.Add(Me.RoomNo99)
        Me.RoomView.Controls.Add(Me.RoomNo98)
        Me.RoomView.Controls.Add(Me.RoomNo97)
        Me.RoomView.Controls.Add(Me.RoomNo96)
        Me.RoomView.Controls.Add(Me.RoomNo95)
        Me.RoomView.Controls.Add(Me.RoomNo94)
        Me.RoomView.Controls.Add(Me.RoomNo93)
        Me.RoomView.Controls.Add(Me.RoomNo92)
        Me.RoomView.Controls.Add(Me.RoomNo91)
        Me.RoomView.Controls.Add(Me.RoomNo90)
        Me.RoomView.Controls.Add(Me.RoomNo80)
        Me.RoomView.Controls.Add(Me.RoomNo89)
        Me.RoomView.Controls.Add(Me.RoomNo88)
        Me.RoomView.Controls.Add(Me.RoomNo79)
        Me.RoomView.Controls.Add(Me.RoomNo87)
        Me.RoomView.Controls.Add(Me.RoomNo78)
        Me.RoomView.Controls.Add(Me.RoomNo86)
        Me.RoomView.Controls.Add(Me.RoomNo77)
        Me.RoomView.Controls.Add(Me.RoomNo85)
        Me.RoomView.Controls.Add(Me.RoomNo76)
        Me.RoomView.Controls.Add(Me.RoomNo84)
        Me.RoomView.Controls.Add(Me.RoomNo75)
        Me.RoomView.Controls.Add(Me.RoomNo83)
        Me.RoomView.Controls.Add(Me.RoomNo74)
        Me.RoomView.Controls.Add(Me.RoomNo82)
        Me.RoomView.Controls.Add(Me.RoomNo73)
        Me.RoomView.Controls.Add(Me.RoomNo81)
        Me.RoomView.Controls.Add(Me.RoomNo72)
        Me.RoomView.Controls.Add(Me.RoomNo71)
        Me.RoomView.Controls.Add(Me.RoomNo70)
        Me.RoomView.Controls.Add(Me.RoomNo69)
        Me.RoomView.Controls.Add(Me.RoomNo68)
        Me.RoomView.Controls.Add(Me.RoomNo67)
        Me.RoomView.Controls.Add(Me.RoomNo66)
        Me.RoomView.Controls.Add(Me.RoomNo65)
        Me.RoomView.Controls.Add(Me.RoomNo64)
        Me.RoomView.Controls.Add(Me.RoomNo63)
        Me.RoomView.Controls.Add(Me.RoomNo62)
        Me.RoomView.Controls.Add(Me.RoomNo61)
        Me.RoomView.Controls.Add(Me.RoomNo60)
        Me.RoomView.Controls.Add(Me.RoomNo50)
        Me.RoomView.Controls.Add(Me.RoomNo59)
        Me.RoomView.Controls.Add(Me.RoomNo58)
        Me.RoomView.Controls.Add(Me.RoomNo49)
        Me.RoomView.Controls.Add(Me.RoomNo57)
        Me.RoomView.Controls.Add(Me.RoomNo48)
        Me.RoomView.Controls.Add(Me.RoomNo56)
        Me.RoomView.Controls.Add(Me.RoomNo47)
        Me.RoomView.Controls.Add(Me.RoomNo55)
        Me.RoomView.Controls.Add(Me.RoomNo46)
        Me.RoomView.Controls.Add(Me.RoomNo54)
        Me.RoomView.Controls.Add(Me.RoomNo45)
        Me.RoomView.Controls.Add(Me.RoomNo53)
        Me.RoomView.Controls.Add(Me.RoomNo44)
        Me.RoomView.Controls.Add(Me.RoomNo52)
        Me.RoomView.Controls.Add(Me.RoomNo43)
        Me.RoomView.Controls.Add(Me.RoomNo51)
        Me.RoomView.Controls.Add(Me.RoomNo42)
        Me.RoomView.Controls.Add(Me.RoomNo41)
        Me.RoomView.Controls.Add(Me.RoomNo40)
        Me.RoomView.Controls.Add(Me.RoomNo39)
        Me.RoomView.Controls.Add(Me.RoomNo38)
        Me.RoomView.Controls.Add(Me.RoomNo37)
        Me.RoomView.Controls.Add(Me.RoomNo36)
        Me.RoomView.Controls.Add(Me.RoomNo35)
        Me.RoomView.Controls.Add(Me.RoomNo34)
        Me.RoomView.Controls.Add(Me.RoomNo33)
        Me.RoomView.Controls.Add(Me.RoomNo32)
        Me.RoomView.Controls.Add(Me.RoomNo31)
        Me.RoomView.Controls.Add(Me.RoomNo30)
        Me.RoomView.Controls.Add(Me.RoomNo20)
        Me.RoomView.Controls.Add(Me.RoomNo29)
        Me.RoomView.Controls.Add(Me.RoomNo28)
        Me.RoomView.Controls.Add(Me.RoomNo19)
        Me.RoomView.Controls.Add(Me.RoomNo27)
        Me.RoomView.Controls.Add(Me.RoomNo18)
        Me.RoomView.Controls.Add(Me.RoomNo26)
        Me.RoomView.Controls.Add(Me.RoomNo17)
        Me.RoomView.Controls.Add(Me.RoomNo25)
        Me.RoomView.Controls.Add(Me.RoomNo16)
        Me.RoomView.Controls.Add(Me.RoomNo24)
        Me.RoomView.Controls.Add(Me.RoomNo15)
        Me.RoomView.Controls.Add(Me.RoomNo23)
        Me.RoomView.Controls.Add(Me.RoomNo14)
        Me.RoomView.Controls.Add(Me.RoomNo22)
        Me.RoomView.Controls.Add(Me.RoomNo13)
        Me.RoomView.Controls.Add(Me.RoomNo21)
        Me.RoomView.Controls.Add(Me.RoomNo12)
        Me.RoomView.Controls.Add(Me.RoomNo11)
        Me.RoomView.Controls.Add(Me.RoomNo10)
        Me.RoomView.Controls.Add(Me.RoomNo09)
        Me.RoomView.Controls.Add(Me.RoomNo08)
        Me.RoomView.Controls.Add(Me.RoomNo07)
        Me.RoomView.Controls.Add(Me.RoomNo06)
        Me.RoomView.Controls.Add(Me.RoomNo05)
        Me.RoomView.Controls.Add(Me.RoomNo04)
        Me.RoomView.Controls.Add(Me.RoomNo03)
        Me.RoomView.Controls.Add(Me.RoomNo02)
        Me.RoomView.Controls.Add(Me.RoomNo01)
        Me.RoomView.Location = New System.Drawing.Point(2, 8)
        Me.RoomView.Name = "RoomView"
        Me.RoomView.Padding = New System.Windows.Forms.Padding(0, 0, 10, 10)
        Me.RoomView.Size = New System.Drawing.Size(870, 760)
        Me.RoomView.TabIndex = 189
        '
        'RoomNoJ0
        '
        Me.RoomNoJ0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoJ0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoJ0.Location = New System.Drawing.Point(765, 480)
        Me.RoomNoJ0.Name = "RoomNoJ0"
        Me.RoomNoJ0.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoJ0.TabIndex = 266
        Me.RoomNoJ0.Visible = False
        '
        'RoomNoI9
        '
        Me.RoomNoI9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI9.Location = New System.Drawing.Point(765, 427)
        Me.RoomNoI9.Name = "RoomNoI9"
        Me.RoomNoI9.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI9.TabIndex = 265
        Me.RoomNoI9.Visible = False
        '
        'RoomNoI8
        '
        Me.RoomNoI8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI8.Location = New System.Drawing.Point(765, 374)
        Me.RoomNoI8.Name = "RoomNoI8"
        Me.RoomNoI8.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI8.TabIndex = 264
        Me.RoomNoI8.Visible = False
        '
        'RoomNoI7
        '
        Me.RoomNoI7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI7.Location = New System.Drawing.Point(765, 321)
        Me.RoomNoI7.Name = "RoomNoI7"
        Me.RoomNoI7.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI7.TabIndex = 263
        Me.RoomNoI7.Visible = False
        '
        'RoomNoI6
        '
        Me.RoomNoI6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI6.Location = New System.Drawing.Point(765, 268)
        Me.RoomNoI6.Name = "RoomNoI6"
        Me.RoomNoI6.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI6.TabIndex = 262
        Me.RoomNoI6.Visible = False
        '
        'RoomNoI5
        '
        Me.RoomNoI5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI5.Location = New System.Drawing.Point(765, 215)
        Me.RoomNoI5.Name = "RoomNoI5"
        Me.RoomNoI5.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI5.TabIndex = 261
        Me.RoomNoI5.Visible = False
        '
        'RoomNoI4
        '
        Me.RoomNoI4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI4.Location = New System.Drawing.Point(765, 162)
        Me.RoomNoI4.Name = "RoomNoI4"
        Me.RoomNoI4.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI4.TabIndex = 260
        Me.RoomNoI4.Visible = False
        '
        'RoomNoI3
        '
        Me.RoomNoI3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI3.Location = New System.Drawing.Point(765, 109)
        Me.RoomNoI3.Name = "RoomNoI3"
        Me.RoomNoI3.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI3.TabIndex = 259
        Me.RoomNoI3.Visible = False
        '
        'RoomNoI2
        '
        Me.RoomNoI2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI2.Location = New System.Drawing.Point(765, 56)
        Me.RoomNoI2.Name = "RoomNoI2"
        Me.RoomNoI2.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI2.TabIndex = 258
        Me.RoomNoI2.Visible = False
        '
        'RoomNoI1
        '
        Me.RoomNoI1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI1.Location = New System.Drawing.Point(765, 3)
        Me.RoomNoI1.Name = "RoomNoI1"
        Me.RoomNoI1.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI1.TabIndex = 257
        Me.RoomNoI1.Visible = False
        '
        'RoomNoI0
        '
        Me.RoomNoI0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoI0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoI0.Location = New System.Drawing.Point(722, 480)
        Me.RoomNoI0.Name = "RoomNoI0"
        Me.RoomNoI0.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoI0.TabIndex = 256
        Me.RoomNoI0.Visible = False
        '
        'RoomNoH9
        '
        Me.RoomNoH9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH9.Location = New System.Drawing.Point(722, 427)
        Me.RoomNoH9.Name = "RoomNoH9"
        Me.RoomNoH9.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH9.TabIndex = 255
        Me.RoomNoH9.Visible = False
        '
        'RoomNoH8
        '
        Me.RoomNoH8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH8.Location = New System.Drawing.Point(722, 374)
        Me.RoomNoH8.Name = "RoomNoH8"
        Me.RoomNoH8.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH8.TabIndex = 254
        Me.RoomNoH8.Visible = False
        '
        'RoomNoH7
        '
        Me.RoomNoH7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH7.Location = New System.Drawing.Point(722, 321)
        Me.RoomNoH7.Name = "RoomNoH7"
        Me.RoomNoH7.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH7.TabIndex = 253
        Me.RoomNoH7.Visible = False
        '
        'RoomNoH6
        '
        Me.RoomNoH6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH6.Location = New System.Drawing.Point(722, 268)
        Me.RoomNoH6.Name = "RoomNoH6"
        Me.RoomNoH6.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH6.TabIndex = 252
        Me.RoomNoH6.Visible = False
        '
        'RoomNoH5
        '
        Me.RoomNoH5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH5.Location = New System.Drawing.Point(722, 215)
        Me.RoomNoH5.Name = "RoomNoH5"
        Me.RoomNoH5.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH5.TabIndex = 251
        Me.RoomNoH5.Visible = False
        '
        'RoomNoH4
        '
        Me.RoomNoH4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH4.Location = New System.Drawing.Point(722, 162)
        Me.RoomNoH4.Name = "RoomNoH4"
        Me.RoomNoH4.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH4.TabIndex = 250
        Me.RoomNoH4.Visible = False
        '
        'RoomNoH3
        '
        Me.RoomNoH3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH3.Location = New System.Drawing.Point(722, 109)
        Me.RoomNoH3.Name = "RoomNoH3"
        Me.RoomNoH3.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH3.TabIndex = 249
        Me.RoomNoH3.Visible = False
        '
        'RoomNoH2
        '
        Me.RoomNoH2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH2.Location = New System.Drawing.Point(722, 56)
        Me.RoomNoH2.Name = "RoomNoH2"
        Me.RoomNoH2.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH2.TabIndex = 248
        Me.RoomNoH2.Visible = False
        '
        'RoomNoH1
        '
        Me.RoomNoH1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH1.Location = New System.Drawing.Point(722, 3)
        Me.RoomNoH1.Name = "RoomNoH1"
        Me.RoomNoH1.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH1.TabIndex = 247
        Me.RoomNoH1.Visible = False
        '
        'RoomNoH0
        '
        Me.RoomNoH0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoH0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoH0.Location = New System.Drawing.Point(679, 480)
        Me.RoomNoH0.Name = "RoomNoH0"
        Me.RoomNoH0.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoH0.TabIndex = 246
        Me.RoomNoH0.Visible = False
        '
        'RoomNoG9
        '
        Me.RoomNoG9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG9.Location = New System.Drawing.Point(679, 427)
        Me.RoomNoG9.Name = "RoomNoG9"
        Me.RoomNoG9.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG9.TabIndex = 245
        Me.RoomNoG9.Visible = False
        '
        'RoomNoG8
        '
        Me.RoomNoG8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG8.Location = New System.Drawing.Point(679, 374)
        Me.RoomNoG8.Name = "RoomNoG8"
        Me.RoomNoG8.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG8.TabIndex = 244
        Me.RoomNoG8.Visible = False
        '
        'RoomNoG7
        '
        Me.RoomNoG7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG7.Location = New System.Drawing.Point(679, 321)
        Me.RoomNoG7.Name = "RoomNoG7"
        Me.RoomNoG7.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG7.TabIndex = 243
        Me.RoomNoG7.Visible = False
        '
        'RoomNoG6
        '
        Me.RoomNoG6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG6.Location = New System.Drawing.Point(679, 268)
        Me.RoomNoG6.Name = "RoomNoG6"
        Me.RoomNoG6.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG6.TabIndex = 242
        Me.RoomNoG6.Visible = False
        '
        'RoomNoG5
        '
        Me.RoomNoG5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG5.Location = New System.Drawing.Point(679, 215)
        Me.RoomNoG5.Name = "RoomNoG5"
        Me.RoomNoG5.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG5.TabIndex = 241
        Me.RoomNoG5.Visible = False
        '
        'RoomNoG4
        '
        Me.RoomNoG4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG4.Location = New System.Drawing.Point(679, 162)
        Me.RoomNoG4.Name = "RoomNoG4"
        Me.RoomNoG4.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG4.TabIndex = 240
        Me.RoomNoG4.Visible = False
        '
        'RoomNoG3
        '
        Me.RoomNoG3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG3.Location = New System.Drawing.Point(679, 109)
        Me.RoomNoG3.Name = "RoomNoG3"
        Me.RoomNoG3.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG3.TabIndex = 239
        Me.RoomNoG3.Visible = False
        '
        'RoomNoG2
        '
        Me.RoomNoG2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG2.Location = New System.Drawing.Point(679, 56)
        Me.RoomNoG2.Name = "RoomNoG2"
        Me.RoomNoG2.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG2.TabIndex = 238
        Me.RoomNoG2.Visible = False
        '
        'RoomNoG1
        '
        Me.RoomNoG1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG1.Location = New System.Drawing.Point(679, 3)
        Me.RoomNoG1.Name = "RoomNoG1"
        Me.RoomNoG1.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG1.TabIndex = 237
        Me.RoomNoG1.Visible = False
        '
        'RoomNoG0
        '
        Me.RoomNoG0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoG0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoG0.Location = New System.Drawing.Point(636, 480)
        Me.RoomNoG0.Name = "RoomNoG0"
        Me.RoomNoG0.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoG0.TabIndex = 236
        Me.RoomNoG0.Visible = False
        '
        'RoomNoF9
        '
        Me.RoomNoF9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF9.Location = New System.Drawing.Point(636, 427)
        Me.RoomNoF9.Name = "RoomNoF9"
        Me.RoomNoF9.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF9.TabIndex = 235
        Me.RoomNoF9.Visible = False
        '
        'RoomNoF8
        '
        Me.RoomNoF8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF8.Location = New System.Drawing.Point(636, 374)
        Me.RoomNoF8.Name = "RoomNoF8"
        Me.RoomNoF8.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF8.TabIndex = 234
        Me.RoomNoF8.Visible = False
        '
        'RoomNoF7
        '
        Me.RoomNoF7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF7.Location = New System.Drawing.Point(636, 321)
        Me.RoomNoF7.Name = "RoomNoF7"
        Me.RoomNoF7.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF7.TabIndex = 233
        Me.RoomNoF7.Visible = False
        '
        'RoomNoF6
        '
        Me.RoomNoF6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF6.Location = New System.Drawing.Point(636, 268)
        Me.RoomNoF6.Name = "RoomNoF6"
        Me.RoomNoF6.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF6.TabIndex = 232
        Me.RoomNoF6.Visible = False
        '
        'RoomNoF5
        '
        Me.RoomNoF5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF5.Location = New System.Drawing.Point(636, 215)
        Me.RoomNoF5.Name = "RoomNoF5"
        Me.RoomNoF5.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF5.TabIndex = 231
        Me.RoomNoF5.Visible = False
        '
        'RoomNoF4
        '
        Me.RoomNoF4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF4.Location = New System.Drawing.Point(636, 162)
        Me.RoomNoF4.Name = "RoomNoF4"
        Me.RoomNoF4.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF4.TabIndex = 230
        Me.RoomNoF4.Visible = False
        '
        'RoomNoF3
        '
        Me.RoomNoF3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF3.Location = New System.Drawing.Point(636, 109)
        Me.RoomNoF3.Name = "RoomNoF3"
        Me.RoomNoF3.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF3.TabIndex = 229
        Me.RoomNoF3.Visible = False
        '
        'RoomNoF2
        '
        Me.RoomNoF2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF2.Location = New System.Drawing.Point(636, 56)
        Me.RoomNoF2.Name = "RoomNoF2"
        Me.RoomNoF2.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF2.TabIndex = 228
        Me.RoomNoF2.Visible = False
        '
        'RoomNoF1
        '
        Me.RoomNoF1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF1.Location = New System.Drawing.Point(636, 3)
        Me.RoomNoF1.Name = "RoomNoF1"
        Me.RoomNoF1.Size = New System.Drawing.Size(37, 53)
        Me.RoomNoF1.TabIndex = 227
        Me.RoomNoF1.Visible = False
        '
        'RoomNoF0
        '
        Me.RoomNoF0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoF0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoF0.Location = New System.Drawing.Point(561, 705)
        Me.RoomNoF0.Name = "RoomNoF0"
        Me.RoomNoF0.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoF0.TabIndex = 226
        Me.RoomNoF0.Visible = False
        '
        'RoomNoE0
        '
        Me.RoomNoE0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE0.Location = New System.Drawing.Point(561, 659)
        Me.RoomNoE0.Name = "RoomNoE0"
        Me.RoomNoE0.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE0.TabIndex = 216
        Me.RoomNoE0.Visible = False
        '
        'RoomNoE9
        '
        Me.RoomNoE9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE9.Location = New System.Drawing.Point(508, 705)
        Me.RoomNoE9.Name = "RoomNoE9"
        Me.RoomNoE9.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE9.TabIndex = 225
        Me.RoomNoE9.Visible = False
        '
        'RoomNoE8
        '
        Me.RoomNoE8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE8.Location = New System.Drawing.Point(455, 705)
        Me.RoomNoE8.Name = "RoomNoE8"
        Me.RoomNoE8.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE8.TabIndex = 224
        Me.RoomNoE8.Visible = False
        '
        'RoomNoD9
        '
        Me.RoomNoD9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD9.Location = New System.Drawing.Point(508, 659)
        Me.RoomNoD9.Name = "RoomNoD9"
        Me.RoomNoD9.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD9.TabIndex = 215
        Me.RoomNoD9.Visible = False
        '
        'RoomNoE7
        '
        Me.RoomNoE7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE7.Location = New System.Drawing.Point(402, 705)
        Me.RoomNoE7.Name = "RoomNoE7"
        Me.RoomNoE7.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE7.TabIndex = 223
        Me.RoomNoE7.Visible = False
        '
        'RoomNoD8
        '
        Me.RoomNoD8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD8.Location = New System.Drawing.Point(455, 659)
        Me.RoomNoD8.Name = "RoomNoD8"
        Me.RoomNoD8.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD8.TabIndex = 214
        Me.RoomNoD8.Visible = False
        '
        'RoomNoE6
        '
        Me.RoomNoE6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE6.Location = New System.Drawing.Point(349, 705)
        Me.RoomNoE6.Name = "RoomNoE6"
        Me.RoomNoE6.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE6.TabIndex = 222
        Me.RoomNoE6.Visible = False
        '
        'RoomNoD7
        '
        Me.RoomNoD7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD7.Location = New System.Drawing.Point(402, 659)
        Me.RoomNoD7.Name = "RoomNoD7"
        Me.RoomNoD7.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD7.TabIndex = 213
        Me.RoomNoD7.Visible = False
        '
        'RoomNoE5
        '
        Me.RoomNoE5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE5.Location = New System.Drawing.Point(296, 705)
        Me.RoomNoE5.Name = "RoomNoE5"
        Me.RoomNoE5.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE5.TabIndex = 221
        Me.RoomNoE5.Visible = False
        '
        'RoomNoD6
        '
        Me.RoomNoD6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD6.Location = New System.Drawing.Point(349, 659)
        Me.RoomNoD6.Name = "RoomNoD6"
        Me.RoomNoD6.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD6.TabIndex = 212
        Me.RoomNoD6.Visible = False
        '
        'RoomNoE4
        '
        Me.RoomNoE4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE4.Location = New System.Drawing.Point(243, 705)
        Me.RoomNoE4.Name = "RoomNoE4"
        Me.RoomNoE4.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE4.TabIndex = 220
        Me.RoomNoE4.Visible = False
        '
        'RoomNoD5
        '
        Me.RoomNoD5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD5.Location = New System.Drawing.Point(296, 659)
        Me.RoomNoD5.Name = "RoomNoD5"
        Me.RoomNoD5.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD5.TabIndex = 211
        Me.RoomNoD5.Visible = False
        '
        'RoomNoE3
        '
        Me.RoomNoE3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE3.Location = New System.Drawing.Point(190, 705)
        Me.RoomNoE3.Name = "RoomNoE3"
        Me.RoomNoE3.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoE3.TabIndex = 219
        Me.RoomNoE3.Visible = False
        '
        'RoomNoD4
        '
        Me.RoomNoD4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD4.Location = New System.Drawing.Point(243, 659)
        Me.RoomNoD4.Name = "RoomNoD4"
        Me.RoomNoD4.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD4.TabIndex = 210
        Me.RoomNoD4.Visible = False
        '
        'RoomNoE2
        '
        Me.RoomNoE2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE2.Location = New System.Drawing.Point(95, 705)
        Me.RoomNoE2.Name = "RoomNoE2"
        Me.RoomNoE2.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoE2.TabIndex = 218
        Me.RoomNoE2.Visible = False
        '
        'RoomNoD3
        '
        Me.RoomNoD3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD3.Location = New System.Drawing.Point(190, 659)
        Me.RoomNoD3.Name = "RoomNoD3"
        Me.RoomNoD3.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD3.TabIndex = 209
        Me.RoomNoD3.Visible = False
        '
        'RoomNoE1
        '
        Me.RoomNoE1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoE1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoE1.Location = New System.Drawing.Point(0, 705)
        Me.RoomNoE1.Name = "RoomNoE1"
        Me.RoomNoE1.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoE1.TabIndex = 217
        Me.RoomNoE1.Visible = False
        '
        'RoomNoD2
        '
        Me.RoomNoD2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD2.Location = New System.Drawing.Point(95, 659)
        Me.RoomNoD2.Name = "RoomNoD2"
        Me.RoomNoD2.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoD2.TabIndex = 208
        Me.RoomNoD2.Visible = False
        '
        'RoomNoD1
        '
        Me.RoomNoD1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD1.Location = New System.Drawing.Point(0, 659)
        Me.RoomNoD1.Name = "RoomNoD1"
        Me.RoomNoD1.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoD1.TabIndex = 207
        Me.RoomNoD1.Visible = False
        '
        'RoomNoD0
        '
        Me.RoomNoD0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoD0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoD0.Location = New System.Drawing.Point(561, 613)
        Me.RoomNoD0.Name = "RoomNoD0"
        Me.RoomNoD0.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoD0.TabIndex = 206
        Me.RoomNoD0.Visible = False
        '
        'RoomNoC9
        '
        Me.RoomNoC9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC9.Location = New System.Drawing.Point(508, 613)
        Me.RoomNoC9.Name = "RoomNoC9"
        Me.RoomNoC9.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC9.TabIndex = 205
        Me.RoomNoC9.Visible = False
        '
        'RoomNoC8
        '
        Me.RoomNoC8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC8.Location = New System.Drawing.Point(455, 613)
        Me.RoomNoC8.Name = "RoomNoC8"
        Me.RoomNoC8.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC8.TabIndex = 204
        Me.RoomNoC8.Visible = False
        '
        'RoomNoC7
        '
        Me.RoomNoC7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC7.Location = New System.Drawing.Point(402, 613)
        Me.RoomNoC7.Name = "RoomNoC7"
        Me.RoomNoC7.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC7.TabIndex = 203
        Me.RoomNoC7.Visible = False
        '
        'RoomNoC6
        '
        Me.RoomNoC6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC6.Location = New System.Drawing.Point(349, 613)
        Me.RoomNoC6.Name = "RoomNoC6"
        Me.RoomNoC6.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC6.TabIndex = 202
        Me.RoomNoC6.Visible = False
        '
        'RoomNoC5
        '
        Me.RoomNoC5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC5.Location = New System.Drawing.Point(296, 613)
        Me.RoomNoC5.Name = "RoomNoC5"
        Me.RoomNoC5.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC5.TabIndex = 201
        Me.RoomNoC5.Visible = False
        '
        'RoomNoC4
        '
        Me.RoomNoC4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC4.Location = New System.Drawing.Point(243, 613)
        Me.RoomNoC4.Name = "RoomNoC4"
        Me.RoomNoC4.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC4.TabIndex = 200
        Me.RoomNoC4.Visible = False
        '
        'RoomNoC3
        '
        Me.RoomNoC3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC3.Location = New System.Drawing.Point(190, 613)
        Me.RoomNoC3.Name = "RoomNoC3"
        Me.RoomNoC3.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC3.TabIndex = 199
        Me.RoomNoC3.Visible = False
        '
        'RoomNoC2
        '
        Me.RoomNoC2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC2.Location = New System.Drawing.Point(95, 613)
        Me.RoomNoC2.Name = "RoomNoC2"
        Me.RoomNoC2.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoC2.TabIndex = 198
        Me.RoomNoC2.Visible = False
        '
        'RoomNoC1
        '
        Me.RoomNoC1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC1.Location = New System.Drawing.Point(0, 613)
        Me.RoomNoC1.Name = "RoomNoC1"
        Me.RoomNoC1.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoC1.TabIndex = 197
        Me.RoomNoC1.Visible = False
        '
        'RoomNoC0
        '
        Me.RoomNoC0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoC0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoC0.Location = New System.Drawing.Point(561, 567)
        Me.RoomNoC0.Name = "RoomNoC0"
        Me.RoomNoC0.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoC0.TabIndex = 120
        Me.RoomNoC0.Visible = False
        '
        'RoomNoB0
        '
        Me.RoomNoB0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB0.Location = New System.Drawing.Point(561, 530)
        Me.RoomNoB0.Name = "RoomNoB0"
        Me.RoomNoB0.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB0.TabIndex = 110
        Me.RoomNoB0.Visible = False
        '
        'RoomNoB9
        '
        Me.RoomNoB9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB9.Location = New System.Drawing.Point(508, 567)
        Me.RoomNoB9.Name = "RoomNoB9"
        Me.RoomNoB9.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB9.TabIndex = 119
        Me.RoomNoB9.Visible = False
        '
        'RoomNoB8
        '
        Me.RoomNoB8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB8.Location = New System.Drawing.Point(455, 567)
        Me.RoomNoB8.Name = "RoomNoB8"
        Me.RoomNoB8.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB8.TabIndex = 118
        Me.RoomNoB8.Visible = False
        '
        'RoomNoA9
        '
        Me.RoomNoA9.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA9.Location = New System.Drawing.Point(508, 530)
        Me.RoomNoA9.Name = "RoomNoA9"
        Me.RoomNoA9.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA9.TabIndex = 109
        Me.RoomNoA9.Visible = False
        '
        'RoomNoB7
        '
        Me.RoomNoB7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB7.Location = New System.Drawing.Point(402, 567)
        Me.RoomNoB7.Name = "RoomNoB7"
        Me.RoomNoB7.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB7.TabIndex = 117
        Me.RoomNoB7.Visible = False
        '
        'RoomNoA8
        '
        Me.RoomNoA8.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA8.Location = New System.Drawing.Point(455, 530)
        Me.RoomNoA8.Name = "RoomNoA8"
        Me.RoomNoA8.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA8.TabIndex = 108
        Me.RoomNoA8.Visible = False
        '
        'RoomNoB6
        '
        Me.RoomNoB6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB6.Location = New System.Drawing.Point(349, 567)
        Me.RoomNoB6.Name = "RoomNoB6"
        Me.RoomNoB6.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB6.TabIndex = 116
        Me.RoomNoB6.Visible = False
        '
        'RoomNoA7
        '
        Me.RoomNoA7.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA7.Location = New System.Drawing.Point(402, 530)
        Me.RoomNoA7.Name = "RoomNoA7"
        Me.RoomNoA7.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA7.TabIndex = 107
        Me.RoomNoA7.Visible = False
        '
        'RoomNoB5
        '
        Me.RoomNoB5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB5.Location = New System.Drawing.Point(296, 567)
        Me.RoomNoB5.Name = "RoomNoB5"
        Me.RoomNoB5.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB5.TabIndex = 115
        Me.RoomNoB5.Visible = False
        '
        'RoomNoA6
        '
        Me.RoomNoA6.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA6.Location = New System.Drawing.Point(349, 530)
        Me.RoomNoA6.Name = "RoomNoA6"
        Me.RoomNoA6.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA6.TabIndex = 106
        Me.RoomNoA6.Visible = False
        '
        'RoomNoB4
        '
        Me.RoomNoB4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB4.Location = New System.Drawing.Point(243, 567)
        Me.RoomNoB4.Name = "RoomNoB4"
        Me.RoomNoB4.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB4.TabIndex = 114
        Me.RoomNoB4.Visible = False
        '
        'RoomNoA5
        '
        Me.RoomNoA5.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA5.Location = New System.Drawing.Point(296, 530)
        Me.RoomNoA5.Name = "RoomNoA5"
        Me.RoomNoA5.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA5.TabIndex = 105
        Me.RoomNoA5.Visible = False
        '
        'RoomNoB3
        '
        Me.RoomNoB3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB3.Location = New System.Drawing.Point(190, 567)
        Me.RoomNoB3.Name = "RoomNoB3"
        Me.RoomNoB3.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoB3.TabIndex = 113
        Me.RoomNoB3.Visible = False
        '
        'RoomNoA4
        '
        Me.RoomNoA4.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA4.Location = New System.Drawing.Point(243, 530)
        Me.RoomNoA4.Name = "RoomNoA4"
        Me.RoomNoA4.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA4.TabIndex = 104
        Me.RoomNoA4.Visible = False
        '
        'RoomNoB2
        '
        Me.RoomNoB2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB2.Location = New System.Drawing.Point(95, 567)
        Me.RoomNoB2.Name = "RoomNoB2"
        Me.RoomNoB2.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoB2.TabIndex = 112
        Me.RoomNoB2.Visible = False
        '
        'RoomNoA3
        '
        Me.RoomNoA3.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA3.Location = New System.Drawing.Point(190, 530)
        Me.RoomNoA3.Name = "RoomNoA3"
        Me.RoomNoA3.Size = New System.Drawing.Size(47, 40)
        Me.RoomNoA3.TabIndex = 103
        Me.RoomNoA3.Visible = False
        '
        'RoomNoB1
        '
        Me.RoomNoB1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoB1.Location = New System.Drawing.Point(0, 567)
        Me.RoomNoB1.Name = "RoomNoB1"
        Me.RoomNoB1.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoB1.TabIndex = 111
        Me.RoomNoB1.Visible = False
        '
        'RoomNoA2
        '
        Me.RoomNoA2.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA2.Location = New System.Drawing.Point(95, 530)
        Me.RoomNoA2.Name = "RoomNoA2"
        Me.RoomNoA2.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoA2.TabIndex = 102
        Me.RoomNoA2.Visible = False
        '
        'RoomNoA1
        '
        Me.RoomNoA1.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA1.Location = New System.Drawing.Point(0, 530)
        Me.RoomNoA1.Name = "RoomNoA1"
        Me.RoomNoA1.Size = New System.Drawing.Size(95, 40)
        Me.RoomNoA1.TabIndex = 101
        Me.RoomNoA1.Visible = False
        '
        'RoomNoA0
        '
        Me.RoomNoA0.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNoA0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNoA0.Location = New System.Drawing.Point(561, 477)
        Me.RoomNoA0.Name = "RoomNoA0"
        Me.RoomNoA0.Size = New System.Drawing.Size(47, 53)
        Me.RoomNoA0.TabIndex = 100
        Me.RoomNoA0.Visible = False
        '
        'RoomNo99
        '
        Me.RoomNo99.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo99.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo99.Location = New System.Drawing.Point(508, 477)
        Me.RoomNo99.Name = "RoomNo99"
        Me.RoomNo99.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo99.TabIndex = 99
        Me.RoomNo99.Visible = False
        '
        'RoomNo98
        '
        Me.RoomNo98.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo98.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo98.Location = New System.Drawing.Point(455, 477)
        Me.RoomNo98.Name = "RoomNo98"
        Me.RoomNo98.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo98.TabIndex = 98
        Me.RoomNo98.Visible = False
        '
        'RoomNo97
        '
        Me.RoomNo97.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo97.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo97.Location = New System.Drawing.Point(402, 477)
        Me.RoomNo97.Name = "RoomNo97"
        Me.RoomNo97.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo97.TabIndex = 97
        Me.RoomNo97.Visible = False
        '
        'RoomNo96
        '
        Me.RoomNo96.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo96.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo96.Location = New System.Drawing.Point(349, 477)
        Me.RoomNo96.Name = "RoomNo96"
        Me.RoomNo96.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo96.TabIndex = 96
        Me.RoomNo96.Visible = False
        '
        'RoomNo95
        '
        Me.RoomNo95.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo95.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo95.Location = New System.Drawing.Point(296, 477)
        Me.RoomNo95.Name = "RoomNo95"
        Me.RoomNo95.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo95.TabIndex = 95
        Me.RoomNo95.Visible = False
        '
        'RoomNo94
        '
        Me.RoomNo94.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo94.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo94.Location = New System.Drawing.Point(243, 477)
        Me.RoomNo94.Name = "RoomNo94"
        Me.RoomNo94.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo94.TabIndex = 94
        Me.RoomNo94.Visible = False
        '
        'RoomNo93
        '
        Me.RoomNo93.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo93.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo93.Location = New System.Drawing.Point(190, 477)
        Me.RoomNo93.Name = "RoomNo93"
        Me.RoomNo93.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo93.TabIndex = 93
        Me.RoomNo93.Visible = False
        '
        'RoomNo92
        '
        Me.RoomNo92.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo92.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo92.Location = New System.Drawing.Point(95, 477)
        Me.RoomNo92.Name = "RoomNo92"
        Me.RoomNo92.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo92.TabIndex = 92
        Me.RoomNo92.Visible = False
        '
        'RoomNo91
        '
        Me.RoomNo91.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo91.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo91.Location = New System.Drawing.Point(0, 477)
        Me.RoomNo91.Name = "RoomNo91"
        Me.RoomNo91.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo91.TabIndex = 91
        Me.RoomNo91.Visible = False
        '
        'RoomNo90
        '
        Me.RoomNo90.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo90.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo90.Location = New System.Drawing.Point(561, 424)
        Me.RoomNo90.Name = "RoomNo90"
        Me.RoomNo90.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo90.TabIndex = 90
        Me.RoomNo90.Visible = False
        '
        'RoomNo80
        '
        Me.RoomNo80.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo80.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo80.Location = New System.Drawing.Point(561, 371)
        Me.RoomNo80.Name = "RoomNo80"
        Me.RoomNo80.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo80.TabIndex = 80
        Me.RoomNo80.Visible = False
        '
        'RoomNo89
        '
        Me.RoomNo89.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo89.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo89.Location = New System.Drawing.Point(508, 424)
        Me.RoomNo89.Name = "RoomNo89"
        Me.RoomNo89.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo89.TabIndex = 89
        Me.RoomNo89.Visible = False
        '
        'RoomNo88
        '
        Me.RoomNo88.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo88.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo88.Location = New System.Drawing.Point(455, 424)
        Me.RoomNo88.Name = "RoomNo88"
        Me.RoomNo88.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo88.TabIndex = 88
        Me.RoomNo88.Visible = False
        '
        'RoomNo79
        '
        Me.RoomNo79.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo79.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo79.Location = New System.Drawing.Point(508, 371)
        Me.RoomNo79.Name = "RoomNo79"
        Me.RoomNo79.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo79.TabIndex = 79
        Me.RoomNo79.Visible = False
        '
        'RoomNo87
        '
        Me.RoomNo87.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo87.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo87.Location = New System.Drawing.Point(402, 424)
        Me.RoomNo87.Name = "RoomNo87"
        Me.RoomNo87.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo87.TabIndex = 87
        Me.RoomNo87.Visible = False
        '
        'RoomNo78
        '
        Me.RoomNo78.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo78.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo78.Location = New System.Drawing.Point(455, 371)
        Me.RoomNo78.Name = "RoomNo78"
        Me.RoomNo78.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo78.TabIndex = 78
        Me.RoomNo78.Visible = False
        '
        'RoomNo86
        '
        Me.RoomNo86.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo86.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo86.Location = New System.Drawing.Point(349, 424)
        Me.RoomNo86.Name = "RoomNo86"
        Me.RoomNo86.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo86.TabIndex = 86
        Me.RoomNo86.Visible = False
        '
        'RoomNo77
        '
        Me.RoomNo77.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo77.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo77.Location = New System.Drawing.Point(402, 371)
        Me.RoomNo77.Name = "RoomNo77"
        Me.RoomNo77.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo77.TabIndex = 77
        Me.RoomNo77.Visible = False
        '
        'RoomNo85
        '
        Me.RoomNo85.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo85.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo85.Location = New System.Drawing.Point(296, 424)
        Me.RoomNo85.Name = "RoomNo85"
        Me.RoomNo85.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo85.TabIndex = 85
        Me.RoomNo85.Visible = False
        '
        'RoomNo76
        '
        Me.RoomNo76.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo76.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo76.Location = New System.Drawing.Point(349, 371)
        Me.RoomNo76.Name = "RoomNo76"
        Me.RoomNo76.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo76.TabIndex = 76
        Me.RoomNo76.Visible = False
        '
        'RoomNo84
        '
        Me.RoomNo84.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo84.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo84.Location = New System.Drawing.Point(243, 424)
        Me.RoomNo84.Name = "RoomNo84"
        Me.RoomNo84.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo84.TabIndex = 84
        Me.RoomNo84.Visible = False
        '
        'RoomNo75
        '
        Me.RoomNo75.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo75.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo75.Location = New System.Drawing.Point(296, 371)
        Me.RoomNo75.Name = "RoomNo75"
        Me.RoomNo75.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo75.TabIndex = 75
        Me.RoomNo75.Visible = False
        '
        'RoomNo83
        '
        Me.RoomNo83.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo83.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo83.Location = New System.Drawing.Point(190, 424)
        Me.RoomNo83.Name = "RoomNo83"
        Me.RoomNo83.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo83.TabIndex = 83
        Me.RoomNo83.Visible = False
        '
        'RoomNo74
        '
        Me.RoomNo74.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo74.Location = New System.Drawing.Point(243, 371)
        Me.RoomNo74.Name = "RoomNo74"
        Me.RoomNo74.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo74.TabIndex = 74
        Me.RoomNo74.Visible = False
        '
        'RoomNo82
        '
        Me.RoomNo82.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo82.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo82.Location = New System.Drawing.Point(95, 424)
        Me.RoomNo82.Name = "RoomNo82"
        Me.RoomNo82.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo82.TabIndex = 82
        Me.RoomNo82.Visible = False
        '
        'RoomNo73
        '
        Me.RoomNo73.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo73.Location = New System.Drawing.Point(190, 371)
        Me.RoomNo73.Name = "RoomNo73"
        Me.RoomNo73.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo73.TabIndex = 73
        Me.RoomNo73.Visible = False
        '
        'RoomNo81
        '
        Me.RoomNo81.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo81.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo81.Location = New System.Drawing.Point(0, 424)
        Me.RoomNo81.Name = "RoomNo81"
        Me.RoomNo81.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo81.TabIndex = 81
        Me.RoomNo81.Visible = False
        '
        'RoomNo72
        '
        Me.RoomNo72.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo72.Location = New System.Drawing.Point(95, 371)
        Me.RoomNo72.Name = "RoomNo72"
        Me.RoomNo72.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo72.TabIndex = 72
        Me.RoomNo72.Visible = False
        '
        'RoomNo71
        '
        Me.RoomNo71.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo71.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo71.Location = New System.Drawing.Point(0, 371)
        Me.RoomNo71.Name = "RoomNo71"
        Me.RoomNo71.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo71.TabIndex = 71
        Me.RoomNo71.Visible = False
        '
        'RoomNo70
        '
        Me.RoomNo70.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo70.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo70.Location = New System.Drawing.Point(561, 318)
        Me.RoomNo70.Name = "RoomNo70"
        Me.RoomNo70.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo70.TabIndex = 70
        Me.RoomNo70.Visible = False
        '
        'RoomNo69
        '
        Me.RoomNo69.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo69.Location = New System.Drawing.Point(508, 318)
        Me.RoomNo69.Name = "RoomNo69"
        Me.RoomNo69.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo69.TabIndex = 69
        Me.RoomNo69.Visible = False
        '
        'RoomNo68
        '
        Me.RoomNo68.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo68.Location = New System.Drawing.Point(455, 318)
        Me.RoomNo68.Name = "RoomNo68"
        Me.RoomNo68.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo68.TabIndex = 68
        Me.RoomNo68.Visible = False
        '
        'RoomNo67
        '
        Me.RoomNo67.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo67.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo67.Location = New System.Drawing.Point(402, 318)
        Me.RoomNo67.Name = "RoomNo67"
        Me.RoomNo67.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo67.TabIndex = 67
        Me.RoomNo67.Visible = False
        '
        'RoomNo66
        '
        Me.RoomNo66.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo66.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo66.Location = New System.Drawing.Point(349, 318)
        Me.RoomNo66.Name = "RoomNo66"
        Me.RoomNo66.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo66.TabIndex = 66
        Me.RoomNo66.Visible = False
        '
        'RoomNo65
        '
        Me.RoomNo65.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo65.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo65.Location = New System.Drawing.Point(296, 318)
        Me.RoomNo65.Name = "RoomNo65"
        Me.RoomNo65.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo65.TabIndex = 65
        Me.RoomNo65.Visible = False
        '
        'RoomNo64
        '
        Me.RoomNo64.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo64.Location = New System.Drawing.Point(243, 318)
        Me.RoomNo64.Name = "RoomNo64"
        Me.RoomNo64.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo64.TabIndex = 64
        Me.RoomNo64.Visible = False
        '
        'RoomNo63
        '
        Me.RoomNo63.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo63.Location = New System.Drawing.Point(190, 318)
        Me.RoomNo63.Name = "RoomNo63"
        Me.RoomNo63.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo63.TabIndex = 63
        Me.RoomNo63.Visible = False
        '
        'RoomNo62
        '
        Me.RoomNo62.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo62.Location = New System.Drawing.Point(95, 318)
        Me.RoomNo62.Name = "RoomNo62"
        Me.RoomNo62.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo62.TabIndex = 62
        Me.RoomNo62.Visible = False
        '
        'RoomNo61
        '
        Me.RoomNo61.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo61.Location = New System.Drawing.Point(0, 318)
        Me.RoomNo61.Name = "RoomNo61"
        Me.RoomNo61.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo61.TabIndex = 61
        Me.RoomNo61.Visible = False
        '
        'RoomNo60
        '
        Me.RoomNo60.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo60.Location = New System.Drawing.Point(561, 265)
        Me.RoomNo60.Name = "RoomNo60"
        Me.RoomNo60.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo60.TabIndex = 60
        Me.RoomNo60.Visible = False
        '
        'RoomNo50
        '
        Me.RoomNo50.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo50.Location = New System.Drawing.Point(561, 212)
        Me.RoomNo50.Name = "RoomNo50"
        Me.RoomNo50.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo50.TabIndex = 50
        Me.RoomNo50.Visible = False
        '
        'RoomNo59
        '
        Me.RoomNo59.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo59.Location = New System.Drawing.Point(508, 265)
        Me.RoomNo59.Name = "RoomNo59"
        Me.RoomNo59.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo59.TabIndex = 59
        Me.RoomNo59.Visible = False
        '
        'RoomNo58
        '
        Me.RoomNo58.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo58.Location = New System.Drawing.Point(455, 265)
        Me.RoomNo58.Name = "RoomNo58"
        Me.RoomNo58.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo58.TabIndex = 58
        Me.RoomNo58.Visible = False
        '
        'RoomNo49
        '
        Me.RoomNo49.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo49.Location = New System.Drawing.Point(508, 212)
        Me.RoomNo49.Name = "RoomNo49"
        Me.RoomNo49.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo49.TabIndex = 49
        Me.RoomNo49.Visible = False
        '
        'RoomNo57
        '
        Me.RoomNo57.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo57.Location = New System.Drawing.Point(402, 265)
        Me.RoomNo57.Name = "RoomNo57"
        Me.RoomNo57.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo57.TabIndex = 57
        Me.RoomNo57.Visible = False
        '
        'RoomNo48
        '
        Me.RoomNo48.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo48.Location = New System.Drawing.Point(455, 212)
        Me.RoomNo48.Name = "RoomNo48"
        Me.RoomNo48.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo48.TabIndex = 48
        Me.RoomNo48.Visible = False
        '
        'RoomNo56
        '
        Me.RoomNo56.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo56.Location = New System.Drawing.Point(349, 265)
        Me.RoomNo56.Name = "RoomNo56"
        Me.RoomNo56.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo56.TabIndex = 56
        Me.RoomNo56.Visible = False
        '
        'RoomNo47
        '
        Me.RoomNo47.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo47.Location = New System.Drawing.Point(402, 212)
        Me.RoomNo47.Name = "RoomNo47"
        Me.RoomNo47.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo47.TabIndex = 47
        Me.RoomNo47.Visible = False
        '
        'RoomNo55
        '
        Me.RoomNo55.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo55.Location = New System.Drawing.Point(296, 265)
        Me.RoomNo55.Name = "RoomNo55"
        Me.RoomNo55.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo55.TabIndex = 55
        Me.RoomNo55.Visible = False
        '
        'RoomNo46
        '
        Me.RoomNo46.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo46.Location = New System.Drawing.Point(349, 212)
        Me.RoomNo46.Name = "RoomNo46"
        Me.RoomNo46.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo46.TabIndex = 46
        Me.RoomNo46.Visible = False
        '
        'RoomNo54
        '
        Me.RoomNo54.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo54.Location = New System.Drawing.Point(243, 265)
        Me.RoomNo54.Name = "RoomNo54"
        Me.RoomNo54.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo54.TabIndex = 54
        Me.RoomNo54.Visible = False
        '
        'RoomNo45
        '
        Me.RoomNo45.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo45.Location = New System.Drawing.Point(296, 212)
        Me.RoomNo45.Name = "RoomNo45"
        Me.RoomNo45.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo45.TabIndex = 45
        Me.RoomNo45.Visible = False
        '
        'RoomNo53
        '
        Me.RoomNo53.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo53.Location = New System.Drawing.Point(190, 265)
        Me.RoomNo53.Name = "RoomNo53"
        Me.RoomNo53.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo53.TabIndex = 53
        Me.RoomNo53.Visible = False
        '
        'RoomNo44
        '
        Me.RoomNo44.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo44.Location = New System.Drawing.Point(243, 212)
        Me.RoomNo44.Name = "RoomNo44"
        Me.RoomNo44.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo44.TabIndex = 44
        Me.RoomNo44.Visible = False
        '
        'RoomNo52
        '
        Me.RoomNo52.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo52.Location = New System.Drawing.Point(95, 265)
        Me.RoomNo52.Name = "RoomNo52"
        Me.RoomNo52.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo52.TabIndex = 52
        Me.RoomNo52.Visible = False
        '
        'RoomNo43
        '
        Me.RoomNo43.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo43.Location = New System.Drawing.Point(190, 212)
        Me.RoomNo43.Name = "RoomNo43"
        Me.RoomNo43.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo43.TabIndex = 43
        Me.RoomNo43.Visible = False
        '
        'RoomNo51
        '
        Me.RoomNo51.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo51.Location = New System.Drawing.Point(0, 265)
        Me.RoomNo51.Name = "RoomNo51"
        Me.RoomNo51.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo51.TabIndex = 51
        Me.RoomNo51.Visible = False
        '
        'RoomNo42
        '
        Me.RoomNo42.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo42.Location = New System.Drawing.Point(95, 212)
        Me.RoomNo42.Name = "RoomNo42"
        Me.RoomNo42.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo42.TabIndex = 42
        Me.RoomNo42.Visible = False
        '
        'RoomNo41
        '
        Me.RoomNo41.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo41.Location = New System.Drawing.Point(0, 212)
        Me.RoomNo41.Name = "RoomNo41"
        Me.RoomNo41.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo41.TabIndex = 41
        Me.RoomNo41.Visible = False
        '
        'RoomNo40
        '
        Me.RoomNo40.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo40.Location = New System.Drawing.Point(561, 159)
        Me.RoomNo40.Name = "RoomNo40"
        Me.RoomNo40.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo40.TabIndex = 40
        Me.RoomNo40.Visible = False
        '
        'RoomNo39
        '
        Me.RoomNo39.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo39.Location = New System.Drawing.Point(508, 159)
        Me.RoomNo39.Name = "RoomNo39"
        Me.RoomNo39.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo39.TabIndex = 39
        Me.RoomNo39.Visible = False
        '
        'RoomNo38
        '
        Me.RoomNo38.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo38.Location = New System.Drawing.Point(455, 159)
        Me.RoomNo38.Name = "RoomNo38"
        Me.RoomNo38.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo38.TabIndex = 38
        Me.RoomNo38.Visible = False
        '
        'RoomNo37
        '
        Me.RoomNo37.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo37.Location = New System.Drawing.Point(402, 159)
        Me.RoomNo37.Name = "RoomNo37"
        Me.RoomNo37.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo37.TabIndex = 37
        Me.RoomNo37.Visible = False
        '
        'RoomNo36
        '
        Me.RoomNo36.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo36.Location = New System.Drawing.Point(349, 159)
        Me.RoomNo36.Name = "RoomNo36"
        Me.RoomNo36.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo36.TabIndex = 36
        Me.RoomNo36.Visible = False
        '
        'RoomNo35
        '
        Me.RoomNo35.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo35.Location = New System.Drawing.Point(296, 159)
        Me.RoomNo35.Name = "RoomNo35"
        Me.RoomNo35.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo35.TabIndex = 35
        Me.RoomNo35.Visible = False
        '
        'RoomNo34
        '
        Me.RoomNo34.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo34.Location = New System.Drawing.Point(243, 159)
        Me.RoomNo34.Name = "RoomNo34"
        Me.RoomNo34.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo34.TabIndex = 34
        Me.RoomNo34.Visible = False
        '
        'RoomNo33
        '
        Me.RoomNo33.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo33.Location = New System.Drawing.Point(190, 159)
        Me.RoomNo33.Name = "RoomNo33"
        Me.RoomNo33.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo33.TabIndex = 33
        Me.RoomNo33.Visible = False
        '
        'RoomNo32
        '
        Me.RoomNo32.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo32.Location = New System.Drawing.Point(95, 159)
        Me.RoomNo32.Name = "RoomNo32"
        Me.RoomNo32.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo32.TabIndex = 32
        Me.RoomNo32.Visible = False
        '
        'RoomNo31
        '
        Me.RoomNo31.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo31.Location = New System.Drawing.Point(0, 159)
        Me.RoomNo31.Name = "RoomNo31"
        Me.RoomNo31.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo31.TabIndex = 31
        Me.RoomNo31.Visible = False
        '
        'RoomNo30
        '
        Me.RoomNo30.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo30.Location = New System.Drawing.Point(561, 106)
        Me.RoomNo30.Name = "RoomNo30"
        Me.RoomNo30.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo30.TabIndex = 30
        Me.RoomNo30.Visible = False
        '
        'RoomNo20
        '
        Me.RoomNo20.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo20.Location = New System.Drawing.Point(561, 53)
        Me.RoomNo20.Name = "RoomNo20"
        Me.RoomNo20.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo20.TabIndex = 20
        Me.RoomNo20.Visible = False
        '
        'RoomNo29
        '
        Me.RoomNo29.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo29.Location = New System.Drawing.Point(508, 106)
        Me.RoomNo29.Name = "RoomNo29"
        Me.RoomNo29.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo29.TabIndex = 29
        Me.RoomNo29.Visible = False
        '
        'RoomNo28
        '
        Me.RoomNo28.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo28.Location = New System.Drawing.Point(455, 106)
        Me.RoomNo28.Name = "RoomNo28"
        Me.RoomNo28.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo28.TabIndex = 28
        Me.RoomNo28.Visible = False
        '
        'RoomNo19
        '
        Me.RoomNo19.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo19.Location = New System.Drawing.Point(508, 53)
        Me.RoomNo19.Name = "RoomNo19"
        Me.RoomNo19.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo19.TabIndex = 19
        Me.RoomNo19.Visible = False
        '
        'RoomNo27
        '
        Me.RoomNo27.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo27.Location = New System.Drawing.Point(402, 106)
        Me.RoomNo27.Name = "RoomNo27"
        Me.RoomNo27.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo27.TabIndex = 196
        Me.RoomNo27.Visible = False
        '
        'RoomNo18
        '
        Me.RoomNo18.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo18.Location = New System.Drawing.Point(455, 53)
        Me.RoomNo18.Name = "RoomNo18"
        Me.RoomNo18.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo18.TabIndex = 18
        Me.RoomNo18.Visible = False
        '
        'RoomNo26
        '
        Me.RoomNo26.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo26.Location = New System.Drawing.Point(349, 106)
        Me.RoomNo26.Name = "RoomNo26"
        Me.RoomNo26.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo26.TabIndex = 27
        Me.RoomNo26.Visible = False
        '
        'RoomNo17
        '
        Me.RoomNo17.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo17.Location = New System.Drawing.Point(402, 53)
        Me.RoomNo17.Name = "RoomNo17"
        Me.RoomNo17.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo17.TabIndex = 17
        Me.RoomNo17.Visible = False
        '
        'RoomNo25
        '
        Me.RoomNo25.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo25.Location = New System.Drawing.Point(296, 106)
        Me.RoomNo25.Name = "RoomNo25"
        Me.RoomNo25.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo25.TabIndex = 25
        Me.RoomNo25.Visible = False
        '
        'RoomNo16
        '
        Me.RoomNo16.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo16.Location = New System.Drawing.Point(349, 53)
        Me.RoomNo16.Name = "RoomNo16"
        Me.RoomNo16.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo16.TabIndex = 16
        Me.RoomNo16.Visible = False
        '
        'RoomNo24
        '
        Me.RoomNo24.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo24.Location = New System.Drawing.Point(243, 106)
        Me.RoomNo24.Name = "RoomNo24"
        Me.RoomNo24.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo24.TabIndex = 24
        Me.RoomNo24.Visible = False
        '
        'RoomNo15
        '
        Me.RoomNo15.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo15.Location = New System.Drawing.Point(296, 53)
        Me.RoomNo15.Name = "RoomNo15"
        Me.RoomNo15.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo15.TabIndex = 15
        Me.RoomNo15.Visible = False
        '
        'RoomNo23
        '
        Me.RoomNo23.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo23.Location = New System.Drawing.Point(190, 106)
        Me.RoomNo23.Name = "RoomNo23"
        Me.RoomNo23.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo23.TabIndex = 23
        Me.RoomNo23.Visible = False
        '
        'RoomNo14
        '
        Me.RoomNo14.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo14.Location = New System.Drawing.Point(243, 53)
        Me.RoomNo14.Name = "RoomNo14"
        Me.RoomNo14.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo14.TabIndex = 14
        Me.RoomNo14.Visible = False
        '
        'RoomNo22
        '
        Me.RoomNo22.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo22.Location = New System.Drawing.Point(95, 106)
        Me.RoomNo22.Name = "RoomNo22"
        Me.RoomNo22.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo22.TabIndex = 22
        Me.RoomNo22.Visible = False
        '
        'RoomNo13
        '
        Me.RoomNo13.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo13.Location = New System.Drawing.Point(190, 53)
        Me.RoomNo13.Name = "RoomNo13"
        Me.RoomNo13.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo13.TabIndex = 13
        Me.RoomNo13.Visible = False
        '
        'RoomNo21
        '
        Me.RoomNo21.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo21.Location = New System.Drawing.Point(0, 106)
        Me.RoomNo21.Name = "RoomNo21"
        Me.RoomNo21.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo21.TabIndex = 21
        Me.RoomNo21.Visible = False
        '
        'RoomNo12
        '
        Me.RoomNo12.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo12.Location = New System.Drawing.Point(95, 53)
        Me.RoomNo12.Name = "RoomNo12"
        Me.RoomNo12.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo12.TabIndex = 12
        Me.RoomNo12.Visible = False
        '
        'RoomNo11
        '
        Me.RoomNo11.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo11.Location = New System.Drawing.Point(0, 53)
        Me.RoomNo11.Name = "RoomNo11"
        Me.RoomNo11.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo11.TabIndex = 11
        Me.RoomNo11.Visible = False
        '
        'RoomNo10
        '
        Me.RoomNo10.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo10.Location = New System.Drawing.Point(561, 0)
        Me.RoomNo10.Name = "RoomNo10"
        Me.RoomNo10.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo10.TabIndex = 10
        Me.RoomNo10.Visible = False
        '
        'RoomNo09
        '
        Me.RoomNo09.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo09.Location = New System.Drawing.Point(508, 0)
        Me.RoomNo09.Name = "RoomNo09"
        Me.RoomNo09.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo09.TabIndex = 9
        Me.RoomNo09.Visible = False
        '
        'RoomNo08
        '
        Me.RoomNo08.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo08.Location = New System.Drawing.Point(455, 0)
        Me.RoomNo08.Name = "RoomNo08"
        Me.RoomNo08.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo08.TabIndex = 8
        Me.RoomNo08.Visible = False
        '
        'RoomNo07
        '
        Me.RoomNo07.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo07.Location = New System.Drawing.Point(402, 0)
        Me.RoomNo07.Name = "RoomNo07"
        Me.RoomNo07.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo07.TabIndex = 7
        Me.RoomNo07.Visible = False
        '
        'RoomNo06
        '
        Me.RoomNo06.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo06.Location = New System.Drawing.Point(349, 0)
        Me.RoomNo06.Name = "RoomNo06"
        Me.RoomNo06.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo06.TabIndex = 6
        Me.RoomNo06.Visible = False
        '
        'RoomNo05
        '
        Me.RoomNo05.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo05.Location = New System.Drawing.Point(296, 0)
        Me.RoomNo05.Name = "RoomNo05"
        Me.RoomNo05.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo05.TabIndex = 5
        Me.RoomNo05.Visible = False
        '
        'RoomNo04
        '
        Me.RoomNo04.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo04.Location = New System.Drawing.Point(243, 0)
        Me.RoomNo04.Name = "RoomNo04"
        Me.RoomNo04.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo04.TabIndex = 4
        Me.RoomNo04.Visible = False
        '
        'RoomNo03
        '
        Me.RoomNo03.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo03.Location = New System.Drawing.Point(190, 0)
        Me.RoomNo03.Name = "RoomNo03"
        Me.RoomNo03.Size = New System.Drawing.Size(47, 53)
        Me.RoomNo03.TabIndex = 3
        Me.RoomNo03.Visible = False
        '
        'RoomNo02
        '
        Me.RoomNo02.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo02.Location = New System.Drawing.Point(95, 0)
        Me.RoomNo02.Name = "RoomNo02"
        Me.RoomNo02.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo02.TabIndex = 2
        Me.RoomNo02.Visible = False
        '
        'RoomNo01
        '
        Me.RoomNo01.BackColor = System.Drawing.Color.PeachPuff
        Me.RoomNo01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomNo01.Location = New System.Drawing.Point(0, 0)
        Me.RoomNo01.Name = "RoomNo01"
        Me.RoomNo01.Size = New System.Drawing.Size(95, 53)
        Me.RoomNo01.TabIndex = 1
        Me.RoomNo01.Visible = False
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(298, 323)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 36
        '
        'frmRoomStateView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 857)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmRoomStateView"
        Me.ShowInTaskbar = False
        Me.Text = "分店房态图"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.RoomView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
