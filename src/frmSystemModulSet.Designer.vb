<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemModulSet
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
        Me.components = New System.ComponentModel.Container
        Me.Button5 = New System.Windows.Forms.Button
        Me.TextChainNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckFlag8 = New System.Windows.Forms.CheckBox
        Me.CheckFlag7 = New System.Windows.Forms.CheckBox
        Me.CheckFlag6 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.CheckFlag5 = New System.Windows.Forms.CheckBox
        Me.CheckFlag4 = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.CheckFlag3 = New System.Windows.Forms.CheckBox
        Me.CheckFlag2 = New System.Windows.Forms.CheckBox
        Me.CheckFlag1 = New System.Windows.Forms.CheckBox
        Me.TextChain = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(157, 95)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(85, 30)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "1.保存控制"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextChainNo
        '
        Me.TextChainNo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextChainNo.Location = New System.Drawing.Point(108, 19)
        Me.TextChainNo.Name = "TextChainNo"
        Me.TextChainNo.ReadOnly = True
        Me.TextChainNo.Size = New System.Drawing.Size(134, 23)
        Me.TextChainNo.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "分店号[系统]:"
        '
        'CheckFlag8
        '
        Me.CheckFlag8.AutoSize = True
        Me.CheckFlag8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag8.Location = New System.Drawing.Point(17, 319)
        Me.CheckFlag8.Name = "CheckFlag8"
        Me.CheckFlag8.Size = New System.Drawing.Size(89, 18)
        Me.CheckFlag8.TabIndex = 9
        Me.CheckFlag8.Text = "预留模块5"
        Me.CheckFlag8.UseVisualStyleBackColor = True
        '
        'CheckFlag7
        '
        Me.CheckFlag7.AutoSize = True
        Me.CheckFlag7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag7.Location = New System.Drawing.Point(17, 287)
        Me.CheckFlag7.Name = "CheckFlag7"
        Me.CheckFlag7.Size = New System.Drawing.Size(89, 18)
        Me.CheckFlag7.TabIndex = 8
        Me.CheckFlag7.Text = "预留模块4"
        Me.CheckFlag7.UseVisualStyleBackColor = True
        '
        'CheckFlag6
        '
        Me.CheckFlag6.AutoSize = True
        Me.CheckFlag6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag6.Location = New System.Drawing.Point(17, 255)
        Me.CheckFlag6.Name = "CheckFlag6"
        Me.CheckFlag6.Size = New System.Drawing.Size(89, 18)
        Me.CheckFlag6.TabIndex = 7
        Me.CheckFlag6.Text = "预留模块3"
        Me.CheckFlag6.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.TextChainNo)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.CheckFlag8)
        Me.GroupBox4.Controls.Add(Me.CheckFlag7)
        Me.GroupBox4.Controls.Add(Me.CheckFlag6)
        Me.GroupBox4.Controls.Add(Me.CheckFlag5)
        Me.GroupBox4.Controls.Add(Me.CheckFlag4)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.CheckFlag3)
        Me.GroupBox4.Controls.Add(Me.CheckFlag2)
        Me.GroupBox4.Controls.Add(Me.CheckFlag1)
        Me.GroupBox4.Controls.Add(Me.TextChain)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(626, 119)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(262, 359)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(157, 298)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(85, 30)
        Me.Button6.TabIndex = 17
        Me.Button6.Text = "3.设置无效"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckFlag5
        '
        Me.CheckFlag5.AutoSize = True
        Me.CheckFlag5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag5.Location = New System.Drawing.Point(17, 223)
        Me.CheckFlag5.Name = "CheckFlag5"
        Me.CheckFlag5.Size = New System.Drawing.Size(89, 18)
        Me.CheckFlag5.TabIndex = 6
        Me.CheckFlag5.Text = "预留模块2"
        Me.CheckFlag5.UseVisualStyleBackColor = True
        '
        'CheckFlag4
        '
        Me.CheckFlag4.AutoSize = True
        Me.CheckFlag4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag4.Location = New System.Drawing.Point(17, 191)
        Me.CheckFlag4.Name = "CheckFlag4"
        Me.CheckFlag4.Size = New System.Drawing.Size(89, 18)
        Me.CheckFlag4.TabIndex = 5
        Me.CheckFlag4.Text = "预留模块1"
        Me.CheckFlag4.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(157, 249)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(85, 30)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "2.设置有效"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckFlag3
        '
        Me.CheckFlag3.AutoSize = True
        Me.CheckFlag3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag3.Location = New System.Drawing.Point(17, 159)
        Me.CheckFlag3.Name = "CheckFlag3"
        Me.CheckFlag3.Size = New System.Drawing.Size(110, 18)
        Me.CheckFlag3.TabIndex = 4
        Me.CheckFlag3.Text = "进销库存系统"
        Me.CheckFlag3.UseVisualStyleBackColor = True
        '
        'CheckFlag2
        '
        Me.CheckFlag2.AutoSize = True
        Me.CheckFlag2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag2.Location = New System.Drawing.Point(17, 127)
        Me.CheckFlag2.Name = "CheckFlag2"
        Me.CheckFlag2.Size = New System.Drawing.Size(110, 18)
        Me.CheckFlag2.TabIndex = 3
        Me.CheckFlag2.Text = "营业收银系统"
        Me.CheckFlag2.UseVisualStyleBackColor = True
        '
        'CheckFlag1
        '
        Me.CheckFlag1.AutoSize = True
        Me.CheckFlag1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckFlag1.Location = New System.Drawing.Point(17, 95)
        Me.CheckFlag1.Name = "CheckFlag1"
        Me.CheckFlag1.Size = New System.Drawing.Size(110, 18)
        Me.CheckFlag1.TabIndex = 2
        Me.CheckFlag1.Text = "会员基本模块"
        Me.CheckFlag1.UseVisualStyleBackColor = True
        '
        'TextChain
        '
        Me.TextChain.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextChain.Location = New System.Drawing.Point(108, 52)
        Me.TextChain.Name = "TextChain"
        Me.TextChain.ReadOnly = True
        Me.TextChain.Size = New System.Drawing.Size(134, 23)
        Me.TextChain.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "分店号[控制]:"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(626, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 30)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "<= 刷新数据"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(783, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "关闭 ESC"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "基本模块"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(605, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 469)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CODE"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "营业系统"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "分店号"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "营业"
        Me.ColumnHeader3.Width = 37
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "进销库存"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "分店名称"
        Me.ColumnHeader2.Width = 220
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(903, 499)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(12, 18)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(585, 460)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'frmSystemModulSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 493)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemModulSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统可用模块设置"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextChainNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckFlag8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFlag7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFlag6 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckFlag5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFlag4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckFlag3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFlag2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFlag1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextChain As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
