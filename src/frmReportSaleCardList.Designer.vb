<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportSaleCardList
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
        Public Sub New()
            MyBase.New()
            'Windows 窗体设计器所必需的
            InitializeComponent()
        End Sub
        'Form 重写 Dispose，以清理组件列表。
        Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
        Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
        '注意: 以下过程是 Windows 窗体设计器所必需的
        '可以使用 Windows 窗体设计器修改它。
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportSaleCardList))
            Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
            Me.GroupBox1 = New System.Windows.Forms.GroupBox
            Me.ComboBox3 = New System.Windows.Forms.ComboBox
            Me.Label5 = New System.Windows.Forms.Label
            Me.ComboBox2 = New System.Windows.Forms.ComboBox
            Me.Label4 = New System.Windows.Forms.Label
            Me.ComboBox1 = New System.Windows.Forms.ComboBox
            Me.Label1 = New System.Windows.Forms.Label
            Me.Label3 = New System.Windows.Forms.Label
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
            Me.Label2 = New System.Windows.Forms.Label
            Me.Button1 = New System.Windows.Forms.Button
            Me.Button3 = New System.Windows.Forms.Button
            Me.Button2 = New System.Windows.Forms.Button
            Me.GroupBox2 = New System.Windows.Forms.GroupBox
            Me.ListView1 = New System.Windows.Forms.ListView
            Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
            Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
            Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
            Me.UcWaiterFor1 = New ucWaiterFor
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.SuspendLayout()
            '
            'ColumnHeader3
            '
            Me.ColumnHeader3.Text = "账户名称"
            Me.ColumnHeader3.Width = 78
            '
            'GroupBox1
            '
            Me.GroupBox1.BackColor = System.Drawing.Color.White
            Me.GroupBox1.BackgroundImage = My.Resources.SubTitle
            Me.GroupBox1.Controls.Add(Me.ComboBox3)
            Me.GroupBox1.Controls.Add(Me.Label5)
            Me.GroupBox1.Controls.Add(Me.ComboBox2)
            Me.GroupBox1.Controls.Add(Me.Label4)
            Me.GroupBox1.Controls.Add(Me.ComboBox1)
            Me.GroupBox1.Controls.Add(Me.Label1)
            Me.GroupBox1.Controls.Add(Me.Label3)
            Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
            Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
            Me.GroupBox1.Controls.Add(Me.Label2)
            Me.GroupBox1.Controls.Add(Me.Button1)
            Me.GroupBox1.Controls.Add(Me.Button3)
            Me.GroupBox1.Controls.Add(Me.Button2)
            Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(1087, 54)
            Me.GroupBox1.TabIndex = 19
            Me.GroupBox1.TabStop = False
            '
            'ComboBox3
            '
            Me.ComboBox3.BackColor = System.Drawing.Color.White
            Me.ComboBox3.DropDownHeight = 400
            Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox3.FormattingEnabled = True
            Me.ComboBox3.IntegralHeight = False
            Me.ComboBox3.Location = New System.Drawing.Point(424, 21)
            Me.ComboBox3.Name = "ComboBox3"
            Me.ComboBox3.Size = New System.Drawing.Size(79, 20)
            Me.ComboBox3.TabIndex = 22
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.Color.Transparent
            Me.Label5.Location = New System.Drawing.Point(378, 24)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(47, 12)
            Me.Label5.TabIndex = 23
            Me.Label5.Text = "销售员:"
            '
            'ComboBox2
            '
            Me.ComboBox2.BackColor = System.Drawing.Color.White
            Me.ComboBox2.DropDownHeight = 400
            Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox2.FormattingEnabled = True
            Me.ComboBox2.IntegralHeight = False
            Me.ComboBox2.Location = New System.Drawing.Point(222, 21)
            Me.ComboBox2.Name = "ComboBox2"
            Me.ComboBox2.Size = New System.Drawing.Size(153, 20)
            Me.ComboBox2.TabIndex = 4
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.Location = New System.Drawing.Point(176, 24)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(47, 12)
            Me.Label4.TabIndex = 21
            Me.Label4.Text = "归属地:"
            '
            'ComboBox1
            '
            Me.ComboBox1.BackColor = System.Drawing.Color.White
            Me.ComboBox1.DropDownHeight = 400
            Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox1.FormattingEnabled = True
            Me.ComboBox1.IntegralHeight = False
            Me.ComboBox1.Location = New System.Drawing.Point(35, 21)
            Me.ComboBox1.Name = "ComboBox1"
            Me.ComboBox1.Size = New System.Drawing.Size(138, 20)
            Me.ComboBox1.TabIndex = 3
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(2, 24)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(35, 12)
            Me.Label1.TabIndex = 19
            Me.Label1.Text = "区域:"
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.Location = New System.Drawing.Point(662, 25)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(17, 12)
            Me.Label3.TabIndex = 16
            Me.Label3.Text = "至"
            '
            'DateTimePicker2
            '
            Me.DateTimePicker2.CustomFormat = "yyyy-MM-dd HH:mm"
            Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.DateTimePicker2.Location = New System.Drawing.Point(679, 21)
            Me.DateTimePicker2.Name = "DateTimePicker2"
            Me.DateTimePicker2.Size = New System.Drawing.Size(119, 21)
            Me.DateTimePicker2.TabIndex = 2
            '
            'DateTimePicker1
            '
            Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd HH:mm"
            Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.DateTimePicker1.Location = New System.Drawing.Point(543, 21)
            Me.DateTimePicker1.Name = "DateTimePicker1"
            Me.DateTimePicker1.Size = New System.Drawing.Size(120, 21)
            Me.DateTimePicker1.TabIndex = 1
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.Location = New System.Drawing.Point(509, 25)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(35, 12)
            Me.Label2.TabIndex = 15
            Me.Label2.Text = "日期:"
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.SystemColors.Control
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Button1.Location = New System.Drawing.Point(804, 16)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(66, 30)
            Me.Button1.TabIndex = 5
            Me.Button1.Text = "查询(&F)"
            Me.Button1.UseVisualStyleBackColor = False
            '
            'Button3
            '
            Me.Button3.BackColor = System.Drawing.SystemColors.Control
            Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Button3.Location = New System.Drawing.Point(948, 16)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(66, 30)
            Me.Button3.TabIndex = 7
            Me.Button3.Text = "关闭 ESC"
            Me.Button3.UseVisualStyleBackColor = False
            '
            'Button2
            '
            Me.Button2.BackColor = System.Drawing.SystemColors.Control
            Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Button2.Location = New System.Drawing.Point(876, 16)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(66, 30)
            Me.Button2.TabIndex = 6
            Me.Button2.Text = "打印(&P)"
            Me.Button2.UseVisualStyleBackColor = False
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.ListView1)
            Me.GroupBox2.Location = New System.Drawing.Point(0, 41)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(986, 194)
            Me.GroupBox2.TabIndex = 20
            Me.GroupBox2.TabStop = False
            '
            'ListView1
            '
            Me.ListView1.BackColor = System.Drawing.Color.White
            Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
            Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ListView1.FullRowSelect = True
            Me.ListView1.GridLines = True
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.ListView1.HideSelection = False
            Me.ListView1.LargeImageList = Me.ImageList1
            Me.ListView1.Location = New System.Drawing.Point(1, 9)
            Me.ListView1.MultiSelect = False
            Me.ListView1.Name = "ListView1"
            Me.ListView1.Size = New System.Drawing.Size(960, 168)
            Me.ListView1.SmallImageList = Me.ImageList1
            Me.ListView1.StateImageList = Me.ImageList1
            Me.ListView1.TabIndex = 8
            Me.ListView1.UseCompatibleStateImageBehavior = False
            Me.ListView1.View = System.Windows.Forms.View.Details
            '
            'ColumnHeader1
            '
            Me.ColumnHeader1.Text = "所属分店"
            Me.ColumnHeader1.Width = 225
            '
            'ColumnHeader2
            '
            Me.ColumnHeader2.Text = "会员账户"
            Me.ColumnHeader2.Width = 66
            '
            'ColumnHeader4
            '
            Me.ColumnHeader4.Text = "会员号"
            Me.ColumnHeader4.Width = 70
            '
            'ColumnHeader5
            '
            Me.ColumnHeader5.Text = "会员名称"
            Me.ColumnHeader5.Width = 81
            '
            'ColumnHeader6
            '
            Me.ColumnHeader6.Text = "会员类型"
            Me.ColumnHeader6.Width = 89
            '
            'ColumnHeader7
            '
            Me.ColumnHeader7.Text = "售卡时间"
            Me.ColumnHeader7.Width = 109
            '
            'ColumnHeader8
            '
            Me.ColumnHeader8.Text = "销售员"
            Me.ColumnHeader8.Width = 65
            '
            'ColumnHeader9
            '
            Me.ColumnHeader9.Text = "售卡提成"
            Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.ColumnHeader9.Width = 63
            '
            'ColumnHeader10
            '
            Me.ColumnHeader10.Text = "会员属地"
            Me.ColumnHeader10.Width = 66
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
            Me.UcWaiterFor1.Location = New System.Drawing.Point(232, 236)
            Me.UcWaiterFor1.Name = "UcWaiterFor1"
            Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
            Me.UcWaiterFor1.TabIndex = 21
            '
            'frmReportSaleCardList
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1115, 363)
            Me.Controls.Add(Me.UcWaiterFor1)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.GroupBox2)
            Me.Name = "frmReportSaleCardList"
            Me.Text = "售卡提成明细表"
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UcWaiterFor1 As ucWaiterFor
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
#End Region
End Class
