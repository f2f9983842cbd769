<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVIPPayForCaseItemSub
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxS2 = New System.Windows.Forms.TextBox
        Me.TextBoxS1 = New System.Windows.Forms.TextBox
        Me.TextBoxS3 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBoxS4 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxS5 = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(43, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "可用分店:"
        '
        'TextBoxS2
        '
        Me.TextBoxS2.Enabled = False
        Me.TextBoxS2.Location = New System.Drawing.Point(103, 63)
        Me.TextBoxS2.Name = "TextBoxS2"
        Me.TextBoxS2.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxS2.TabIndex = 103
        '
        'TextBoxS1
        '
        Me.TextBoxS1.Enabled = False
        Me.TextBoxS1.Location = New System.Drawing.Point(103, 32)
        Me.TextBoxS1.Name = "TextBoxS1"
        Me.TextBoxS1.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxS1.TabIndex = 102
        '
        'TextBoxS3
        '
        Me.TextBoxS3.Location = New System.Drawing.Point(103, 95)
        Me.TextBoxS3.Name = "TextBoxS3"
        Me.TextBoxS3.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxS3.TabIndex = 97
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(156, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "元"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(156, 67)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 105
        Me.Label35.Text = "天"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(20, 67)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 12)
        Me.Label33.TabIndex = 101
        Me.Label33.Text = "电子券有天数:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(32, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 12)
        Me.Label32.TabIndex = 100
        Me.Label32.Text = "电子券面额:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(32, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 12)
        Me.Label30.TabIndex = 98
        Me.Label30.Text = "电子券数量:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(156, 99)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(275, 12)
        Me.Label31.TabIndex = 99
        Me.Label31.Text = "份，注册会员后自动赠送电子券数量，0表示不赠送"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxS5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TextBoxS4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.TextBoxS2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxS1)
        Me.GroupBox1.Controls.Add(Me.TextBoxS3)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Location = New System.Drawing.Point(1, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(594, 212)
        Me.GroupBox1.TabIndex = 108
        Me.GroupBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(192, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 29)
        Me.Button3.TabIndex = 112
        Me.Button3.Text = "选择电子券类型"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBoxS4
        '
        Me.TextBoxS4.Enabled = False
        Me.TextBoxS4.Location = New System.Drawing.Point(103, 128)
        Me.TextBoxS4.Name = "TextBoxS4"
        Me.TextBoxS4.Size = New System.Drawing.Size(112, 21)
        Me.TextBoxS4.TabIndex = 111
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(461, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 146)
        Me.GroupBox2.TabIndex = 110
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(487, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 29)
        Me.Button1.TabIndex = 109
        Me.Button1.Text = "取消 ESC"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(487, 93)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 29)
        Me.Button2.TabIndex = 108
        Me.Button2.Text = "确定 F1"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "使用时段:"
        '
        'TextBoxS5
        '
        Me.TextBoxS5.Enabled = False
        Me.TextBoxS5.Location = New System.Drawing.Point(103, 162)
        Me.TextBoxS5.Name = "TextBoxS5"
        Me.TextBoxS5.Size = New System.Drawing.Size(112, 21)
        Me.TextBoxS5.TabIndex = 114
        '
        'frmVIPPayForCaseItemSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 207)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVIPPayForCaseItemSub"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "充值赠送项目"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxS2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxS1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxS3 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxS4 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxS5 As System.Windows.Forms.TextBox
End Class
