<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVIPPayForCaseEdit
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Radio3 = New System.Windows.Forms.RadioButton()
        Me.TextBoxA3 = New System.Windows.Forms.TextBox()
        Me.TextBoxB3 = New System.Windows.Forms.TextBox()
        Me.TextBoxB2 = New System.Windows.Forms.TextBox()
        Me.TextBoxB1 = New System.Windows.Forms.TextBox()
        Me.Radio2 = New System.Windows.Forms.RadioButton()
        Me.TextBoxA2 = New System.Windows.Forms.TextBox()
        Me.TextBoxA1 = New System.Windows.Forms.TextBox()
        Me.Radio1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonC3 = New System.Windows.Forms.Button()
        Me.ButtonC2 = New System.Windows.Forms.Button()
        Me.ButtonC1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Radio3)
        Me.GroupBox1.Controls.Add(Me.TextBoxA3)
        Me.GroupBox1.Controls.Add(Me.TextBoxB3)
        Me.GroupBox1.Controls.Add(Me.TextBoxB2)
        Me.GroupBox1.Controls.Add(Me.TextBoxB1)
        Me.GroupBox1.Controls.Add(Me.Radio2)
        Me.GroupBox1.Controls.Add(Me.TextBoxA2)
        Me.GroupBox1.Controls.Add(Me.TextBoxA1)
        Me.GroupBox1.Controls.Add(Me.Radio1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(498, 551)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListView1)
        Me.GroupBox4.Location = New System.Drawing.Point(26, 230)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(442, 296)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FloralWhite
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 9)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(438, 285)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 75
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "充值金额"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "赠送金额"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "实充卡金额"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 90
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "赠送积分"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 62
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "所属分店"
        Me.ColumnHeader8.Width = 70
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 25)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Radio3
        '
        Me.Radio3.AutoSize = True
        Me.Radio3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Radio3.Location = New System.Drawing.Point(27, 204)
        Me.Radio3.Name = "Radio3"
        Me.Radio3.Size = New System.Drawing.Size(438, 18)
        Me.Radio3.TabIndex = 12
        Me.Radio3.TabStop = True
        Me.Radio3.Text = "3.固定充值金额,按如下定义的金额进行充值,方可自动生成赠送额."
        Me.Radio3.UseVisualStyleBackColor = True
        '
        'TextBoxA3
        '
        Me.TextBoxA3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxA3.Enabled = False
        Me.TextBoxA3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA3.Location = New System.Drawing.Point(439, 125)
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.Size = New System.Drawing.Size(28, 23)
        Me.TextBoxA3.TabIndex = 11
        Me.TextBoxA3.Text = "%"
        Me.TextBoxA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxB3
        '
        Me.TextBoxB3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxB3.Location = New System.Drawing.Point(414, 163)
        Me.TextBoxB3.Name = "TextBoxB3"
        Me.TextBoxB3.Size = New System.Drawing.Size(54, 23)
        Me.TextBoxB3.TabIndex = 10
        '
        'TextBoxB2
        '
        Me.TextBoxB2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxB2.Location = New System.Drawing.Point(324, 163)
        Me.TextBoxB2.Name = "TextBoxB2"
        Me.TextBoxB2.Size = New System.Drawing.Size(54, 23)
        Me.TextBoxB2.TabIndex = 9
        '
        'TextBoxB1
        '
        Me.TextBoxB1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxB1.Location = New System.Drawing.Point(136, 163)
        Me.TextBoxB1.Name = "TextBoxB1"
        Me.TextBoxB1.Size = New System.Drawing.Size(71, 23)
        Me.TextBoxB1.TabIndex = 8
        '
        'Radio2
        '
        Me.Radio2.AutoSize = True
        Me.Radio2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Radio2.Location = New System.Drawing.Point(27, 164)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(389, 18)
        Me.Radio2.TabIndex = 7
        Me.Radio2.TabStop = True
        Me.Radio2.Text = "2.充值金额满            返赠送金额 = 每         增值"
        Me.Radio2.UseVisualStyleBackColor = True
        '
        'TextBoxA2
        '
        Me.TextBoxA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA2.Location = New System.Drawing.Point(382, 125)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.Size = New System.Drawing.Size(58, 23)
        Me.TextBoxA2.TabIndex = 6
        '
        'TextBoxA1
        '
        Me.TextBoxA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA1.Location = New System.Drawing.Point(136, 125)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.Size = New System.Drawing.Size(71, 23)
        Me.TextBoxA1.TabIndex = 5
        '
        'Radio1
        '
        Me.Radio1.AutoSize = True
        Me.Radio1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Radio1.Location = New System.Drawing.Point(27, 126)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(354, 18)
        Me.Radio1.TabIndex = 0
        Me.Radio1.TabStop = True
        Me.Radio1.Text = "1.充值金额满            返赠送金额 = 充值金额 X"
        Me.Radio1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(28, 107)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 2)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(93, 68)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(375, 23)
        Me.TextBox2.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(93, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(194, 23)
        Me.TextBox1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "方案说明:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "方案名称:"
        '
        'ButtonC3
        '
        Me.ButtonC3.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonC3.Enabled = False
        Me.ButtonC3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonC3.Location = New System.Drawing.Point(23, 352)
        Me.ButtonC3.Name = "ButtonC3"
        Me.ButtonC3.Size = New System.Drawing.Size(82, 29)
        Me.ButtonC3.TabIndex = 91
        Me.ButtonC3.Text = "3.删除项目"
        Me.ButtonC3.UseVisualStyleBackColor = False
        '
        'ButtonC2
        '
        Me.ButtonC2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonC2.Enabled = False
        Me.ButtonC2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonC2.Location = New System.Drawing.Point(23, 295)
        Me.ButtonC2.Name = "ButtonC2"
        Me.ButtonC2.Size = New System.Drawing.Size(82, 29)
        Me.ButtonC2.TabIndex = 90
        Me.ButtonC2.Text = "2.编辑项目"
        Me.ButtonC2.UseVisualStyleBackColor = False
        '
        'ButtonC1
        '
        Me.ButtonC1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonC1.Enabled = False
        Me.ButtonC1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonC1.Location = New System.Drawing.Point(23, 239)
        Me.ButtonC1.Name = "ButtonC1"
        Me.ButtonC1.Size = New System.Drawing.Size(82, 29)
        Me.ButtonC1.TabIndex = 89
        Me.ButtonC1.Text = "1.添加项目"
        Me.ButtonC1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonC3)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.ButtonC2)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.ButtonC1)
        Me.GroupBox3.Location = New System.Drawing.Point(499, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 551)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(22, 29)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 29)
        Me.Button1.TabIndex = 89
        Me.Button1.Text = "取消 ESC"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(22, 81)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 29)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "确定 F1"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmVIPPayForCaseEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 545)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVIPPayForCaseEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑会员充值方案"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxA1 As System.Windows.Forms.TextBox
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Radio3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxA3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxB3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxB2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxB1 As System.Windows.Forms.TextBox
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonC3 As System.Windows.Forms.Button
    Friend WithEvents ButtonC2 As System.Windows.Forms.Button
    Friend WithEvents ButtonC1 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
End Class
