''' <summary>
''' The report menu: each report opened from its menu item after the login, queried
''' on the branches R01/R02 of tests/data/rep.sql, its rows and totals row checked, and a filter that
''' matches nothing checked to give no rows.
''' </summary>
Public Class RepTests
    ''' <summary>
    ''' Fixed query day for the report data; each test queries this day and expects rows, then
    ''' queries Day.AddDays(1) or another filter and expects no rows.
    ''' </summary>
    Private Shared ReadOnly Day As New Date(2031, 3, 10)

    ''' <summary>Starts the program as the administrator and opens the report of a menu item.</summary>
    Private Shared Function Open(Of T As Form)(ByVal menu As String) As T
        ' Starts the program as administrator before the menu click, so each test gets a fresh
        ' main window and can open reports in any order.
        Session.Start()
        Session.ClickMenu(menu)
        ' Fetches the report window the menu click opened; the assertion fails the test at once if
        ' the item opened no window of type T.
        Dim f As T = Session.OpenForm(Of T)()
        Assert.NotNull(f)
        Return f
    End Function

    ''' <summary>Sets the date range to one whole day, presses 查询 and returns the rows, each as its trimmed cells joined by ",".</summary>
    Private Shared Function Query(ByVal from As DateTimePicker, ByVal till As DateTimePicker, ByVal d As Date, ByVal button As Button, ByVal lv As ListView) As List(Of String)
        ' The range runs from d to 23.9999 hours later, which is 23:59:59.64 on the same day, so
        ' the query covers one whole calendar day and nothing of the next.
        from.Value = d
        till.Value = d.AddHours(23.9999)
        ' Pressing the button runs the report into lv. The rows are then flattened to comma-joined
        ' trimmed cells, so padding in a cell cannot break the string comparisons.
        button.PerformClick()
        Return Session.Rows(lv).Select(Function(r) String.Join(",", r.Select(Function(c) c.Trim()))).ToList()
    End Function

    <Fact>
    Public Sub LocalMembersRankedBySpendAtAllBranches()
        Ui.Run(Sub()
                   ' Summary of spend per member. The totals row adds up the member rows: 300 +
                   ' 170 = 470, 300 + 150 = 450, 0 + 20 = 20 and 0 + 0 = 0.
                   Dim f = Open(Of frmReportConsumeChainOrderA)("本店会员消费排名ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   Assert.Equal({"1,R01|报表一店,RV002,RS002,报表乙,R金卡,300.00,300.00,0.00,0.00,<所有>",
                                 "2,R01|报表一店,RV001,RS001,报表甲,R金卡,170.00,150.00,20.00,0.00,<所有>",
                                 ",合计:,,,,,470,450,20,0,"}, Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   ' Changing TextChain to R02 gives a different totals row (370/350/20/0) from
                   ' R01's 470/450/20/0, so this box selects whose spend is counted.
                   f.TextChain.Text = "R02|报表二店"
                   Assert.Equal(",合计:,,,,,370,350,20,0,", Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1).Last())
                   ' With R银卡 added to the R02 filter the result holds no rows at all, not even a
                   ' totals row.
                   f.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub StayCommissionTotalledPerBranchAndType()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSitedCommisHZ)("会员住店提成汇总ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   ' Setting ComboBox1 to R01 still lists an R02 row. The totals add up every row:
                   ' stays 2 + 1 + 1 = 4 and amounts 10 + 3 + 6 = 19.
                   Assert.Equal({"R01|报表一店,R金卡,5,2,10", "R01|报表一店,R银卡,3,1,3", "R02|报表二店,R金卡,6,1,6", "合计:,,,4,19"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.ComboBox1.Text = "R02|报表二店"
                   f.ComboBox2.Text = "R银卡"
                   ' The R02 and R银卡 filters together match nothing, so the list is empty.
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ManagementFeePerBranchLevel()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportChainTJ)("级属管理费明细汇总表ToolStripMenuItem")
                   f.ComboBox2.Text = "RA1|报表区"
                   ' R01's 临时帐 row is no stay (as in 会员住店提成汇总): 3 stays
                   Assert.Equal({"R一级,R01|报表一店,3,50.00,3,13.00,63,10,6.3", "R二级,R02|报表二店,1,30.00,2,12.00,42,20,8.4", "合计:,,4,80,5,25,105,,14.7"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   ' No data lies on the next day, so that query comes back empty.
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub BranchesRankedByTopUp()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportChainPayFor)("分店充值排行表ToolStripMenuItem")
                   f.ComboBox2.Text = "RA1|报表区"
                   ' Branches are ranked by top-up amount, so R02's 2000 comes before R01's 1500.
                   ' The totals are 1 + 2 = 3 top-ups, 3500 and 100 + 300 = 400.
                   Assert.Equal({"1,RA1|报表区,R02|报表二店,1,2000.00,300.00", "2,RA1|报表区,R01|报表一店,2,1500.00,100.00", ",合计:,,3,3500,400"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletedAccountEntriesOfTheGroup()
        Ui.Run(Sub()
                   Dim f = Open(Of frmGPReportDelList)("账目删除记录ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   ' The two deleted R01 entries have debit and credit of 200/0 and 0/150, giving
                   ' the 200/150 totals row.
                   Assert.Equal({"R01,RD1,101,房费,200,0,2031-03-10 08:00,2031-03-10 14:00,admin,录错",
                                 "R01,RD2,102,现金,0,150,2031-03-10 08:30,2031-03-10 15:00,admin,重复", "合计:,,,,200,150,,,,"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   ' With <所有> the debit total rises from 200 to 299, so entries outside R01 add
                   ' 99 while the credit total stays 150.
                   f.ComboBox1.Text = "<所有>"
                   Assert.Equal("合计:,,,,299,150,,,,", Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1).Last())
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CardSaleCommissionPerSalesperson()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSaleCardSale)("ToolStripMenuItem14")
                   f.ComboBox1.Text = "RA1|报表区"
                   f.ComboBox2.Text = "<所有>"
                   ' One row per branch and salesperson. The totals are 2 + 1 + 1 = 4 cards and 40
                   ' + 10 + 30 = 80.
                   Assert.Equal({"R01|报表一店,R张三,2,40.00", "R01|报表一店,R李四,1,10.00", "R02|报表二店,R张三,1,30.00", "合计:,,4,80"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ReceivedMessages()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSMSRecevList)("J短信接收记录表ToolStripMenuItem")
                   f.ComboBox1.Text = "<所有>"
                   ' Message rows are checked in time order (16:00, 16:30, 17:00), and the totals
                   ' row counts them as 3条.
                   Assert.Equal({"2031-03-10 16:00:00,13900000001,退订,R01,RS001|报表甲,", "2031-03-10 16:30:00,13900000002,收到,谢谢,R01,RS002|报表乙,",
                                 "2031-03-10 17:00:00,13900000004,预订明天,R02,RS004|报表丁,", "合计:3条,,,,,"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.ComboBox1.Text = "R01|报表一店"
                   ' The R01 filter plus the text 谢谢 leaves only the 16:30 message, so the totals
                   ' row reads 1条.
                   f.TextBox1.Text = "谢谢"
                   Assert.Equal("合计:1条,,,,,", Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1).Last())
                   ' A text that appears in no message gives an empty list rather than a 0条 totals
                   ' row.
                   f.TextBox1.Text = "R无此短信"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SubHotelsOfABranch()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportChainOfList)("分店所属级别对应表ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   ' This report is run with Button1 directly, without a date range, so Query is
                   ' not used here.
                   f.Button1.PerformClick()
                   ' The first row pairs R01 with its attached hotel RO1. The count check below
                   ' confirms the list holds two rows and no totals row.
                   Assert.Equal({"R01|报表一店", "RO1|报表附属一"}, Session.Rows(f.ListView1)(0).Select(Function(c) c.Trim()))
                   Assert.Equal(2, Session.Rows(f.ListView1).Count)
                   ' 001 has no attached hotels in this data, so the list becomes empty.
                   f.ComboBox1.Text = "001|总店"
                   f.Button1.PerformClick()
                   Assert.Empty(Session.Rows(f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CardSaleCommissionPerBranchAndItsDetail()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSaleCard)("售卡提成汇总表ToolStripMenuItem")
                   f.ComboBox1.Text = "RA1|报表区"
                   f.ComboBox2.Text = "<所有>"
                   ' Per-branch rows match the per-salesperson report: R01's 3 cards and 50.00 are
                   ' R张三's 2/40 plus R李四's 1/10.
                   Assert.Equal({"R01|报表一店,3,50.00", "R02|报表二店,1,30.00", "合计:,4,80"}, Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
                   Dim g = Open(Of frmReportSaleCardList)("售卡提成明细表ToolStripMenuItem")
                   g.ComboBox2.Text = "R01|报表一店"
                   g.ComboBox3.Text = "R张三"
                   ' Detail for R01 and R张三: two sale rows plus the totals row, three in all.
                   Dim rows = Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1)
                   Assert.Equal(3, rows.Count)
                   ' The record count 2 and sum 40 match R张三's R01 row in the per-salesperson
                   ' report.
                   Assert.Equal("合计=> 记录数:2,,,,,,,,40,", rows.Last())
                   Assert.Empty(Query(g.DateTimePicker1, g.DateTimePicker2, Day.AddDays(1), g.Button1, g.ListView1))
                   ' 归属地 <所有> sets 销售员 back to <所有>: every card sold in the range.
                   g.ComboBox2.Text = "<所有>"
                   ' After the reset to <所有>, the totals cover all 4 cards and 80, the same as the
                   ' summary.
                   Assert.Equal("合计=> 记录数:4,,,,,,,,80,", Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1).Last())
                   g.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub StayCommissionDetail()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSitedCommis)("会员住店提成明细表ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   Dim rows = Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1)
                   ' The fourth row (index 3) is the R02 stay even with R01 chosen, as in the
                   ' summary report. Its last cell is R01.
                   Assert.Equal("R02|报表二店,RV001,报表甲,RS001,报表甲,R金卡,2031-03-10 00:00,1,6,R01", rows(3))
                   ' These detail totals (4 stays, 19) match the summary report's totals row.
                   Assert.Equal("合计:,,,,,,,4,19,", rows.Last())
                   f.ComboBox1.Text = "R02|报表二店"
                   f.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ManagementFeePerArea()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportChainTJHZ)("区域管理费用明细汇总表ToolStripMenuItem")
                   f.ComboBox2.Text = "RA1|报表区"
                   ' R01's 临时帐 row is no stay (as in 会员住店提成汇总): 3 stays
                   Assert.Equal({"RA1|报表区,R01|报表一店,3,50.00,3,13.00,63,6.3", "RA1|报表区,R02|报表二店,1,30.00,2,12.00,42,4.2", "合计:,,4,80,5,25,105,10.5"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub BranchesRankedByCardSales()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportChainSaleCard)("分店售卡排行表ToolStripMenuItem")
                   f.ComboBox2.Text = "RA1|报表区"
                   ' Ranked by cards sold: R01's 3 before R02's 1, for a total of 4.
                   Assert.Equal({"1,RA1|报表区,R01|报表一店,3", "2,RA1|报表区,R02|报表二店,1", ",合计:,,4"}, Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day.AddDays(1), f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TopUpsPerCardSalePointAndTheirDetail()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportInput)("售卡点销售统计ToolStripMenuItem")
                   f.ComboBox1.Text = "<所有>"
                   f.ComboBox2.Text = "<所有>"
                   f.ComboBox3.Text = "R张三"
                   ' Filtered to R张三. R01's 1500 splits into 1000 in the fourth cell and 500 in
                   ' the seventh, and the totals add both branches: 1500 + 2000 = 3500.
                   Assert.Equal({"R01|报表一店,2,1500,1000,0,0,500,0,0,0", "R02|报表二店,1,2000,2000,0,0,0,0,0,0", "合计:,3,3500,3000,0,0,500,0,0,0"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.ComboBox3.Text = "R李四"
                   ' For R李四 no branch row is left. Only rows starting with R0 are checked, so a
                   ' totals row may still be present.
                   Assert.DoesNotContain(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1), Function(r) r.StartsWith("R0"))
                   f.Close()
                   Dim g = Open(Of frmReportInputList)("售卡点销售明细ToolStripMenuItem")
                   g.ComboBox1.Text = "R01|报表一店"
                   g.ComboBox2.Text = "<所有>"
                   ' R01 detail: two top-up rows plus the totals row.
                   Dim rows = Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1)
                   Assert.Equal(3, rows.Count)
                   ' The 1500 matches R01's amount in the summary, and the 100 matches R01's
                   ' second amount in the top-up ranking.
                   Assert.Equal("合计:,,,,,,1500,100,,0,0,,,", rows.Last())
                   g.ComboBox3.Text = "R李四"
                   Assert.DoesNotContain(Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1), Function(r) r.StartsWith("RV"))
                   g.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PointsTotalledPerMemberAndTheirDetail()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportVipIntegHZ)("GdToolStripMenuItem")
                   f.ComboBox1.Text = "<所有>"
                   f.ComboBox2.Text = "R金卡"
                   ' Points per 金卡 member: 15 + 30 = 45 in total.
                   Assert.Equal({"RV001,RS001,报表甲,R金卡,,,15.00,0.00,R01|报表一店", "RV002,RS002,报表乙,R金卡,,,30.00,0.00,R01|报表一店", "合计:,,,,,,45,0,"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
                   Dim g = Open(Of frmReportVipIntegList)("H积分调整明晰表ToolStripMenuItem")
                   g.ComboBox1.Text = "<所有>"
                   g.ComboBox2.Text = "R金卡"
                   ' Detail of the same points: three adjustment rows plus the totals row, and the
                   ' same 45 total as the summary.
                   Dim rows = Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1)
                   Assert.Equal(4, rows.Count)
                   Assert.Equal("合计:,,,,,,,45,,,,", rows.Last())
                   g.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1))
                   g.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PointsRedeemedAndTheReceipt()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportVipIntegDH)("I积分兑换记录表ToolStripMenuItem")
                   f.ComboBox1.Text = "<所有>"
                   f.ComboBox2.Text = "R金卡"
                   Dim rows = Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1)
                   ' Row 0 holds points before (100.00), after (80.00) and redeemed (20.00): 100 −
                   ' 20 = 80.
                   Assert.Equal("2031-03-10 18:00,RV001,报表甲,RS001,R金卡,R01|报表一店,R毛巾,100.00,80.00,20.00,admin,一条,R01", rows(0))
                   Assert.Equal("合计:,,,,,,,240,180,60,,,", rows.Last())
                   Dim receipt As New List(Of String)
                   ' The handler is registered before Button4 opens the receipt window. It copies
                   ' the six labels into receipt and then presses the receipt's Button1.
                   Ui.OnShown(Of frmIntegralDuiHuanPrint)(Sub(p)
                                                              receipt.AddRange({p.Label3.Text, p.Label9.Text, p.Label10.Text, p.Label11.Text, p.Label12.Text, p.Label13.Text})
                                                              p.Button1.PerformClick()
                                                          End Sub)
                   ' The receipt is printed for the selected row, so row 0 (RV001, R毛巾) is
                   ' selected first.
                   f.ListView1.Items(0).Selected = True
                   f.Button4.PerformClick()
                   ' The receipt number is the row's Tag, and the figures are row 0's without
                   ' decimals: 100 before, 20 redeemed, 80 left.
                   Assert.Equal({"单号: " & f.ListView1.Items(0).Tag.ToString, "项目: R毛巾", "兑换前积分: 100", "兑换积分: 20", "剩余积分: 80", "备注: 一条"}, receipt)
                   f.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SentMessages()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportSMSSendList)("I短信发送记录表ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   Dim rows = Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1)
                   ' Row 1 holds the unsent birthday message, with 2 in its fifth cell.
                   Assert.Equal("2031-03-10 19:10:00,未发,13900000002,4,2,生日快乐,,R01,RS002|报表乙,,", rows(1))
                   ' Two messages. The fifth cells add to 3, so the other row carries 1.
                   Assert.Equal("合计:2条,,,,3,,,,,", rows.Last())
                   f.ComboBox1.Text = "R02|报表二店"
                   f.ComboBox2.Text = "未发送"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MemberAccountsAndBalances()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportVIPDubtTJ)("N会员账目统计表ToolStripMenuItem")
                   f.ComboBox1.Text = "<所有>"
                   f.ComboBox2.Text = "R金卡"
                   ' The last cell is balance = first amount + second − third: 1000 + 100 − 150 =
                   ' 950, 500 + 0 − 300 = 200 and 2000 + 300 − 80 = 2220, for a total of 3370.
                   Assert.Equal({"RV001,RS001,报表甲,R金卡,,,1000.00,100.00,150.00,950", "RV002,RS002,报表乙,R金卡,,,500.00,0.00,300.00,200",
                                 "RV004,RS004,报表丁,R金卡,,,2000.00,300.00,80.00,2220", "合计:,,,,,,3500,400,530,3370"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.ComboBox2.Text = "R银卡"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
                   Dim g = Open(Of frmReportVIPValueTJ)("O会员余额统计表ToolStripMenuItem")
                   g.ComboBox1.Text = "<所有>"
                   g.ComboBox2.Text = "R金卡"
                   Dim rows = Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1)
                   ' Seven member rows plus the totals row. The first three totals (3500, 400,
                   ' 530) match the account report.
                   Assert.Equal(8, rows.Count)
                   Assert.Equal("合计:,,,,,,,,3500,400,530,20,0,45,,,,,", rows.Last())
                   g.ComboBox2.Text = "R银卡"
                   ' Unlike the other reports, an empty filter here still gives a totals row, with
                   ' zeros.
                   Assert.Equal({"合计:,,,,,,,,0,0,0,0,0,0,,,,,"}, Query(g.DateTimePicker1, g.DateTimePicker2, Day, g.Button1, g.ListView1))
                   g.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub InvoicesIssued()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportInvoiceList)("Q会员开票记录ToolStripMenuItem")
                   f.ComboBox1.Text = "R01|报表一店"
                   Assert.Equal({"2031-03-10 20:00,admin,R01,RV001,R甲公司,RI001,300.00,", "2031-03-10 20:10,admin,R01,RV002,R乙公司,RI002,200.00,", "合计:,,,,,,500,"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   ' The second argument is the message xUnit shows if the wait control is still
                   ' visible after the query.
                   Assert.False(f.UcWaiterFor1.Visible, "the wait notice stays over the list")
                   f.TextBox1.Text = "R无此公司"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Day, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ReferrersTheirReferralsAndOneMembersCommission()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportVIPMarketSaleTJ)("L会员分销业绩报表ToolStripMenuItem")
                   ' The distribution data lies on 15 April, so every query in this test uses that
                   ' day instead of Day.
                   Dim april As New Date(2031, 4, 15)
                   f.ComboBox1.Text = "R01|报表一店"
                   f.TextChain.Text = "R01|报表一店"
                   ' Members who referred others at R01. The totals are 2 members, 2 + 1 = 3 in
                   ' the ninth cell and 1 in the tenth.
                   Assert.Equal({"RS001,报表甲,R金卡,,,,,,2,1,0", "RS005,报表戊,R银卡,,,,,,1,0,0", "合计: 2,,,,,,,,3,1,0"},
                                Query(f.DateTimePicker1, f.DateTimePicker2, april, f.Button1, f.ListView1))
                   ' The second tab's query fills ListView2, so the tab is switched before Query
                   ' reads that list.
                   f.TabControl1.SelectedTabIndex = 1
                   Dim rows = Query(f.DateTimePicker1, f.DateTimePicker2, april, f.Button1, f.ListView2)
                   Assert.Equal("RS006,报表己,R银卡,,,,,,200,0,1,0", rows(1))
                   Assert.Equal("合计: 3,,,,,,,,600,2,1,200", rows.Last())
                   f.TabControl1.SelectedTabIndex = 2
                   f.TextBoxX1.Text = "RS001"
                   f.Button4.PerformClick()
                   ' The three commission labels add up to the total: 59 + 8 + 0 = 67.
                   Assert.Equal({"提成金额：59", "提成金额：8", "提成金额：0", "提成总额：67"}, {f.LabelPA5.Text, f.LabelPB5.Text, f.LabelPC5.Text, f.LabelP12.Text})
                   ' One row per referral of RS001; the third row has an empty first cell.
                   Assert.Equal({"RS005", "RS006", "", "RS007"}, Session.Rows(f.ListView4).Select(Function(r) r(0).Trim()))
                   ' Back on the first tab, the R02 chain matches none of the April referrals.
                   f.TabControl1.SelectedTabIndex = 0
                   f.TextChain.Text = "R02|报表二店"
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, april, f.Button1, f.ListView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CommissionSheetIsMadeShownAndPaidOut()
        Ui.Run(Sub()
                   Dim f = Open(Of frmReportVIPMarketSaleTC)("M会员分销提成表ToolStripMenuItem")
                   ' RV001's stored balance is read before the payout, so the check after it can
                   ' be relative.
                   Dim balance As Double = Val(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'RV001'"))
                   f.ComboBox1.Text = "R02|报表二店"
                   ' The R02 list for today is empty before any sheet is made.
                   Assert.Empty(Query(f.DateTimePicker1, f.DateTimePicker2, Today, f.Button1, f.ListView1))
                   f.ComboBox1.Text = "R01|报表一店"
                   ' 新建提成表 for April.
                   Dim newSheet As Action = Sub()
                                                Ui.OnShown(Of frmReportVIPMarketNew)(Sub(n)
                                                                                         n.DateTimePicker1.Value = New Date(2031, 4, 1)
                                                                                         n.DateTimePicker2.Value = New Date(2031, 4, 30)
                                                                                         n.Button1.PerformClick()
                                                                                     End Sub)
                                                f.Button4.PerformClick()
                                            End Sub
                   newSheet()
                   Dim rows = Session.Rows(f.ListView1).Select(Function(r) String.Join(",", r.Select(Function(c) c.Trim()))).ToList()
                   ' The totals cover every member on the sheet: 69 is RS001's 59 plus RS005's 10,
                   ' and the last cell 77 = 69 + 8 + 0.
                   Assert.Equal("合计:,,,,,,,,69,8,0,77", rows.Last())
                   Dim lines As List(Of String) = Nothing
                   Ui.OnShown(Of frmReportVIPMarketList)(Sub(l)
                                                            ' Keeps cells 0–3 and 19–22 of each sheet line, the
                                                            ' member fields and the three commissions with their
                                                            ' sum, then presses the list's Button4 and Button3.
                                                            lines = Session.Rows(l.ListView1).Select(Function(r) String.Join(",", r.Take(4).Concat(r.Skip(19).Take(4)).Select(Function(c) c.Trim()))).ToList()
                                                            l.Button4.PerformClick()
                                                            l.Button3.PerformClick()
                                                        End Sub)
                   f.ListView1.Items(0).Selected = True
                   f.Button6.PerformClick()
                   ' RS001's 59 + 8 + 0 = 67 and RS005's 10 + 0 + 0 = 10.
                   Assert.Equal({"RS001,报表甲,R金卡,,59,8,0,67", "RS005,报表戊,R银卡,,10,0,0,10"}, lines.Take(2))
                   ' Paying the sheet adds RS001's total of 67 to RV001's balance.
                   Assert.Equal(balance + 67, Val(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'RV001'")))
                   ' Messages are cleared so that only the delete attempt's refusal is looked for.
                   Ui.Messages.Clear()
                   f.ListView1.Items(0).Selected = True
                   f.Button5.PerformClick()
                   Assert.Contains("该提成表已返款，不能删除！", Ui.Messages)
                   ' an unpaid sheet is deleted with its lines
                   newSheet()
                   ' Takes the newest unpaid R01 sheet, which is the one just made by the second
                   ' newSheet call.
                   Dim strListNo As String = DataHost.Scalar("select max(ListNo) from VIP_Market_Report where Chain_No = 'R01' and SendFlag = 0")
                   ' The query yields "sheets/lines" for one sheet number, joined with the SQL ||
                   ' operator.
                   Dim count As String = "select (select count(*) from VIP_Market_Report where ListNo = {0}) || '/' || (select count(*) from VIP_Market_ReportList where BListNo = {0})"
                   ' One sheet row with two lines, RS001's and RS005's.
                   Assert.Equal("1/2", DataHost.Scalar(String.Format(count, strListNo)))
                   f.ListView1.Items(0).Selected = True
                   f.Button5.PerformClick()
                   ' Deleting the unpaid sheet removes both its sheet row and its lines.
                   Assert.Equal("0/0", DataHost.Scalar(String.Format(count, strListNo)))
                   f.Close()
               End Sub)
    End Sub
End Class
