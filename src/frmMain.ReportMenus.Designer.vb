Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents 模块折扣定义ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员帐目明晰表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemR2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 售卡提成设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员充值报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售区域设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 集团查询Line1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 分店消费统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 类型消费统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 类型消费统计明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A会员账目明细表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemR4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 本店会员充值报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本地会员消费统计汇总表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本地会员消费统计明细表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员消费排名ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本店会员消费排名ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 分店营业日报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 住房账目统计表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 总台交款记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 集团查询Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 冲账记录查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 账目删除记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 集团查询Line3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 实时房态统计表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 开房机销售及充值报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 营销员设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 营业系统ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 营业账单管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 营业收银报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
