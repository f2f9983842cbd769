<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSModulEdit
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GBD = New System.Windows.Forms.GroupBox
        Me.ButtonD16 = New System.Windows.Forms.Button
        Me.ButtonD12 = New System.Windows.Forms.Button
        Me.ButtonD11 = New System.Windows.Forms.Button
        Me.ButtonD14 = New System.Windows.Forms.Button
        Me.ButtonD15 = New System.Windows.Forms.Button
        Me.ButtonD8 = New System.Windows.Forms.Button
        Me.ButtonD7 = New System.Windows.Forms.Button
        Me.ButtonD6 = New System.Windows.Forms.Button
        Me.ButtonD13 = New System.Windows.Forms.Button
        Me.ButtonD4 = New System.Windows.Forms.Button
        Me.ButtonD3 = New System.Windows.Forms.Button
        Me.ButtonD5 = New System.Windows.Forms.Button
        Me.ButtonD10 = New System.Windows.Forms.Button
        Me.ButtonD9 = New System.Windows.Forms.Button
        Me.ButtonD2 = New System.Windows.Forms.Button
        Me.ButtonD1 = New System.Windows.Forms.Button
        Me.GBC = New System.Windows.Forms.GroupBox
        Me.ButtonC6 = New System.Windows.Forms.Button
        Me.ButtonC5 = New System.Windows.Forms.Button
        Me.ButtonC4 = New System.Windows.Forms.Button
        Me.ButtonC3 = New System.Windows.Forms.Button
        Me.ButtonC9 = New System.Windows.Forms.Button
        Me.ButtonC8 = New System.Windows.Forms.Button
        Me.ButtonC7 = New System.Windows.Forms.Button
        Me.ButtonC2 = New System.Windows.Forms.Button
        Me.ButtonC1 = New System.Windows.Forms.Button
        Me.GBB = New System.Windows.Forms.GroupBox
        Me.ButtonV19 = New System.Windows.Forms.Button
        Me.ButtonV18 = New System.Windows.Forms.Button
        Me.ButtonV8 = New System.Windows.Forms.Button
        Me.ButtonV5 = New System.Windows.Forms.Button
        Me.ButtonV14 = New System.Windows.Forms.Button
        Me.ButtonV17 = New System.Windows.Forms.Button
        Me.ButtonV15 = New System.Windows.Forms.Button
        Me.ButtonV13 = New System.Windows.Forms.Button
        Me.ButtonV11 = New System.Windows.Forms.Button
        Me.ButtonV16 = New System.Windows.Forms.Button
        Me.ButtonV12 = New System.Windows.Forms.Button
        Me.ButtonV10 = New System.Windows.Forms.Button
        Me.ButtonV9 = New System.Windows.Forms.Button
        Me.ButtonV7 = New System.Windows.Forms.Button
        Me.ButtonV6 = New System.Windows.Forms.Button
        Me.ButtonV4 = New System.Windows.Forms.Button
        Me.ButtonV3 = New System.Windows.Forms.Button
        Me.ButtonV2 = New System.Windows.Forms.Button
        Me.ButtonV1 = New System.Windows.Forms.Button
        Me.GBA = New System.Windows.Forms.GroupBox
        Me.ButtonAA = New System.Windows.Forms.Button
        Me.ButtonA9 = New System.Windows.Forms.Button
        Me.ButtonA8 = New System.Windows.Forms.Button
        Me.ButtonA7 = New System.Windows.Forms.Button
        Me.ButtonA6 = New System.Windows.Forms.Button
        Me.ButtonA5 = New System.Windows.Forms.Button
        Me.ButtonA4 = New System.Windows.Forms.Button
        Me.ButtonA3 = New System.Windows.Forms.Button
        Me.ButtonA2 = New System.Windows.Forms.Button
        Me.ButtonA1 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GBD.SuspendLayout()
        Me.GBC.SuspendLayout()
        Me.GBB.SuspendLayout()
        Me.GBA.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GBD)
        Me.GroupBox1.Controls.Add(Me.GBC)
        Me.GroupBox1.Controls.Add(Me.GBB)
        Me.GroupBox1.Controls.Add(Me.GBA)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(577, 365)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GBD
        '
        Me.GBD.Controls.Add(Me.ButtonD16)
        Me.GBD.Controls.Add(Me.ButtonD12)
        Me.GBD.Controls.Add(Me.ButtonD11)
        Me.GBD.Controls.Add(Me.ButtonD14)
        Me.GBD.Controls.Add(Me.ButtonD15)
        Me.GBD.Controls.Add(Me.ButtonD8)
        Me.GBD.Controls.Add(Me.ButtonD7)
        Me.GBD.Controls.Add(Me.ButtonD6)
        Me.GBD.Controls.Add(Me.ButtonD13)
        Me.GBD.Controls.Add(Me.ButtonD4)
        Me.GBD.Controls.Add(Me.ButtonD3)
        Me.GBD.Controls.Add(Me.ButtonD5)
        Me.GBD.Controls.Add(Me.ButtonD10)
        Me.GBD.Controls.Add(Me.ButtonD9)
        Me.GBD.Controls.Add(Me.ButtonD2)
        Me.GBD.Controls.Add(Me.ButtonD1)
        Me.GBD.Location = New System.Drawing.Point(92, 557)
        Me.GBD.Name = "GBD"
        Me.GBD.Size = New System.Drawing.Size(457, 118)
        Me.GBD.TabIndex = 11
        Me.GBD.TabStop = False
        '
        'ButtonD16
        '
        Me.ButtonD16.Location = New System.Drawing.Point(320, 8)
        Me.ButtonD16.Name = "ButtonD16"
        Me.ButtonD16.Size = New System.Drawing.Size(68, 37)
        Me.ButtonD16.TabIndex = 23
        Me.ButtonD16.Text = "台号名称"
        Me.ButtonD16.UseVisualStyleBackColor = True
        '
        'ButtonD12
        '
        Me.ButtonD12.Location = New System.Drawing.Point(93, 80)
        Me.ButtonD12.Name = "ButtonD12"
        Me.ButtonD12.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD12.TabIndex = 22
        Me.ButtonD12.Text = "客户类型"
        Me.ButtonD12.UseVisualStyleBackColor = True
        '
        'ButtonD11
        '
        Me.ButtonD11.Location = New System.Drawing.Point(2, 80)
        Me.ButtonD11.Name = "ButtonD11"
        Me.ButtonD11.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD11.TabIndex = 21
        Me.ButtonD11.Text = "预订押金"
        Me.ButtonD11.UseVisualStyleBackColor = True
        '
        'ButtonD14
        '
        Me.ButtonD14.Location = New System.Drawing.Point(275, 80)
        Me.ButtonD14.Name = "ButtonD14"
        Me.ButtonD14.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD14.TabIndex = 20
        Me.ButtonD14.Text = "分店电话"
        Me.ButtonD14.UseVisualStyleBackColor = True
        '
        'ButtonD15
        '
        Me.ButtonD15.Location = New System.Drawing.Point(366, 80)
        Me.ButtonD15.Name = "ButtonD15"
        Me.ButtonD15.Size = New System.Drawing.Size(91, 37)
        Me.ButtonD15.TabIndex = 19
        Me.ButtonD15.Text = "分店地址"
        Me.ButtonD15.UseVisualStyleBackColor = True
        '
        'ButtonD8
        '
        Me.ButtonD8.Location = New System.Drawing.Point(184, 44)
        Me.ButtonD8.Name = "ButtonD8"
        Me.ButtonD8.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD8.TabIndex = 17
        Me.ButtonD8.Text = "预订台数"
        Me.ButtonD8.UseVisualStyleBackColor = True
        '
        'ButtonD7
        '
        Me.ButtonD7.Location = New System.Drawing.Point(93, 44)
        Me.ButtonD7.Name = "ButtonD7"
        Me.ButtonD7.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD7.TabIndex = 16
        Me.ButtonD7.Text = "到店人数"
        Me.ButtonD7.UseVisualStyleBackColor = True
        '
        'ButtonD6
        '
        Me.ButtonD6.Location = New System.Drawing.Point(2, 44)
        Me.ButtonD6.Name = "ButtonD6"
        Me.ButtonD6.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD6.TabIndex = 15
        Me.ButtonD6.Text = "预订时段"
        Me.ButtonD6.UseVisualStyleBackColor = True
        '
        'ButtonD13
        '
        Me.ButtonD13.Location = New System.Drawing.Point(184, 80)
        Me.ButtonD13.Name = "ButtonD13"
        Me.ButtonD13.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD13.TabIndex = 18
        Me.ButtonD13.Text = "分店名称"
        Me.ButtonD13.UseVisualStyleBackColor = True
        '
        'ButtonD4
        '
        Me.ButtonD4.Location = New System.Drawing.Point(253, 8)
        Me.ButtonD4.Name = "ButtonD4"
        Me.ButtonD4.Size = New System.Drawing.Size(68, 37)
        Me.ButtonD4.TabIndex = 14
        Me.ButtonD4.Text = "预订台号"
        Me.ButtonD4.UseVisualStyleBackColor = True
        '
        'ButtonD3
        '
        Me.ButtonD3.Location = New System.Drawing.Point(184, 8)
        Me.ButtonD3.Name = "ButtonD3"
        Me.ButtonD3.Size = New System.Drawing.Size(70, 37)
        Me.ButtonD3.TabIndex = 13
        Me.ButtonD3.Text = "到店时间"
        Me.ButtonD3.UseVisualStyleBackColor = True
        '
        'ButtonD5
        '
        Me.ButtonD5.Location = New System.Drawing.Point(387, 8)
        Me.ButtonD5.Name = "ButtonD5"
        Me.ButtonD5.Size = New System.Drawing.Size(70, 37)
        Me.ButtonD5.TabIndex = 12
        Me.ButtonD5.Text = "部门电话"
        Me.ButtonD5.UseVisualStyleBackColor = True
        '
        'ButtonD10
        '
        Me.ButtonD10.Location = New System.Drawing.Point(366, 44)
        Me.ButtonD10.Name = "ButtonD10"
        Me.ButtonD10.Size = New System.Drawing.Size(91, 37)
        Me.ButtonD10.TabIndex = 11
        Me.ButtonD10.Text = "部门地址"
        Me.ButtonD10.UseVisualStyleBackColor = True
        '
        'ButtonD9
        '
        Me.ButtonD9.Location = New System.Drawing.Point(275, 44)
        Me.ButtonD9.Name = "ButtonD9"
        Me.ButtonD9.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD9.TabIndex = 10
        Me.ButtonD9.Text = "部门名称"
        Me.ButtonD9.UseVisualStyleBackColor = True
        '
        'ButtonD2
        '
        Me.ButtonD2.Location = New System.Drawing.Point(93, 8)
        Me.ButtonD2.Name = "ButtonD2"
        Me.ButtonD2.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD2.TabIndex = 9
        Me.ButtonD2.Text = "到店日期"
        Me.ButtonD2.UseVisualStyleBackColor = True
        '
        'ButtonD1
        '
        Me.ButtonD1.Location = New System.Drawing.Point(2, 8)
        Me.ButtonD1.Name = "ButtonD1"
        Me.ButtonD1.Size = New System.Drawing.Size(92, 37)
        Me.ButtonD1.TabIndex = 1
        Me.ButtonD1.Text = "宾客名称"
        Me.ButtonD1.UseVisualStyleBackColor = True
        '
        'GBC
        '
        Me.GBC.Controls.Add(Me.ButtonC6)
        Me.GBC.Controls.Add(Me.ButtonC5)
        Me.GBC.Controls.Add(Me.ButtonC4)
        Me.GBC.Controls.Add(Me.ButtonC3)
        Me.GBC.Controls.Add(Me.ButtonC9)
        Me.GBC.Controls.Add(Me.ButtonC8)
        Me.GBC.Controls.Add(Me.ButtonC7)
        Me.GBC.Controls.Add(Me.ButtonC2)
        Me.GBC.Controls.Add(Me.ButtonC1)
        Me.GBC.Location = New System.Drawing.Point(92, 458)
        Me.GBC.Name = "GBC"
        Me.GBC.Size = New System.Drawing.Size(457, 82)
        Me.GBC.TabIndex = 10
        Me.GBC.TabStop = False
        '
        'ButtonC6
        '
        Me.ButtonC6.Location = New System.Drawing.Point(93, 44)
        Me.ButtonC6.Name = "ButtonC6"
        Me.ButtonC6.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC6.TabIndex = 16
        Me.ButtonC6.Text = "预离日期"
        Me.ButtonC6.UseVisualStyleBackColor = True
        '
        'ButtonC5
        '
        Me.ButtonC5.Location = New System.Drawing.Point(2, 44)
        Me.ButtonC5.Name = "ButtonC5"
        Me.ButtonC5.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC5.TabIndex = 15
        Me.ButtonC5.Text = "入住时间"
        Me.ButtonC5.UseVisualStyleBackColor = True
        '
        'ButtonC4
        '
        Me.ButtonC4.Location = New System.Drawing.Point(275, 8)
        Me.ButtonC4.Name = "ButtonC4"
        Me.ButtonC4.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC4.TabIndex = 14
        Me.ButtonC4.Text = "入住房号"
        Me.ButtonC4.UseVisualStyleBackColor = True
        '
        'ButtonC3
        '
        Me.ButtonC3.Location = New System.Drawing.Point(184, 8)
        Me.ButtonC3.Name = "ButtonC3"
        Me.ButtonC3.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC3.TabIndex = 13
        Me.ButtonC3.Text = "客房类型"
        Me.ButtonC3.UseVisualStyleBackColor = True
        '
        'ButtonC9
        '
        Me.ButtonC9.Location = New System.Drawing.Point(366, 8)
        Me.ButtonC9.Name = "ButtonC9"
        Me.ButtonC9.Size = New System.Drawing.Size(92, 73)
        Me.ButtonC9.TabIndex = 12
        Me.ButtonC9.Text = "分店电话"
        Me.ButtonC9.UseVisualStyleBackColor = True
        '
        'ButtonC8
        '
        Me.ButtonC8.Location = New System.Drawing.Point(275, 44)
        Me.ButtonC8.Name = "ButtonC8"
        Me.ButtonC8.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC8.TabIndex = 11
        Me.ButtonC8.Text = "分店地址"
        Me.ButtonC8.UseVisualStyleBackColor = True
        '
        'ButtonC7
        '
        Me.ButtonC7.Location = New System.Drawing.Point(184, 44)
        Me.ButtonC7.Name = "ButtonC7"
        Me.ButtonC7.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC7.TabIndex = 10
        Me.ButtonC7.Text = "分店名称"
        Me.ButtonC7.UseVisualStyleBackColor = True
        '
        'ButtonC2
        '
        Me.ButtonC2.Location = New System.Drawing.Point(93, 8)
        Me.ButtonC2.Name = "ButtonC2"
        Me.ButtonC2.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC2.TabIndex = 9
        Me.ButtonC2.Text = "住房单号"
        Me.ButtonC2.UseVisualStyleBackColor = True
        '
        'ButtonC1
        '
        Me.ButtonC1.Location = New System.Drawing.Point(2, 8)
        Me.ButtonC1.Name = "ButtonC1"
        Me.ButtonC1.Size = New System.Drawing.Size(92, 37)
        Me.ButtonC1.TabIndex = 1
        Me.ButtonC1.Text = "宾客名称"
        Me.ButtonC1.UseVisualStyleBackColor = True
        '
        'GBB
        '
        Me.GBB.Controls.Add(Me.ButtonV19)
        Me.GBB.Controls.Add(Me.ButtonV18)
        Me.GBB.Controls.Add(Me.ButtonV8)
        Me.GBB.Controls.Add(Me.ButtonV5)
        Me.GBB.Controls.Add(Me.ButtonV14)
        Me.GBB.Controls.Add(Me.ButtonV17)
        Me.GBB.Controls.Add(Me.ButtonV15)
        Me.GBB.Controls.Add(Me.ButtonV13)
        Me.GBB.Controls.Add(Me.ButtonV11)
        Me.GBB.Controls.Add(Me.ButtonV16)
        Me.GBB.Controls.Add(Me.ButtonV12)
        Me.GBB.Controls.Add(Me.ButtonV10)
        Me.GBB.Controls.Add(Me.ButtonV9)
        Me.GBB.Controls.Add(Me.ButtonV7)
        Me.GBB.Controls.Add(Me.ButtonV6)
        Me.GBB.Controls.Add(Me.ButtonV4)
        Me.GBB.Controls.Add(Me.ButtonV3)
        Me.GBB.Controls.Add(Me.ButtonV2)
        Me.GBB.Controls.Add(Me.ButtonV1)
        Me.GBB.Location = New System.Drawing.Point(92, 317)
        Me.GBB.Name = "GBB"
        Me.GBB.Size = New System.Drawing.Size(459, 122)
        Me.GBB.TabIndex = 9
        Me.GBB.TabStop = False
        Me.GBB.Visible = False
        '
        'ButtonV19
        '
        Me.ButtonV19.Location = New System.Drawing.Point(275, 92)
        Me.ButtonV19.Name = "ButtonV19"
        Me.ButtonV19.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV19.TabIndex = 18
        Me.ButtonV19.Text = "会员密码"
        Me.ButtonV19.UseVisualStyleBackColor = True
        '
        'ButtonV18
        '
        Me.ButtonV18.Location = New System.Drawing.Point(184, 92)
        Me.ButtonV18.Name = "ButtonV18"
        Me.ButtonV18.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV18.TabIndex = 17
        Me.ButtonV18.Text = "消费点名称"
        Me.ButtonV18.UseVisualStyleBackColor = True
        '
        'ButtonV8
        '
        Me.ButtonV8.Location = New System.Drawing.Point(93, 92)
        Me.ButtonV8.Name = "ButtonV8"
        Me.ButtonV8.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV8.TabIndex = 8
        Me.ButtonV8.Text = "消费金额"
        Me.ButtonV8.UseVisualStyleBackColor = True
        '
        'ButtonV5
        '
        Me.ButtonV5.Location = New System.Drawing.Point(2, 92)
        Me.ButtonV5.Name = "ButtonV5"
        Me.ButtonV5.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV5.TabIndex = 5
        Me.ButtonV5.Text = "操作日期"
        Me.ButtonV5.UseVisualStyleBackColor = True
        '
        'ButtonV14
        '
        Me.ButtonV14.Location = New System.Drawing.Point(366, 64)
        Me.ButtonV14.Name = "ButtonV14"
        Me.ButtonV14.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV14.TabIndex = 13
        Me.ButtonV14.Text = "分店电话"
        Me.ButtonV14.UseVisualStyleBackColor = True
        '
        'ButtonV17
        '
        Me.ButtonV17.Location = New System.Drawing.Point(275, 64)
        Me.ButtonV17.Name = "ButtonV17"
        Me.ButtonV17.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV17.TabIndex = 16
        Me.ButtonV17.Text = "新手机号"
        Me.ButtonV17.UseVisualStyleBackColor = True
        '
        'ButtonV15
        '
        Me.ButtonV15.Location = New System.Drawing.Point(184, 64)
        Me.ButtonV15.Name = "ButtonV15"
        Me.ButtonV15.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV15.TabIndex = 14
        Me.ButtonV15.Text = "积分调整值"
        Me.ButtonV15.UseVisualStyleBackColor = True
        '
        'ButtonV13
        '
        Me.ButtonV13.Location = New System.Drawing.Point(366, 36)
        Me.ButtonV13.Name = "ButtonV13"
        Me.ButtonV13.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV13.TabIndex = 13
        Me.ButtonV13.Text = "分店地址"
        Me.ButtonV13.UseVisualStyleBackColor = True
        '
        'ButtonV11
        '
        Me.ButtonV11.Location = New System.Drawing.Point(275, 36)
        Me.ButtonV11.Name = "ButtonV11"
        Me.ButtonV11.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV11.TabIndex = 11
        Me.ButtonV11.Text = "会员生日"
        Me.ButtonV11.UseVisualStyleBackColor = True
        '
        'ButtonV16
        '
        Me.ButtonV16.Location = New System.Drawing.Point(184, 36)
        Me.ButtonV16.Name = "ButtonV16"
        Me.ButtonV16.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV16.TabIndex = 15
        Me.ButtonV16.Text = "会员号后3位"
        Me.ButtonV16.UseVisualStyleBackColor = True
        '
        'ButtonV12
        '
        Me.ButtonV12.Location = New System.Drawing.Point(366, 8)
        Me.ButtonV12.Name = "ButtonV12"
        Me.ButtonV12.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV12.TabIndex = 12
        Me.ButtonV12.Text = "分店名称"
        Me.ButtonV12.UseVisualStyleBackColor = True
        '
        'ButtonV10
        '
        Me.ButtonV10.Location = New System.Drawing.Point(93, 64)
        Me.ButtonV10.Name = "ButtonV10"
        Me.ButtonV10.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV10.TabIndex = 10
        Me.ButtonV10.Text = "赠送金额"
        Me.ButtonV10.UseVisualStyleBackColor = True
        '
        'ButtonV9
        '
        Me.ButtonV9.Location = New System.Drawing.Point(2, 64)
        Me.ButtonV9.Name = "ButtonV9"
        Me.ButtonV9.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV9.TabIndex = 9
        Me.ButtonV9.Text = "充值金额"
        Me.ButtonV9.UseVisualStyleBackColor = True
        '
        'ButtonV7
        '
        Me.ButtonV7.Location = New System.Drawing.Point(93, 36)
        Me.ButtonV7.Name = "ButtonV7"
        Me.ButtonV7.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV7.TabIndex = 7
        Me.ButtonV7.Text = "当前积分"
        Me.ButtonV7.UseVisualStyleBackColor = True
        '
        'ButtonV6
        '
        Me.ButtonV6.Location = New System.Drawing.Point(2, 36)
        Me.ButtonV6.Name = "ButtonV6"
        Me.ButtonV6.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV6.TabIndex = 6
        Me.ButtonV6.Text = "账户余额"
        Me.ButtonV6.UseVisualStyleBackColor = True
        '
        'ButtonV4
        '
        Me.ButtonV4.Location = New System.Drawing.Point(275, 8)
        Me.ButtonV4.Name = "ButtonV4"
        Me.ButtonV4.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV4.TabIndex = 4
        Me.ButtonV4.Text = "会员类型"
        Me.ButtonV4.UseVisualStyleBackColor = True
        '
        'ButtonV3
        '
        Me.ButtonV3.Location = New System.Drawing.Point(184, 8)
        Me.ButtonV3.Name = "ButtonV3"
        Me.ButtonV3.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV3.TabIndex = 3
        Me.ButtonV3.Text = "会员号"
        Me.ButtonV3.UseVisualStyleBackColor = True
        '
        'ButtonV2
        '
        Me.ButtonV2.Location = New System.Drawing.Point(93, 8)
        Me.ButtonV2.Name = "ButtonV2"
        Me.ButtonV2.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV2.TabIndex = 2
        Me.ButtonV2.Text = "会员账号"
        Me.ButtonV2.UseVisualStyleBackColor = True
        '
        'ButtonV1
        '
        Me.ButtonV1.Location = New System.Drawing.Point(2, 8)
        Me.ButtonV1.Name = "ButtonV1"
        Me.ButtonV1.Size = New System.Drawing.Size(92, 29)
        Me.ButtonV1.TabIndex = 1
        Me.ButtonV1.Text = "会员名称"
        Me.ButtonV1.UseVisualStyleBackColor = True
        '
        'GBA
        '
        Me.GBA.Controls.Add(Me.ButtonAA)
        Me.GBA.Controls.Add(Me.ButtonA9)
        Me.GBA.Controls.Add(Me.ButtonA8)
        Me.GBA.Controls.Add(Me.ButtonA7)
        Me.GBA.Controls.Add(Me.ButtonA6)
        Me.GBA.Controls.Add(Me.ButtonA5)
        Me.GBA.Controls.Add(Me.ButtonA4)
        Me.GBA.Controls.Add(Me.ButtonA3)
        Me.GBA.Controls.Add(Me.ButtonA2)
        Me.GBA.Controls.Add(Me.ButtonA1)
        Me.GBA.Location = New System.Drawing.Point(92, 230)
        Me.GBA.Name = "GBA"
        Me.GBA.Size = New System.Drawing.Size(459, 82)
        Me.GBA.TabIndex = 8
        Me.GBA.TabStop = False
        '
        'ButtonAA
        '
        Me.ButtonAA.Location = New System.Drawing.Point(366, 44)
        Me.ButtonAA.Name = "ButtonAA"
        Me.ButtonAA.Size = New System.Drawing.Size(92, 37)
        Me.ButtonAA.TabIndex = 9
        Me.ButtonAA.Text = "预住天数"
        Me.ButtonAA.UseVisualStyleBackColor = True
        '
        'ButtonA9
        '
        Me.ButtonA9.Location = New System.Drawing.Point(366, 8)
        Me.ButtonA9.Name = "ButtonA9"
        Me.ButtonA9.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA9.TabIndex = 8
        Me.ButtonA9.Text = "分店电话"
        Me.ButtonA9.UseVisualStyleBackColor = True
        '
        'ButtonA8
        '
        Me.ButtonA8.Location = New System.Drawing.Point(275, 44)
        Me.ButtonA8.Name = "ButtonA8"
        Me.ButtonA8.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA8.TabIndex = 7
        Me.ButtonA8.Text = "分店地址"
        Me.ButtonA8.UseVisualStyleBackColor = True
        '
        'ButtonA7
        '
        Me.ButtonA7.Location = New System.Drawing.Point(184, 44)
        Me.ButtonA7.Name = "ButtonA7"
        Me.ButtonA7.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA7.TabIndex = 6
        Me.ButtonA7.Text = "分店名称"
        Me.ButtonA7.UseVisualStyleBackColor = True
        '
        'ButtonA6
        '
        Me.ButtonA6.Location = New System.Drawing.Point(93, 44)
        Me.ButtonA6.Name = "ButtonA6"
        Me.ButtonA6.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA6.TabIndex = 5
        Me.ButtonA6.Text = "预离日期"
        Me.ButtonA6.UseVisualStyleBackColor = True
        '
        'ButtonA5
        '
        Me.ButtonA5.Location = New System.Drawing.Point(2, 44)
        Me.ButtonA5.Name = "ButtonA5"
        Me.ButtonA5.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA5.TabIndex = 4
        Me.ButtonA5.Text = "保留时间"
        Me.ButtonA5.UseVisualStyleBackColor = True
        '
        'ButtonA4
        '
        Me.ButtonA4.Location = New System.Drawing.Point(275, 8)
        Me.ButtonA4.Name = "ButtonA4"
        Me.ButtonA4.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA4.TabIndex = 3
        Me.ButtonA4.Text = "预订日期"
        Me.ButtonA4.UseVisualStyleBackColor = True
        '
        'ButtonA3
        '
        Me.ButtonA3.Location = New System.Drawing.Point(184, 8)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA3.TabIndex = 2
        Me.ButtonA3.Text = "预订房型"
        Me.ButtonA3.UseVisualStyleBackColor = True
        '
        'ButtonA2
        '
        Me.ButtonA2.Location = New System.Drawing.Point(93, 8)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA2.TabIndex = 1
        Me.ButtonA2.Text = "预订单号"
        Me.ButtonA2.UseVisualStyleBackColor = True
        '
        'ButtonA1
        '
        Me.ButtonA1.Location = New System.Drawing.Point(2, 8)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Size = New System.Drawing.Size(92, 37)
        Me.ButtonA1.TabIndex = 0
        Me.ButtonA1.Text = "宾客名称"
        Me.ButtonA1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(458, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(93, 22)
        Me.ComboBox1.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(92, 69)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(459, 144)
        Me.TextBox2.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(92, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(152, 23)
        Me.TextBox1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "模板内容:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(264, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 18)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "启动短信发送"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(389, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "所属类型:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "模板名称:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 35)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "确定 F1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(20, 89)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 35)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "取消 ESC"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Location = New System.Drawing.Point(577, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 365)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'frmSMSModulEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 359)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSMSModulEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "短信模板信息设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBD.ResumeLayout(False)
        Me.GBC.ResumeLayout(False)
        Me.GBB.ResumeLayout(False)
        Me.GBA.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonA7 As System.Windows.Forms.Button
    Friend WithEvents ButtonA6 As System.Windows.Forms.Button
    Friend WithEvents ButtonA5 As System.Windows.Forms.Button
    Friend WithEvents ButtonA4 As System.Windows.Forms.Button
    Friend WithEvents ButtonA3 As System.Windows.Forms.Button
    Friend WithEvents ButtonA2 As System.Windows.Forms.Button
    Friend WithEvents ButtonA1 As System.Windows.Forms.Button
    Friend WithEvents ButtonA9 As System.Windows.Forms.Button
    Friend WithEvents ButtonA8 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GBA As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GBB As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonV10 As System.Windows.Forms.Button
    Friend WithEvents ButtonV9 As System.Windows.Forms.Button
    Friend WithEvents ButtonV8 As System.Windows.Forms.Button
    Friend WithEvents ButtonV7 As System.Windows.Forms.Button
    Friend WithEvents ButtonV6 As System.Windows.Forms.Button
    Friend WithEvents ButtonV5 As System.Windows.Forms.Button
    Friend WithEvents ButtonV4 As System.Windows.Forms.Button
    Friend WithEvents ButtonV3 As System.Windows.Forms.Button
    Friend WithEvents ButtonV2 As System.Windows.Forms.Button
    Friend WithEvents ButtonV1 As System.Windows.Forms.Button
    Friend WithEvents ButtonV14 As System.Windows.Forms.Button
    Friend WithEvents ButtonV13 As System.Windows.Forms.Button
    Friend WithEvents ButtonV12 As System.Windows.Forms.Button
    Friend WithEvents ButtonV11 As System.Windows.Forms.Button
    Friend WithEvents ButtonV15 As System.Windows.Forms.Button
    Friend WithEvents ButtonV16 As System.Windows.Forms.Button
    Friend WithEvents ButtonV17 As System.Windows.Forms.Button
    Friend WithEvents ButtonV18 As System.Windows.Forms.Button
    Friend WithEvents ButtonV19 As System.Windows.Forms.Button
    Friend WithEvents GBC As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonC4 As System.Windows.Forms.Button
    Friend WithEvents ButtonC3 As System.Windows.Forms.Button
    Friend WithEvents ButtonC9 As System.Windows.Forms.Button
    Friend WithEvents ButtonC8 As System.Windows.Forms.Button
    Friend WithEvents ButtonC7 As System.Windows.Forms.Button
    Friend WithEvents ButtonC2 As System.Windows.Forms.Button
    Friend WithEvents ButtonC1 As System.Windows.Forms.Button
    Friend WithEvents ButtonC6 As System.Windows.Forms.Button
    Friend WithEvents ButtonC5 As System.Windows.Forms.Button
    Friend WithEvents GBD As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonD7 As System.Windows.Forms.Button
    Friend WithEvents ButtonD6 As System.Windows.Forms.Button
    Friend WithEvents ButtonD4 As System.Windows.Forms.Button
    Friend WithEvents ButtonD3 As System.Windows.Forms.Button
    Friend WithEvents ButtonD5 As System.Windows.Forms.Button
    Friend WithEvents ButtonD10 As System.Windows.Forms.Button
    Friend WithEvents ButtonD9 As System.Windows.Forms.Button
    Friend WithEvents ButtonD2 As System.Windows.Forms.Button
    Friend WithEvents ButtonD1 As System.Windows.Forms.Button
    Friend WithEvents ButtonD8 As System.Windows.Forms.Button
    Friend WithEvents ButtonD14 As System.Windows.Forms.Button
    Friend WithEvents ButtonD15 As System.Windows.Forms.Button
    Friend WithEvents ButtonD13 As System.Windows.Forms.Button
    Friend WithEvents ButtonD12 As System.Windows.Forms.Button
    Friend WithEvents ButtonD11 As System.Windows.Forms.Button
    Friend WithEvents ButtonD16 As System.Windows.Forms.Button
    Friend WithEvents ButtonAA As System.Windows.Forms.Button
End Class
