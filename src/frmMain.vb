Imports System.Windows
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the form's menu, toolbar, timer and style-manager references, plus four private fields
    ''' for scan counts, a first-refresh flag and a default login user number. Each control field is
    ''' Friend WithEvents, so a Sub in the class with a Handles clause on it is attached when an
    ''' object is assigned to the field and detached from the object it replaces. Such a field stays
    ''' Nothing until something assigns it, and reading a member through it before then throws
    ''' NullReferenceException. The private fields keep their values for as long as the form
    ''' instance lives.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Friend scope lets other code in the same assembly read and toggle this item directly, so
    ''' renaming the field breaks those references as well as any Handles clause that names it.
    ''' </summary>
    Friend WithEvents 结账记录查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A toolbar button is its own object, separate from any menu item. A handler shared with a
    ''' menu item must list both in its Handles clause, or clicking the one left out runs nothing.
    ''' </summary>
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A separator only draws a divider between the items next to it. It is declared WithEvents
    ''' like the clickable entries, and that adds nothing at run time when no handler names it.
    ''' </summary>
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 客户资料管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 营业点设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 营业项目统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 客户维护管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售人员管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售人员项目提成表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售人员销售提成表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供应商信息管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 仓库信息设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存查询表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供应商往来帐ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 库存帐报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Like Timer1 and Timer2, this timer only ticks while Enabled is True. Disposing the form
    ''' through components stops it along with the others.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    ''' <summary>
    ''' A Forms.Timer is a component, not a ToolStrip item, so it never appears on the menu or
    ''' toolbar. Its place among these declarations has no effect on its place on screen.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 会员生日表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is a ToolStripMenuItem, even though its name matches the numbered separators
    ''' around it. ToolStripMenuItem14 and ToolStripMenuItem28 are menu items too, so check the
    ''' declared type rather than the name before treating one as a divider.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分店所属级别对应表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 售卡提成汇总表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 售卡提成明细表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员住店提成汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员住店提成明细表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 级属管理费明细汇总表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 区域管理费用明细汇总表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分店售卡排行表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分店充值排行表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItemR7 and ToolStripMenuItemR6 are separators, even though their names contain
    ''' MenuItem.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemR7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 售卡点销售统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 售卡点销售明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemR6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The order of declarations here does not set display order. A ToolStrip shows items in the
    ''' order they are added to its Items collection, so moving a field in this list does not move
    ''' its item on screen.
    ''' </summary>
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The leading letter in names like this one is part of the identifier. Any Handles clause or
    ''' outside reference must spell it exactly, including the Chinese characters.
    ''' </summary>
    Friend WithEvents H积分调整明晰表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents I短信发送记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents J短信接收记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 现金支出管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分店实时房态图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents A积分兑换项目ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents I积分兑换记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 分店传输软件状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中央预订管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 房价更改记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 宾客换房记录表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents D分店价格方案查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 集团营业统计分析ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents B充值方案设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C短信模板设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents L会员分销业绩报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M会员分销提成表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents N会员账目统计表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 电子券管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' 微信商城ToolStripMenuItem and 微信商城管理ToolStripMenuItem are two distinct fields. A handler written
    ''' for one does not fire when the other is clicked.
    ''' </summary>
    Friend WithEvents 微信商城ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 微信商城管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 微信项目管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents O会员余额统计表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Q会员开票记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' StyleManager1 comes from the DevComponents.DotNetBar library rather than Windows Forms, so
    ''' the project needs a reference to that assembly for this declaration to compile. It is
    ''' written with its full namespace because no Imports line at the top of the file covers it.
    ''' </summary>
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager

    ''' <summary>
    ''' Class-level Dim is Private, so all parts of this partial class see these fields but other
    ''' forms do not. This counter starts at 0 for each new frmMain. VB checks integer overflow
    ''' unless that is turned off, so adding past Integer.MaxValue (2,147,483,647) throws
    ''' OverflowException rather than wrapping to a negative number.
    ''' </summary>
    Dim m_intScanTimes As Integer
    ''' <summary>
    ''' Starts as False for every new form instance. Nothing in this declaration sets it, so code
    ''' that needs True on the first pass must assign it first.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean
    '打印订单的定时子程序扫描次数
    Dim m_intTimesScanSub As Integer
    ''' <summary>
    ''' Starts as Nothing, not as an empty string. Calling a String method on it before it is
    ''' assigned throws NullReferenceException. The VB = operator treats Nothing and "" as equal, so
    ''' a comparison such as m_strDefLogUserNo = "" is True in both states.
    ''' </summary>
    Dim m_strDefLogUserNo As String
End Class
