Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重新登录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更改密码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.系统信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.用户管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.权限管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.操作日志ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员信息管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.登记会员账户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员卡充值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员卡务管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员生日表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator()
        Me.电子券管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.信息维护ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员类型设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.分店信息设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.模块折扣定义ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.售卡提成设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.销售区域设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.基础信息设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.项目类型设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.项目信息设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.营销员设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.A积分兑换项目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.B充值方案设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator()
        Me.C短信模板设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.报表查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员充值报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.本店会员充值报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR1 = New System.Windows.Forms.ToolStripSeparator()
        Me.分店消费统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR2 = New System.Windows.Forms.ToolStripSeparator()
        Me.类型消费统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.类型消费统计明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR3 = New System.Windows.Forms.ToolStripSeparator()
        Me.本地会员消费统计汇总表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.本地会员消费统计明细表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR4 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员消费排名ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.本店会员消费排名ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.分店所属级别对应表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.售卡提成汇总表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.售卡提成明细表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员住店提成汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员住店提成明细表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.级属管理费明细汇总表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.区域管理费用明细汇总表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR6 = New System.Windows.Forms.ToolStripSeparator()
        Me.分店售卡排行表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.分店充值排行表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR7 = New System.Windows.Forms.ToolStripSeparator()
        Me.售卡点销售统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.售卡点销售明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员帐目明晰表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A会员账目明细表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemR9 = New System.Windows.Forms.ToolStripSeparator()
        Me.开房机销售及充值报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.GdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.H积分调整明晰表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.I积分兑换记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.I短信发送记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.J短信接收记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator()
        Me.L会员分销业绩报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.M会员分销提成表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.N会员账目统计表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripSeparator()
        Me.O会员余额统计表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Q会员开票记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.集团查询Line1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.分店营业日报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.住房账目统计表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.总台交款记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.集团查询Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.冲账记录查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账目删除记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.房价更改记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.宾客换房记录表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.集团查询Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.分店实时房态图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.实时房态统计表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.D分店价格方案查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.现金支出管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator()
        Me.分店传输软件状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.中央预订管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.集团营业统计分析ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.营业系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.营业账单管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.营业收银报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结账记录查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.营业项目统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.营业点设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.客户资料管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.客户维护管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.销售人员管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.销售人员项目提成表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.销售人员销售提成表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.仓库信息设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存帐报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存查询表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.供应商信息管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.供应商往来帐ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.微信商城ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.微信商城管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator()
        Me.微信项目管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.关于AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统ToolStripMenuItem, Me.会员ToolStripMenuItem, Me.信息维护ToolStripMenuItem, Me.报表查询ToolStripMenuItem, Me.集团查询Line1, Me.营业系统ToolStripMenuItem, Me.微信商城ToolStripMenuItem, Me.帮助HToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(904, 25)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '系统ToolStripMenuItem
        '
        Me.系统ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.重新登录ToolStripMenuItem, Me.更改密码ToolStripMenuItem, Me.ToolStripMenuItem1, Me.系统信息ToolStripMenuItem, Me.ToolStripMenuItem2, Me.用户管理ToolStripMenuItem, Me.权限管理ToolStripMenuItem, Me.ToolStripMenuItem3, Me.操作日志ToolStripMenuItem, Me.ToolStripMenuItem4, Me.打印设置ToolStripMenuItem, Me.ToolStripMenuItem5, Me.退出系统ToolStripMenuItem})
        Me.系统ToolStripMenuItem.Name = "系统ToolStripMenuItem"
        Me.系统ToolStripMenuItem.Size = New System.Drawing.Size(59, 21)
        Me.系统ToolStripMenuItem.Text = "系统(S)"
        '
        '重新登录ToolStripMenuItem
        '
        Me.重新登录ToolStripMenuItem.Name = "重新登录ToolStripMenuItem"
        Me.重新登录ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.重新登录ToolStripMenuItem.Text = "1.重新登录"
        '
        '更改密码ToolStripMenuItem
        '
        Me.更改密码ToolStripMenuItem.Name = "更改密码ToolStripMenuItem"
        Me.更改密码ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.更改密码ToolStripMenuItem.Text = "2.更改密码"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(137, 6)
        '
        '系统信息ToolStripMenuItem
        '
        Me.系统信息ToolStripMenuItem.Name = "系统信息ToolStripMenuItem"
        Me.系统信息ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.系统信息ToolStripMenuItem.Text = "3.系统信息"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(137, 6)
        '
        '用户管理ToolStripMenuItem
        '
        Me.用户管理ToolStripMenuItem.Name = "用户管理ToolStripMenuItem"
        Me.用户管理ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.用户管理ToolStripMenuItem.Text = "4.用户管理"
        '
        '权限管理ToolStripMenuItem
        '
        Me.权限管理ToolStripMenuItem.Name = "权限管理ToolStripMenuItem"
        Me.权限管理ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.权限管理ToolStripMenuItem.Text = "5.权限管理"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(137, 6)
        '
        '操作日志ToolStripMenuItem
        '
        Me.操作日志ToolStripMenuItem.Name = "操作日志ToolStripMenuItem"
        Me.操作日志ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.操作日志ToolStripMenuItem.Text = "6.操作日志"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(137, 6)
        '
        '打印设置ToolStripMenuItem
        '
        Me.打印设置ToolStripMenuItem.Enabled = False
        Me.打印设置ToolStripMenuItem.Name = "打印设置ToolStripMenuItem"
        Me.打印设置ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.打印设置ToolStripMenuItem.Text = "7.打印设置"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(137, 6)
        '
        '退出系统ToolStripMenuItem
        '
        Me.退出系统ToolStripMenuItem.Name = "退出系统ToolStripMenuItem"
        Me.退出系统ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.退出系统ToolStripMenuItem.Text = "退出系统(&X)"
        '
        '会员ToolStripMenuItem
        '
        Me.会员ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会员信息管理ToolStripMenuItem, Me.ToolStripMenuItem9, Me.登记会员账户ToolStripMenuItem, Me.ToolStripMenuItem10, Me.会员卡充值ToolStripMenuItem, Me.会员卡务管理ToolStripMenuItem, Me.ToolStripMenuItem22, Me.会员生日表ToolStripMenuItem, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem34, Me.电子券管理ToolStripMenuItem})
        Me.会员ToolStripMenuItem.Name = "会员ToolStripMenuItem"
        Me.会员ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.会员ToolStripMenuItem.Text = "会员管理"
        '
        '会员信息管理ToolStripMenuItem
        '
        Me.会员信息管理ToolStripMenuItem.Name = "会员信息管理ToolStripMenuItem"
        Me.会员信息管理ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.会员信息管理ToolStripMenuItem.Text = "1.会员信息管理"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(155, 6)
        '
        '登记会员账户ToolStripMenuItem
        '
        Me.登记会员账户ToolStripMenuItem.Name = "登记会员账户ToolStripMenuItem"
        Me.登记会员账户ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.登记会员账户ToolStripMenuItem.Text = "2.登记会员账户"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(155, 6)
        '
        '会员卡充值ToolStripMenuItem
        '
        Me.会员卡充值ToolStripMenuItem.Name = "会员卡充值ToolStripMenuItem"
        Me.会员卡充值ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.会员卡充值ToolStripMenuItem.Text = "3.会员卡充值"
        '
        '会员卡务管理ToolStripMenuItem
        '
        Me.会员卡务管理ToolStripMenuItem.Name = "会员卡务管理ToolStripMenuItem"
        Me.会员卡务管理ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.会员卡务管理ToolStripMenuItem.Text = "4.会员卡务管理"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(155, 6)
        '
        '会员生日表ToolStripMenuItem
        '
        Me.会员生日表ToolStripMenuItem.Name = "会员生日表ToolStripMenuItem"
        Me.会员生日表ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.会员生日表ToolStripMenuItem.Text = "5.会员生日查询"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(155, 6)
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(158, 22)
        Me.ToolStripMenuItem28.Text = "6.短信发送管理"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(155, 6)
        '
        '电子券管理ToolStripMenuItem
        '
        Me.电子券管理ToolStripMenuItem.Name = "电子券管理ToolStripMenuItem"
        Me.电子券管理ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.电子券管理ToolStripMenuItem.Text = "7.电子券管理"
        '
        '信息维护ToolStripMenuItem
        '
        Me.信息维护ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会员类型设置ToolStripMenuItem, Me.分店信息设置ToolStripMenuItem, Me.ToolStripMenuItem13, Me.模块折扣定义ToolStripMenuItem, Me.售卡提成设置ToolStripMenuItem, Me.销售区域设置ToolStripMenuItem, Me.ToolStripMenuItem7, Me.基础信息设置ToolStripMenuItem, Me.ToolStripMenuItem8, Me.项目类型设置ToolStripMenuItem, Me.项目信息设置ToolStripMenuItem, Me.ToolStripMenuItem12, Me.营销员设置ToolStripMenuItem, Me.ToolStripMenuItem26, Me.A积分兑换项目ToolStripMenuItem, Me.ToolStripMenuItem31, Me.B充值方案设置ToolStripMenuItem, Me.ToolStripMenuItem32, Me.C短信模板设置ToolStripMenuItem})
        Me.信息维护ToolStripMenuItem.Name = "信息维护ToolStripMenuItem"
        Me.信息维护ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.信息维护ToolStripMenuItem.Text = "信息维护"
        '
        '会员类型设置ToolStripMenuItem
        '
        Me.会员类型设置ToolStripMenuItem.Name = "会员类型设置ToolStripMenuItem"
        Me.会员类型设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.会员类型设置ToolStripMenuItem.Text = "1.会员类型设置"
        '
        '分店信息设置ToolStripMenuItem
        '
        Me.分店信息设置ToolStripMenuItem.Name = "分店信息设置ToolStripMenuItem"
        Me.分店信息设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.分店信息设置ToolStripMenuItem.Text = "2.分店信息设置"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(160, 6)
        '
        '模块折扣定义ToolStripMenuItem
        '
        Me.模块折扣定义ToolStripMenuItem.Name = "模块折扣定义ToolStripMenuItem"
        Me.模块折扣定义ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.模块折扣定义ToolStripMenuItem.Text = "3.模块折扣定义"
        '
        '售卡提成设置ToolStripMenuItem
        '
        Me.售卡提成设置ToolStripMenuItem.Name = "售卡提成设置ToolStripMenuItem"
        Me.售卡提成设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.售卡提成设置ToolStripMenuItem.Text = "4.售卡提成设置"
        '
        '销售区域设置ToolStripMenuItem
        '
        Me.销售区域设置ToolStripMenuItem.Name = "销售区域设置ToolStripMenuItem"
        Me.销售区域设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.销售区域设置ToolStripMenuItem.Text = "5.销售区域设置"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(160, 6)
        '
        '基础信息设置ToolStripMenuItem
        '
        Me.基础信息设置ToolStripMenuItem.Name = "基础信息设置ToolStripMenuItem"
        Me.基础信息设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.基础信息设置ToolStripMenuItem.Text = "6.基础信息设置"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(160, 6)
        '
        '项目类型设置ToolStripMenuItem
        '
        Me.项目类型设置ToolStripMenuItem.Name = "项目类型设置ToolStripMenuItem"
        Me.项目类型设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.项目类型设置ToolStripMenuItem.Text = "7.项目类型设置"
        '
        '项目信息设置ToolStripMenuItem
        '
        Me.项目信息设置ToolStripMenuItem.Name = "项目信息设置ToolStripMenuItem"
        Me.项目信息设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.项目信息设置ToolStripMenuItem.Text = "8.项目信息设置"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(160, 6)
        '
        '营销员设置ToolStripMenuItem
        '
        Me.营销员设置ToolStripMenuItem.Name = "营销员设置ToolStripMenuItem"
        Me.营销员设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.营销员设置ToolStripMenuItem.Text = "9.营销员设置"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(160, 6)
        '
        'A积分兑换项目ToolStripMenuItem
        '
        Me.A积分兑换项目ToolStripMenuItem.Name = "A积分兑换项目ToolStripMenuItem"
        Me.A积分兑换项目ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.A积分兑换项目ToolStripMenuItem.Text = "A.积分兑换项目"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(160, 6)
        '
        'B充值方案设置ToolStripMenuItem
        '
        Me.B充值方案设置ToolStripMenuItem.Name = "B充值方案设置ToolStripMenuItem"
        Me.B充值方案设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.B充值方案设置ToolStripMenuItem.Text = "B.充值方案设置"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(160, 6)
        '
        'C短信模板设置ToolStripMenuItem
        '
        Me.C短信模板设置ToolStripMenuItem.Name = "C短信模板设置ToolStripMenuItem"
        Me.C短信模板设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.C短信模板设置ToolStripMenuItem.Text = "C.短信模板设置 "
        '
        '报表查询ToolStripMenuItem
        '
        Me.报表查询ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会员充值报告ToolStripMenuItem, Me.本店会员充值报告ToolStripMenuItem, Me.ToolStripMenuItemR1, Me.分店消费统计ToolStripMenuItem, Me.ToolStripMenuItem16, Me.ToolStripMenuItemR2, Me.类型消费统计ToolStripMenuItem, Me.类型消费统计明细ToolStripMenuItem, Me.ToolStripMenuItemR3, Me.本地会员消费统计汇总表ToolStripMenuItem, Me.本地会员消费统计明细表ToolStripMenuItem, Me.ToolStripMenuItemR4, Me.会员消费排名ToolStripMenuItem, Me.本店会员消费排名ToolStripMenuItem, Me.ToolStripMenuItemR5, Me.ToolStripMenuItem23, Me.ToolStripMenuItemR8, Me.ToolStripMenuItem15, Me.会员帐目明晰表ToolStripMenuItem, Me.A会员账目明细表ToolStripMenuItem, Me.ToolStripMenuItemR9, Me.开房机销售及充值报告ToolStripMenuItem, Me.ToolStripSeparator10, Me.GdToolStripMenuItem, Me.H积分调整明晰表ToolStripMenuItem, Me.I积分兑换记录表ToolStripMenuItem, Me.ToolStripMenuItem24, Me.I短信发送记录表ToolStripMenuItem, Me.J短信接收记录表ToolStripMenuItem, Me.ToolStripMenuItem33, Me.L会员分销业绩报表ToolStripMenuItem, Me.M会员分销提成表ToolStripMenuItem, Me.N会员账目统计表ToolStripMenuItem, Me.ToolStripMenuItem36, Me.O会员余额统计表ToolStripMenuItem, Me.Q会员开票记录ToolStripMenuItem})
        Me.报表查询ToolStripMenuItem.Name = "报表查询ToolStripMenuItem"
        Me.报表查询ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.报表查询ToolStripMenuItem.Text = "报表查询"
        '
        '会员充值报告ToolStripMenuItem
        '
        Me.会员充值报告ToolStripMenuItem.Name = "会员充值报告ToolStripMenuItem"
        Me.会员充值报告ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.会员充值报告ToolStripMenuItem.Text = "1.本店充值营业报告 [每天上缴总部]"
        '
        '本店会员充值报告ToolStripMenuItem
        '
        Me.本店会员充值报告ToolStripMenuItem.Name = "本店会员充值报告ToolStripMenuItem"
        Me.本店会员充值报告ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.本店会员充值报告ToolStripMenuItem.Text = "2.本地会员充值报告"
        '
        'ToolStripMenuItemR1
        '
        Me.ToolStripMenuItemR1.Name = "ToolStripMenuItemR1"
        Me.ToolStripMenuItemR1.Size = New System.Drawing.Size(335, 6)
        '
        '分店消费统计ToolStripMenuItem
        '
        Me.分店消费统计ToolStripMenuItem.Name = "分店消费统计ToolStripMenuItem"
        Me.分店消费统计ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.分店消费统计ToolStripMenuItem.Text = "3.本店消费统计汇总 [会员在本店消费]"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(338, 22)
        Me.ToolStripMenuItem16.Text = "4.本店消费统计明细 [会员在本店消费]"
        '
        'ToolStripMenuItemR2
        '
        Me.ToolStripMenuItemR2.Name = "ToolStripMenuItemR2"
        Me.ToolStripMenuItemR2.Size = New System.Drawing.Size(335, 6)
        '
        '类型消费统计ToolStripMenuItem
        '
        Me.类型消费统计ToolStripMenuItem.Name = "类型消费统计ToolStripMenuItem"
        Me.类型消费统计ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.类型消费统计ToolStripMenuItem.Text = "5.会员类型消费统计汇总"
        '
        '类型消费统计明细ToolStripMenuItem
        '
        Me.类型消费统计明细ToolStripMenuItem.Name = "类型消费统计明细ToolStripMenuItem"
        Me.类型消费统计明细ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.类型消费统计明细ToolStripMenuItem.Text = "6.会员类型消费统计明细"
        '
        'ToolStripMenuItemR3
        '
        Me.ToolStripMenuItemR3.Name = "ToolStripMenuItemR3"
        Me.ToolStripMenuItemR3.Size = New System.Drawing.Size(335, 6)
        '
        '本地会员消费统计汇总表ToolStripMenuItem
        '
        Me.本地会员消费统计汇总表ToolStripMenuItem.Name = "本地会员消费统计汇总表ToolStripMenuItem"
        Me.本地会员消费统计汇总表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.本地会员消费统计汇总表ToolStripMenuItem.Text = "7.本地会员消费统计汇总表 [本地会员在联盟消费]"
        '
        '本地会员消费统计明细表ToolStripMenuItem
        '
        Me.本地会员消费统计明细表ToolStripMenuItem.Name = "本地会员消费统计明细表ToolStripMenuItem"
        Me.本地会员消费统计明细表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.本地会员消费统计明细表ToolStripMenuItem.Text = "8.本地会员消费统计明细表 [本地会员在联盟消费]"
        '
        'ToolStripMenuItemR4
        '
        Me.ToolStripMenuItemR4.Name = "ToolStripMenuItemR4"
        Me.ToolStripMenuItemR4.Size = New System.Drawing.Size(335, 6)
        '
        '会员消费排名ToolStripMenuItem
        '
        Me.会员消费排名ToolStripMenuItem.Name = "会员消费排名ToolStripMenuItem"
        Me.会员消费排名ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.会员消费排名ToolStripMenuItem.Text = "9.会员本店消费排名 [联盟会员本店消费排名]"
        '
        '本店会员消费排名ToolStripMenuItem
        '
        Me.本店会员消费排名ToolStripMenuItem.Name = "本店会员消费排名ToolStripMenuItem"
        Me.本店会员消费排名ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.本店会员消费排名ToolStripMenuItem.Text = "A.本地会员消费排名 [本地会员联盟消费排名]"
        '
        'ToolStripMenuItemR5
        '
        Me.ToolStripMenuItemR5.Name = "ToolStripMenuItemR5"
        Me.ToolStripMenuItemR5.Size = New System.Drawing.Size(335, 6)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.分店所属级别对应表ToolStripMenuItem, Me.ToolStripSeparator7, Me.售卡提成汇总表ToolStripMenuItem, Me.ToolStripMenuItem14, Me.售卡提成明细表ToolStripMenuItem, Me.ToolStripSeparator8, Me.会员住店提成汇总ToolStripMenuItem, Me.会员住店提成明细表ToolStripMenuItem, Me.级属管理费明细汇总表ToolStripMenuItem, Me.区域管理费用明细汇总表ToolStripMenuItem, Me.ToolStripMenuItemR6, Me.分店售卡排行表ToolStripMenuItem, Me.分店充值排行表ToolStripMenuItem, Me.ToolStripMenuItemR7, Me.售卡点销售统计ToolStripMenuItem, Me.售卡点销售明细ToolStripMenuItem})
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(338, 22)
        Me.ToolStripMenuItem23.Text = "B.售卡相关统计报表"
        '
        '分店所属级别对应表ToolStripMenuItem
        '
        Me.分店所属级别对应表ToolStripMenuItem.Name = "分店所属级别对应表ToolStripMenuItem"
        Me.分店所属级别对应表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.分店所属级别对应表ToolStripMenuItem.Text = "1.分店所属级别对应表"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(215, 6)
        '
        '售卡提成汇总表ToolStripMenuItem
        '
        Me.售卡提成汇总表ToolStripMenuItem.Name = "售卡提成汇总表ToolStripMenuItem"
        Me.售卡提成汇总表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.售卡提成汇总表ToolStripMenuItem.Text = "2.售卡提成汇总表"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem14.Text = "3.售卡提成汇总表[销售员]"
        '
        '售卡提成明细表ToolStripMenuItem
        '
        Me.售卡提成明细表ToolStripMenuItem.Name = "售卡提成明细表ToolStripMenuItem"
        Me.售卡提成明细表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.售卡提成明细表ToolStripMenuItem.Text = "4.售卡提成明细表"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(215, 6)
        '
        '会员住店提成汇总ToolStripMenuItem
        '
        Me.会员住店提成汇总ToolStripMenuItem.Name = "会员住店提成汇总ToolStripMenuItem"
        Me.会员住店提成汇总ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.会员住店提成汇总ToolStripMenuItem.Text = "5.会员住店提成汇总表"
        '
        '会员住店提成明细表ToolStripMenuItem
        '
        Me.会员住店提成明细表ToolStripMenuItem.Name = "会员住店提成明细表ToolStripMenuItem"
        Me.会员住店提成明细表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.会员住店提成明细表ToolStripMenuItem.Text = "6.会员住店提成明细表"
        '
        '级属管理费明细汇总表ToolStripMenuItem
        '
        Me.级属管理费明细汇总表ToolStripMenuItem.Name = "级属管理费明细汇总表ToolStripMenuItem"
        Me.级属管理费明细汇总表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.级属管理费明细汇总表ToolStripMenuItem.Text = "7.级属管理费明细汇总表"
        '
        '区域管理费用明细汇总表ToolStripMenuItem
        '
        Me.区域管理费用明细汇总表ToolStripMenuItem.Name = "区域管理费用明细汇总表ToolStripMenuItem"
        Me.区域管理费用明细汇总表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.区域管理费用明细汇总表ToolStripMenuItem.Text = "8.区域管理费用明细汇总表"
        '
        'ToolStripMenuItemR6
        '
        Me.ToolStripMenuItemR6.Name = "ToolStripMenuItemR6"
        Me.ToolStripMenuItemR6.Size = New System.Drawing.Size(215, 6)
        '
        '分店售卡排行表ToolStripMenuItem
        '
        Me.分店售卡排行表ToolStripMenuItem.Name = "分店售卡排行表ToolStripMenuItem"
        Me.分店售卡排行表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.分店售卡排行表ToolStripMenuItem.Text = "9.分店售卡排行表"
        '
        '分店充值排行表ToolStripMenuItem
        '
        Me.分店充值排行表ToolStripMenuItem.Name = "分店充值排行表ToolStripMenuItem"
        Me.分店充值排行表ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.分店充值排行表ToolStripMenuItem.Text = "A.分店充值排行表"
        '
        'ToolStripMenuItemR7
        '
        Me.ToolStripMenuItemR7.Name = "ToolStripMenuItemR7"
        Me.ToolStripMenuItemR7.Size = New System.Drawing.Size(215, 6)
        '
        '售卡点销售统计ToolStripMenuItem
        '
        Me.售卡点销售统计ToolStripMenuItem.Name = "售卡点销售统计ToolStripMenuItem"
        Me.售卡点销售统计ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.售卡点销售统计ToolStripMenuItem.Text = "B.售卡点销售统计"
        '
        '售卡点销售明细ToolStripMenuItem
        '
        Me.售卡点销售明细ToolStripMenuItem.Name = "售卡点销售明细ToolStripMenuItem"
        Me.售卡点销售明细ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.售卡点销售明细ToolStripMenuItem.Text = "C.售卡点销售明细"
        '
        'ToolStripMenuItemR8
        '
        Me.ToolStripMenuItemR8.Name = "ToolStripMenuItemR8"
        Me.ToolStripMenuItemR8.Size = New System.Drawing.Size(335, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(338, 22)
        Me.ToolStripMenuItem15.Text = "C.会员本地消费统计"
        '
        '会员帐目明晰表ToolStripMenuItem
        '
        Me.会员帐目明晰表ToolStripMenuItem.Name = "会员帐目明晰表ToolStripMenuItem"
        Me.会员帐目明晰表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.会员帐目明晰表ToolStripMenuItem.Text = "D.会员本地消费帐目明细表"
        '
        'A会员账目明细表ToolStripMenuItem
        '
        Me.A会员账目明细表ToolStripMenuItem.Name = "A会员账目明细表ToolStripMenuItem"
        Me.A会员账目明细表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.A会员账目明细表ToolStripMenuItem.Text = "E.会员本地往来账目明细表"
        '
        'ToolStripMenuItemR9
        '
        Me.ToolStripMenuItemR9.Name = "ToolStripMenuItemR9"
        Me.ToolStripMenuItemR9.Size = New System.Drawing.Size(335, 6)
        '
        '开房机销售及充值报告ToolStripMenuItem
        '
        Me.开房机销售及充值报告ToolStripMenuItem.Name = "开房机销售及充值报告ToolStripMenuItem"
        Me.开房机销售及充值报告ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.开房机销售及充值报告ToolStripMenuItem.Text = "F.开房机销售及充值报告"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(335, 6)
        '
        'GdToolStripMenuItem
        '
        Me.GdToolStripMenuItem.Name = "GdToolStripMenuItem"
        Me.GdToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.GdToolStripMenuItem.Text = "G.积分调整汇总表"
        '
        'H积分调整明晰表ToolStripMenuItem
        '
        Me.H积分调整明晰表ToolStripMenuItem.Name = "H积分调整明晰表ToolStripMenuItem"
        Me.H积分调整明晰表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.H积分调整明晰表ToolStripMenuItem.Text = "H.积分调整明细表"
        '
        'I积分兑换记录表ToolStripMenuItem
        '
        Me.I积分兑换记录表ToolStripMenuItem.Name = "I积分兑换记录表ToolStripMenuItem"
        Me.I积分兑换记录表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.I积分兑换记录表ToolStripMenuItem.Text = "I.积分兑换记录表"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(335, 6)
        '
        'I短信发送记录表ToolStripMenuItem
        '
        Me.I短信发送记录表ToolStripMenuItem.Name = "I短信发送记录表ToolStripMenuItem"
        Me.I短信发送记录表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.I短信发送记录表ToolStripMenuItem.Text = "J.短信发送记录表"
        '
        'J短信接收记录表ToolStripMenuItem
        '
        Me.J短信接收记录表ToolStripMenuItem.Name = "J短信接收记录表ToolStripMenuItem"
        Me.J短信接收记录表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.J短信接收记录表ToolStripMenuItem.Text = "K.短信接收记录表"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(335, 6)
        '
        'L会员分销业绩报表ToolStripMenuItem
        '
        Me.L会员分销业绩报表ToolStripMenuItem.Name = "L会员分销业绩报表ToolStripMenuItem"
        Me.L会员分销业绩报表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.L会员分销业绩报表ToolStripMenuItem.Text = "L.会员分销统计报表"
        '
        'M会员分销提成表ToolStripMenuItem
        '
        Me.M会员分销提成表ToolStripMenuItem.Name = "M会员分销提成表ToolStripMenuItem"
        Me.M会员分销提成表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.M会员分销提成表ToolStripMenuItem.Text = "M.会员分销提成报表"
        '
        'N会员账目统计表ToolStripMenuItem
        '
        Me.N会员账目统计表ToolStripMenuItem.Name = "N会员账目统计表ToolStripMenuItem"
        Me.N会员账目统计表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.N会员账目统计表ToolStripMenuItem.Text = "N.会员账目统计表"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(335, 6)
        '
        'O会员余额统计表ToolStripMenuItem
        '
        Me.O会员余额统计表ToolStripMenuItem.Name = "O会员余额统计表ToolStripMenuItem"
        Me.O会员余额统计表ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.O会员余额统计表ToolStripMenuItem.Text = "O.会员余额统计表"
        '
        'Q会员开票记录ToolStripMenuItem
        '
        Me.Q会员开票记录ToolStripMenuItem.Name = "Q会员开票记录ToolStripMenuItem"
        Me.Q会员开票记录ToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.Q会员开票记录ToolStripMenuItem.Text = "Q.会员开票记录"
        '
        '集团查询Line1
        '
        Me.集团查询Line1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.分店营业日报表ToolStripMenuItem, Me.住房账目统计表ToolStripMenuItem, Me.ToolStripMenuItem11, Me.总台交款记录表ToolStripMenuItem, Me.集团查询Line2, Me.冲账记录查询ToolStripMenuItem, Me.账目删除记录ToolStripMenuItem, Me.房价更改记录表ToolStripMenuItem, Me.宾客换房记录表ToolStripMenuItem, Me.集团查询Line3, Me.分店实时房态图ToolStripMenuItem, Me.实时房态统计表ToolStripMenuItem, Me.D分店价格方案查询ToolStripMenuItem, Me.ToolStripMenuItem25, Me.现金支出管理ToolStripMenuItem, Me.ToolStripMenuItem29, Me.分店传输软件状态ToolStripMenuItem, Me.ToolStripMenuItem30, Me.中央预订管理ToolStripMenuItem, Me.集团营业统计分析ToolStripMenuItem})
        Me.集团查询Line1.Name = "集团查询Line1"
        Me.集团查询Line1.Size = New System.Drawing.Size(68, 21)
        Me.集团查询Line1.Text = "集团查询"
        '
        '分店营业日报表ToolStripMenuItem
        '
        Me.分店营业日报表ToolStripMenuItem.Name = "分店营业日报表ToolStripMenuItem"
        Me.分店营业日报表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.分店营业日报表ToolStripMenuItem.Text = "1.分店营业日报表"
        '
        '住房账目统计表ToolStripMenuItem
        '
        Me.住房账目统计表ToolStripMenuItem.Name = "住房账目统计表ToolStripMenuItem"
        Me.住房账目统计表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.住房账目统计表ToolStripMenuItem.Text = "2.住房账目统计表"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(181, 6)
        '
        '总台交款记录表ToolStripMenuItem
        '
        Me.总台交款记录表ToolStripMenuItem.Name = "总台交款记录表ToolStripMenuItem"
        Me.总台交款记录表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.总台交款记录表ToolStripMenuItem.Text = "3.总台交款记录表"
        '
        '集团查询Line2
        '
        Me.集团查询Line2.Name = "集团查询Line2"
        Me.集团查询Line2.Size = New System.Drawing.Size(181, 6)
        '
        '冲账记录查询ToolStripMenuItem
        '
        Me.冲账记录查询ToolStripMenuItem.Name = "冲账记录查询ToolStripMenuItem"
        Me.冲账记录查询ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.冲账记录查询ToolStripMenuItem.Text = "4.账目冲账记录表"
        '
        '账目删除记录ToolStripMenuItem
        '
        Me.账目删除记录ToolStripMenuItem.Name = "账目删除记录ToolStripMenuItem"
        Me.账目删除记录ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.账目删除记录ToolStripMenuItem.Text = "5.账目删除记录表"
        '
        '房价更改记录表ToolStripMenuItem
        '
        Me.房价更改记录表ToolStripMenuItem.Name = "房价更改记录表ToolStripMenuItem"
        Me.房价更改记录表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.房价更改记录表ToolStripMenuItem.Text = "6.房价更改记录表"
        '
        '宾客换房记录表ToolStripMenuItem
        '
        Me.宾客换房记录表ToolStripMenuItem.Name = "宾客换房记录表ToolStripMenuItem"
        Me.宾客换房记录表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.宾客换房记录表ToolStripMenuItem.Text = "7.宾客换房记录表"
        '
        '集团查询Line3
        '
        Me.集团查询Line3.Name = "集团查询Line3"
        Me.集团查询Line3.Size = New System.Drawing.Size(181, 6)
        '
        '分店实时房态图ToolStripMenuItem
        '
        Me.分店实时房态图ToolStripMenuItem.Name = "分店实时房态图ToolStripMenuItem"
        Me.分店实时房态图ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.分店实时房态图ToolStripMenuItem.Text = "8.分店实时房态图"
        '
        '实时房态统计表ToolStripMenuItem
        '
        Me.实时房态统计表ToolStripMenuItem.Name = "实时房态统计表ToolStripMenuItem"
        Me.实时房态统计表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.实时房态统计表ToolStripMenuItem.Text = "9.分店实时房态统计"
        '
        'D分店价格方案查询ToolStripMenuItem
        '
        Me.D分店价格方案查询ToolStripMenuItem.Name = "D分店价格方案查询ToolStripMenuItem"
        Me.D分店价格方案查询ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.D分店价格方案查询ToolStripMenuItem.Text = "A.分店价格方案查询"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(181, 6)
        '
        '现金支出管理ToolStripMenuItem
        '
        Me.现金支出管理ToolStripMenuItem.Name = "现金支出管理ToolStripMenuItem"
        Me.现金支出管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.现金支出管理ToolStripMenuItem.Text = "B.资金支出申请管理"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(181, 6)
        '
        '分店传输软件状态ToolStripMenuItem
        '
        Me.分店传输软件状态ToolStripMenuItem.Name = "分店传输软件状态ToolStripMenuItem"
        Me.分店传输软件状态ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.分店传输软件状态ToolStripMenuItem.Text = "C.分店传输软件状态"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(181, 6)
        '
        '中央预订管理ToolStripMenuItem
        '
        Me.中央预订管理ToolStripMenuItem.Name = "中央预订管理ToolStripMenuItem"
        Me.中央预订管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.中央预订管理ToolStripMenuItem.Text = "D.集团预订信息管理"
        '
        '集团营业统计分析ToolStripMenuItem
        '
        Me.集团营业统计分析ToolStripMenuItem.Name = "集团营业统计分析ToolStripMenuItem"
        Me.集团营业统计分析ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.集团营业统计分析ToolStripMenuItem.Text = "E.集团营业统计分析"
        '
        '营业系统ToolStripMenuItem
        '
        Me.营业系统ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.营业账单管理ToolStripMenuItem, Me.营业收银报告ToolStripMenuItem, Me.结账记录查询ToolStripMenuItem, Me.营业项目统计ToolStripMenuItem, Me.ToolStripMenuItem17, Me.营业点设置ToolStripMenuItem, Me.ToolStripMenuItem18, Me.客户资料管理ToolStripMenuItem, Me.客户维护管理ToolStripMenuItem, Me.ToolStripMenuItem19, Me.销售人员管理ToolStripMenuItem, Me.销售人员项目提成表ToolStripMenuItem, Me.销售人员销售提成表ToolStripMenuItem, Me.ToolStripMenuItem20, Me.仓库信息设置ToolStripMenuItem, Me.采购管理ToolStripMenuItem, Me.库存帐报表ToolStripMenuItem, Me.库存查询表ToolStripMenuItem, Me.ToolStripMenuItem21, Me.供应商信息管理ToolStripMenuItem, Me.供应商往来帐ToolStripMenuItem})
        Me.营业系统ToolStripMenuItem.Name = "营业系统ToolStripMenuItem"
        Me.营业系统ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.营业系统ToolStripMenuItem.Text = "营业系统"
        '
        '营业账单管理ToolStripMenuItem
        '
        Me.营业账单管理ToolStripMenuItem.Name = "营业账单管理ToolStripMenuItem"
        Me.营业账单管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.营业账单管理ToolStripMenuItem.Text = "营业账单管理"
        '
        '营业收银报告ToolStripMenuItem
        '
        Me.营业收银报告ToolStripMenuItem.Name = "营业收银报告ToolStripMenuItem"
        Me.营业收银报告ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.营业收银报告ToolStripMenuItem.Text = "营业收银报告"
        '
        '结账记录查询ToolStripMenuItem
        '
        Me.结账记录查询ToolStripMenuItem.Name = "结账记录查询ToolStripMenuItem"
        Me.结账记录查询ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.结账记录查询ToolStripMenuItem.Text = "结账记录查询"
        '
        '营业项目统计ToolStripMenuItem
        '
        Me.营业项目统计ToolStripMenuItem.Name = "营业项目统计ToolStripMenuItem"
        Me.营业项目统计ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.营业项目统计ToolStripMenuItem.Text = "营业项目统计"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(181, 6)
        '
        '营业点设置ToolStripMenuItem
        '
        Me.营业点设置ToolStripMenuItem.Name = "营业点设置ToolStripMenuItem"
        Me.营业点设置ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.营业点设置ToolStripMenuItem.Text = "营业点设置"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(181, 6)
        '
        '客户资料管理ToolStripMenuItem
        '
        Me.客户资料管理ToolStripMenuItem.Name = "客户资料管理ToolStripMenuItem"
        Me.客户资料管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.客户资料管理ToolStripMenuItem.Text = "客户资料管理"
        '
        '客户维护管理ToolStripMenuItem
        '
        Me.客户维护管理ToolStripMenuItem.Name = "客户维护管理ToolStripMenuItem"
        Me.客户维护管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.客户维护管理ToolStripMenuItem.Text = "客户维护管理"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(181, 6)
        '
        '销售人员管理ToolStripMenuItem
        '
        Me.销售人员管理ToolStripMenuItem.Name = "销售人员管理ToolStripMenuItem"
        Me.销售人员管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.销售人员管理ToolStripMenuItem.Text = "销售人员管理"
        '
        '销售人员项目提成表ToolStripMenuItem
        '
        Me.销售人员项目提成表ToolStripMenuItem.Name = "销售人员项目提成表ToolStripMenuItem"
        Me.销售人员项目提成表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.销售人员项目提成表ToolStripMenuItem.Text = "销售人员项目提成表"
        '
        '销售人员销售提成表ToolStripMenuItem
        '
        Me.销售人员销售提成表ToolStripMenuItem.Name = "销售人员销售提成表ToolStripMenuItem"
        Me.销售人员销售提成表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.销售人员销售提成表ToolStripMenuItem.Text = "销售人员销售提成表"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(181, 6)
        '
        '仓库信息设置ToolStripMenuItem
        '
        Me.仓库信息设置ToolStripMenuItem.Name = "仓库信息设置ToolStripMenuItem"
        Me.仓库信息设置ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.仓库信息设置ToolStripMenuItem.Text = "仓库信息设置"
        '
        '采购管理ToolStripMenuItem
        '
        Me.采购管理ToolStripMenuItem.Name = "采购管理ToolStripMenuItem"
        Me.采购管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.采购管理ToolStripMenuItem.Text = "采购单据管理"
        '
        '库存帐报表ToolStripMenuItem
        '
        Me.库存帐报表ToolStripMenuItem.Name = "库存帐报表ToolStripMenuItem"
        Me.库存帐报表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.库存帐报表ToolStripMenuItem.Text = "库存帐报表"
        '
        '库存查询表ToolStripMenuItem
        '
        Me.库存查询表ToolStripMenuItem.Name = "库存查询表ToolStripMenuItem"
        Me.库存查询表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.库存查询表ToolStripMenuItem.Text = "库存查询表"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(181, 6)
        '
        '供应商信息管理ToolStripMenuItem
        '
        Me.供应商信息管理ToolStripMenuItem.Name = "供应商信息管理ToolStripMenuItem"
        Me.供应商信息管理ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.供应商信息管理ToolStripMenuItem.Text = "供应商信息管理"
        '
        '供应商往来帐ToolStripMenuItem
        '
        Me.供应商往来帐ToolStripMenuItem.Name = "供应商往来帐ToolStripMenuItem"
        Me.供应商往来帐ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.供应商往来帐ToolStripMenuItem.Text = "供应商往来帐"
        '
        '微信商城ToolStripMenuItem
        '
        Me.微信商城ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.微信商城管理ToolStripMenuItem, Me.ToolStripMenuItem35, Me.微信项目管理ToolStripMenuItem})
        Me.微信商城ToolStripMenuItem.Name = "微信商城ToolStripMenuItem"
        Me.微信商城ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.微信商城ToolStripMenuItem.Text = "微信商城"
        '
        '微信商城管理ToolStripMenuItem
        '
        Me.微信商城管理ToolStripMenuItem.Name = "微信商城管理ToolStripMenuItem"
        Me.微信商城管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.微信商城管理ToolStripMenuItem.Text = "微信商城管理"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(145, 6)
        '
        '微信项目管理ToolStripMenuItem
        '
        Me.微信项目管理ToolStripMenuItem.Name = "微信项目管理ToolStripMenuItem"
        Me.微信项目管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.微信项目管理ToolStripMenuItem.Text = "微信项目管理"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.帮助ToolStripMenuItem, Me.ToolStripMenuItem6, Me.关于AToolStripMenuItem})
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.帮助HToolStripMenuItem.Text = "帮助(&H)"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(113, 6)
        '
        '关于AToolStripMenuItem
        '
        Me.关于AToolStripMenuItem.Name = "关于AToolStripMenuItem"
        Me.关于AToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.关于AToolStripMenuItem.Text = "关于(&A)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 479)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(904, 26)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 21)
        Me.ToolStripStatusLabel1.Text = "会员管理系统连锁版"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(693, 21)
        Me.ToolStripStatusLabel4.Spring = True
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(16, 21)
        Me.ToolStripStatusLabel3.Text = " "
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(60, 21)
        Me.ToolStripStatusLabel2.Text = "当前日期"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0, 2, 2, 2)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(16, 18)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton9, Me.ToolStripSeparator4, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripSeparator11, Me.ToolStripButton8, Me.ToolStripSeparator9, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.ToolStripSeparator6})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Size = New System.Drawing.Size(904, 56)
        Me.ToolStrip1.TabIndex = 4
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.在住管理
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(48, 53)
        Me.ToolStripButton1.Text = " 登 录 "
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources._16
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton2.Text = "会员管理"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources._22
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton3.Text = "会员充值"
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources._23
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton4.Text = "卡务管理"
        Me.ToolStripButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources._05
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton5.Text = "充值报告"
        Me.ToolStripButton5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.接受批准
        Me.ToolStripButton6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton6.Text = "营业帐单"
        Me.ToolStripButton6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources._11
        Me.ToolStripButton7.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton7.Text = "收银报告"
        Me.ToolStripButton7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources._40
        Me.ToolStripButton9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton9.Text = "结帐记录"
        Me.ToolStripButton9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources._29
        Me.ToolStripButton10.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton10.Text = "分店状态"
        Me.ToolStripButton10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources._04
        Me.ToolStripButton11.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton11.Text = "分店房态"
        Me.ToolStripButton11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources._30
        Me.ToolStripButton8.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton8.Text = "退出系统"
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator5.ForeColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Red
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(59, 53)
        Me.ToolStripLabel1.Text = "当前分店:"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 56)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 800
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 60000
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Silver
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 505)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "会员管理系统"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
