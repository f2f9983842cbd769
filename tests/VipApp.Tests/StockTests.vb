Imports System.Reflection

''' <summary>
''' 营业系统: sales staff, warehouses, purchase documents, stock on hand, stock ledger,
''' suppliers and their accounts. Data: tests/data/stock.sql (items ST101-ST103 of type ST饮料,
''' warehouse ST一号仓, handler ST张库管, supplier ST01 with an approved purchase of ST103).
''' </summary>
Public Class StockTests

    ''' <summary>
    ''' The start behind the licence check, with the stock modules of branch 001 switched on through
    ''' the program's own 系统模块参数 dialog (the branch's row, 进销库存系统 ticked, 1.保存控制); the
    ''' rights and menus are then applied again as frmMain does.
    ''' </summary>
    Private Shared Sub Start(Optional ByVal blnStockModule As Boolean = True)
        Session.Start()
        Dim f As New frmSystemModulSet
        f.Show()
        ' Selecting the row alone does not load it into the dialog. Its private ListView1_Click
        ' handler is invoked by reflection, as a real click would.
        SelectRow(f.ListView1, "001")
        GetType(frmSystemModulSet).GetMethod("ListView1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ListView1, EventArgs.Empty})
        ' CheckFlag3 is the stock-module flag; Start(False) clears it, so one helper covers both
        ' cases.
        f.CheckFlag3.Checked = blnStockModule
        f.Button5.PerformClick()
        f.Close()
        ' The rights and menus are applied again so that the menus reflect the saved module flag.
        Session.CallMain("RefreshUserLimit")
        ' Clears whatever messages the setup produced, so tests only see their own.
        Ui.Messages.Clear()
    End Sub

    ''' <summary>Clicks a menu item of 营业系统 and gives back the window it opened, loaded.</summary>
    Private Shared Function OpenChild(Of T As Form)(ByVal item As ToolStripItem) As T
        ' Waits 600 ms for the child window to load before it is looked up.
        item.PerformClick()
        Ui.Pump(600)
        Return Session.OpenForm(Of T)()
    End Function

    Private Shared Function Row(ByVal lv As ListView, ByVal first As String) As String()
        ' Returns Nothing when no row's trimmed first cell matches, so tests can assert that a row
        ' is absent.
        Return Session.Rows(lv).FirstOrDefault(Function(r) r(0).Trim() = first)
    End Function

    Private Shared Function Lave(ByVal itemNo As String) As Decimal
        ' The item number is spliced into the SQL text; CDec fails if the item has no row.
        Return CDec(DataHost.Scalar("select Item_Lave from Item_List where Item_No = '" & itemNo & "'"))
    End Function

    ''' <summary>
    ''' In frmPosItemSel (选择项目) picks the item with the count (and the price, if given) in
    ''' frmPosStockItemSel and confirms the choice (when the pick is refused, the choice stays empty).
    ''' </summary>
    Private Shared Sub Pick(ByVal ed As frmPosStockEditIn, ByVal itemNo As String, ByVal count As Decimal, Optional ByVal price As String = Nothing)
        ' Both handlers are registered before the buttons that open their windows: the item list's
        ' before ed.Button3, and the count dialog's before sel.Button0.
        Ui.OnShown(Of frmPosItemSel)(Sub(sel)
                                         For Each it As ListViewItem In sel.ListView1.Items
                                             ' Every row is set, so only the wanted item stays
                                             ' selected.
                                             it.Selected = (it.Text = itemNo)
                                         Next
                                         Ui.OnShown(Of frmPosStockItemSel)(Sub(q)
                                                                               q.TextBox5.Text = count.ToString()
                                                                               ' The price is typed only when one is given;
                                                                               ' otherwise the dialog keeps its own.
                                                                               If price IsNot Nothing Then q.TextBox4.Text = price
                                                                               q.Button1.PerformClick()
                                                                           End Sub)
                                         sel.Button0.PerformClick()
                                         ' Button2 confirms the choice back into ed.
                                         sel.Button2.PerformClick()
                                     End Sub)
        ed.Button3.PerformClick()
    End Sub

    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal first As String)
        For Each it As ListViewItem In lv.Items
            ' Sets every row, so earlier selections are cleared and only exact trimmed matches
            ' remain.
            it.Selected = (it.Text.Trim() = first)
        Next
    End Sub

    <Fact>
    Public Sub StockMenusShowOnlyWithTheStockModule()
        Ui.Run(Sub()
                   Start(False)
                   Assert.False(Session.Main.采购管理ToolStripMenuItem.Available)
                   Assert.False(Session.Main.库存查询表ToolStripMenuItem.Available)
                   Start(True)
                   Assert.True(Session.Main.采购管理ToolStripMenuItem.Available)
                   Assert.True(Session.Main.供应商往来帐ToolStripMenuItem.Available)
               End Sub)
    End Sub

    <Fact>
    Public Sub SalesStaffAreAddedAndADuplicateNameIsRefused()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   ' The list window is handled inside its handler, and its rows are copied before
                   ' Button5 closes it.
                   Ui.OnShown(Of frmPosSaler)(Function(f)
                                                  Ui.OnShown(Of frmPosSalerEdit)(Sub(e)
                                                                                     e.TextBox3.Text = "ST王小二"
                                                                                     e.TextBox4.Text = "13900000001"
                                                                                     e.Button1.PerformClick()
                                                                                 End Sub)
                                                  f.Button1.PerformClick()
                                                  ' The second add uses the same name. Button1 is
                                                  ' refused with a message, and Button2 then leaves
                                                  ' the dialog.
                                                  Ui.OnShown(Of frmPosSalerEdit)(Sub(e)
                                                                                     e.TextBox3.Text = "ST王小二"
                                                                                     e.Button1.PerformClick()
                                                                                     e.Button2.PerformClick()
                                                                                 End Sub)
                                                  f.Button1.PerformClick()
                                                  rows = Session.Rows(f.ListView1)
                                                  f.Button5.PerformClick()
                                                  Return True
                                              End Function)
                   Session.Main.销售人员管理ToolStripMenuItem.PerformClick()
                   ' Only one row shows the name, and it carries the phone of the first add.
                   Assert.Single(rows.Where(Function(r) r(1) = "ST王小二" AndAlso r(3) = "13900000001"))
                   Assert.Contains("已经存在营销员名为 ST王小二 的信息！", Ui.Messages)
                   ' The database holds one such saler, so the refused add wrote nothing.
                   Assert.Equal("1", DataHost.Scalar("select count(*) from Pos_Saler where Saler_Name = 'ST王小二'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WarehousesAreAddedRenamedAndDeleted()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosDepot = OpenChild(Of frmPosDepot)(Session.Main.仓库信息设置ToolStripMenuItem)
                   frm.TextBox1.Text = "ST二号仓"
                   frm.Button2.PerformClick()
                   frm.TextBox1.Text = "ST一号仓"
                   ' A warehouse name that already exists is refused with a message.
                   frm.Button2.PerformClick()
                   Assert.Contains("已经存在仓库名为 ST一号仓 的信息！", Ui.Messages)
                   SelectRow(frm.ListView1, "ST二号仓")
                   frm.TextBox1.Text = "ST三号仓"
                   ' Button3 renames the selected warehouse to the text in TextBox1.
                   frm.Button3.PerformClick()
                   Assert.NotNull(Row(frm.ListView1, "ST三号仓"))
                   Assert.Null(Row(frm.ListView1, "ST二号仓"))
                   SelectRow(frm.ListView1, "ST三号仓")
                   frm.Button4.PerformClick()
                   Assert.Null(Row(frm.ListView1, "ST三号仓"))
                   ' Only the data's warehouse is left among the ST names.
                   Assert.Equal("ST一号仓", DataHost.Scalar("select string_agg(Depot_Name, ',') from Pos_Depot where Depot_Name like 'ST%'"))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PurchasesAndReturnsMoveTheStockOnlyWhenApproved()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosStock = OpenChild(Of frmPosStock)(Session.Main.采购管理ToolStripMenuItem)
                   ' Current stock is read first, so all stock checks are relative to it.
                   Dim cola As Decimal = Lave("ST101"), sprite As Decimal = Lave("ST102")

                   ' 采购入库: two items, approved (the question is answered Yes); ST101 has no price yet, 2.5 is entered
                   Ui.OnShown(Of frmPosStockEditIn)(Sub(ed)
                                                        ed.ComboBox1.Text = "ST01|ST饮料批发公司"
                                                        ed.ComboBox2.Text = "ST一号仓"
                                                        ed.ComboBox3.Text = "ST张库管"
                                                        Pick(ed, "ST101", 10, "2.5")
                                                        Pick(ed, "ST102", 20)
                                                        ' Button4 saves the document and approves it, which
                                                        ' moves the stock.
                                                        ed.Button4.PerformClick()
                                                    End Sub)
                   frm.Button2.PerformClick()
                   Assert.Equal(cola + 10, Lave("ST101"))
                   Assert.Equal(sprite + 20, Lave("ST102"))
                   ' The newest purchase for this warehouse is the one just made.
                   Dim strBuy As String = DataHost.Scalar("select Bill_No from Pos_Stock_Bill where BType = '采购' and DepotName = 'ST一号仓' order by List_No desc limit 1")
                   ' The number is S1 followed by ten digits.
                   Assert.Matches("^S1\d{6}\d{4}$", strBuy)
                   ' the approved price is ST101's 进价: its stock is worth 2.5 each, and its sale of 2 at 4.00
                   ' (data) makes a profit of 8 - 2 x 2.5 = 3 beside ST103's 6 - 2 x 1 = 4
                   Dim find As frmPosStockFind = OpenChild(Of frmPosStockFind)(Session.Main.库存查询表ToolStripMenuItem)
                   find.TextBox1.Text = "ST101"
                   find.Button1.PerformClick()
                   ' The fifth cell is the price 2.5, and the eighth is the stock value: (cola +
                   ' 10) × 2.5.
                   Assert.Equal({"2.5", (CDbl(cola + 10) * 2.5).ToString()}, {Row(find.ListView1, "ST101")(4), Row(find.ListView1, "ST101")(7)})
                   find.Close()
                   Dim dubt As frmPosStockDubt = OpenChild(Of frmPosStockDubt)(Session.Main.库存帐报表ToolStripMenuItem)
                   dubt.TabControl1.SelectedIndex = 1
                   dubt.Button1.PerformClick()
                   ' The category's totals row (second cell " ") carries the profit 3 + 4 = 7 in
                   ' its ninth cell.
                   Assert.Equal(7.0, Val(Session.Rows(dubt.ListView2).Single(Function(r) r(0) = "ST饮料" AndAlso r(1) = " ")(8)))
                   dubt.Close()

                   ' 采购退货: more than is in stock is refused; a return of 4 is saved, not yet approved
                   Ui.OnShown(Of frmPosStockEditTH)(Sub(ed)
                                                        ed.ComboBox1.Text = "ST01|ST饮料批发公司"
                                                        ' One more than the cola + 10 now in stock is
                                                        ' refused, so the document stays without lines.
                                                        Pick(ed, "ST101", cola + 11)
                                                        Assert.Equal(0, ed.ListView1.Items.Count)
                                                        Pick(ed, "ST101", 4)
                                                        ' Button1 saves without approving, so the stock must
                                                        ' not move yet.
                                                        ed.Button1.PerformClick()
                                                    End Sub)
                   frm.Button5.PerformClick()
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("对不起,库存数不足,不能退货！"))
                   Assert.Equal(cola + 10, Lave("ST101"))
                   Dim strBack As String = DataHost.Scalar("select Bill_No from Pos_Stock_Bill where BType = '退货' and Comp_No = 'ST01' order by List_No desc limit 1")
                   frm.ComboBox4.Text = "<所有>"
                   frm.Button1.PerformClick()
                   ' Purchase cells: type, state, count 10 + 20 = 30, and amount 65.00, which is
                   ' 10 × 2.5 = 25 plus 40 for the 20 of ST102.
                   Assert.Equal({"采购", "已审", "30.00", "65.00"}, Row(frm.ListView1, strBuy).Skip(3).Take(2).Concat(Row(frm.ListView1, strBuy).Skip(8).Take(2)).ToArray())
                   Assert.Equal("未审", Row(frm.ListView1, strBack)(4))

                   ' 编辑单据: the return gets a second item and is approved
                   SelectRow(frm.ListView1, strBack)
                   Ui.OnShown(Of frmPosStockEditTH)(Sub(ed)
                                                        ' Reopening the saved return shows its single ST101
                                                        ' line.
                                                        Assert.Equal(1, ed.ListView1.Items.Count)
                                                        Pick(ed, "ST102", 2)
                                                        ed.Button4.PerformClick()
                                                    End Sub)
                   frm.Button3.PerformClick()
                   ' Approving the return takes 4 of ST101 (cola + 10 − 4) and 2 of ST102 (sprite
                   ' + 20 − 2).
                   Assert.Equal(cola + 6, Lave("ST101"))
                   Assert.Equal(sprite + 18, Lave("ST102"))

                   Assert.Equal("已审", Row(frm.ListView1, strBack)(4))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AReturnPickCannotBeRaisedAboveTheStock()
        Ui.Run(Sub()
                   Start()
                   ' m_blnIsCTFlag is set before Show; with it set, counts above the stock are
                   ' refused.
                   Dim sel As New frmPosItemSel With {.m_blnIsCTFlag = True}
                   sel.Show()
                   SelectRow(sel.ListView1, "ST103")
                   ' The first count dialog is confirmed as it opens, so ST103 is added with count
                   ' 1.
                   Ui.OnShown(Of frmPosStockItemSel)(Sub(q) q.Button1.PerformClick())
                   sel.Button0.PerformClick()
                   sel.ListView2.Items(0).Selected = True
                   Ui.OnShown(Of frmPosStockItemSel)(Sub(q)
                                                         ' Asks for one more than is in stock.
                                                         q.TextBox5.Text = (Lave("ST103") + 1).ToString()
                                                         q.Button1.PerformClick()
                                                     End Sub)
                   sel.Button4.PerformClick()
                   ' The refused change leaves the line's count at 1.
                   Assert.Equal("1", sel.ListView2.Items(0).SubItems(4).Text)
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("对不起,库存数不足,不能退货！"))
                   sel.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub StockOnHandShowsEachItemAndEachWarehouse()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosStockFind = OpenChild(Of frmPosStockFind)(Session.Main.库存查询表ToolStripMenuItem)
                   frm.TextBox1.Text = "ST103"
                   frm.Button1.PerformClick()
                   ' 5 bought, 2 sold: 3 on hand at 1.00, below the lower limit of 5
                   Assert.Equal({"ST103", "ST矿泉水", "ST饮料", "瓶", "1", "3", "3", "3", "5", "100", "库存不足"}, Row(frm.ListView1, "ST103"))
                   ' With CheckBox1 on and no item code, every row is either the totals row or a
                   ' row whose state is not 正常.
                   frm.CheckBox1.Checked = True
                   frm.TextBox1.Text = ""
                   frm.Button1.PerformClick()
                   Assert.NotNull(Row(frm.ListView1, "ST103"))
                   Assert.True(Session.Rows(frm.ListView1).All(Function(r) r(0) = "合计:" OrElse r(10) <> "正常"))
                   frm.TabControl1.SelectedIndex = 1
                   frm.ComboBox4.Text = "ST一号仓"
                   frm.TextBox1.Text = "ST103"
                   frm.Button1.PerformClick()
                   ' Per-warehouse tab: 5 in, 0 out, 5 left. The sale of 2 carries no warehouse
                   ' here, so it is not counted.
                   Assert.Equal({"ST一号仓", "ST103", "ST矿泉水", "ST饮料", "瓶", "5", "0", "5"}, Session.Rows(frm.ListView2)(0))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SuppliersAreAddedEditedDeletedAndShowTheirAccount()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosCompany = OpenChild(Of frmPosCompany)(Session.Main.供应商信息管理ToolStripMenuItem)
                   Ui.OnShown(Of frmPosCompanyEdit)(Sub(e)
                                                        e.TextBox3.Text = "ST02"
                                                        e.TextBox4.Text = "ST矿泉水厂"
                                                        e.TextBox6.Text = "ST王五"
                                                        e.Button1.PerformClick()
                                                    End Sub)
                   ' Adds supplier ST02 through the edit dialog that Button2 opens.
                   frm.Button2.PerformClick()
                   Ui.OnShown(Of frmPosCompanyEdit)(Sub(e)
                                                        ' The number ST01 already exists, so Button1 is
                                                        ' refused and Button2 leaves the dialog.
                                                        e.TextBox3.Text = "ST01"
                                                        e.TextBox4.Text = "ST重复"
                                                        e.Button1.PerformClick()
                                                        e.Button2.PerformClick()
                                                    End Sub)
                   frm.Button2.PerformClick()
                   Assert.Contains("已经存在编号为 ST01 的供应商！", Ui.Messages)
                   SelectRow(frm.ListView1, "ST02")
                   Ui.OnShown(Of frmPosCompanyEdit)(Sub(e)
                                                        Assert.Equal("ST矿泉水厂", e.TextBox4.Text)
                                                        e.ComboBox1.Text = "注销"
                                                        e.Button1.PerformClick()
                                                    End Sub)
                   ' Button3 edits the selected supplier; the dialog opens with its saved name.
                   frm.Button3.PerformClick()
                   ' The third cell is empty and the fourth shows the new state 注销.
                   Assert.Equal({"ST02", "ST矿泉水厂", "", "注销", "ST王五"}, Row(frm.ListView1, "ST02").Take(5).ToArray())
                   SelectRow(frm.ListView1, "ST02")
                   frm.Button4.PerformClick()
                   Assert.Null(Row(frm.ListView1, "ST02"))

                   ' 往来记录 opens the account of the chosen supplier
                   SelectRow(frm.ListView1, "ST01")
                   ' Button5 opens the account window with the selected supplier already chosen.
                   frm.Button5.PerformClick()
                   Ui.Pump(600)
                   Dim acc As frmPosCompanyDubt = Session.OpenForm(Of frmPosCompanyDubt)()
                   Assert.Equal("ST01|ST饮料批发公司", acc.ComboBox1.Text)
                   Assert.NotNull(Row(acc.ListView1, "STCG0001"))
                   acc.Close()
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SupplierAccountListsTheBillsAndGoodsAndOpensABill()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosCompanyDubt = OpenChild(Of frmPosCompanyDubt)(Session.Main.供应商往来帐ToolStripMenuItem)
                   frm.ComboBox1.Text = "ST01|ST饮料批发公司"
                   frm.Button1.PerformClick()
                   ' payable 5.00, paid 2.00, owed 3
                   Assert.Equal({"采购", "已审", "ST01|ST饮料批发公司", "ST张库管", "ST一号仓", "5.00", "5.00", "2.00", "0.00", "3"},
                                Row(frm.ListView1, "STCG0001").Skip(3).Take(10).ToArray())
                   ' 查看单据: an approved bill is refused, an open one is shown read-only
                   SelectRow(frm.ListView1, "STCG0001")
                   ' The approved bill STCG0001 is refused with a message and no window opens.
                   frm.Button3.PerformClick()
                   Assert.Contains("该单据已审核不能修改！", Ui.Messages)
                   Dim lines As Integer = -1
                   ' The open bill's window is only viewed: its one line is counted, Button1 is
                   ' disabled, and Button2 closes it.
                   Ui.OnShown(Of frmPosStockEditIn)(Sub(ed)
                                                        lines = ed.ListView1.Items.Count
                                                        Assert.False(ed.Button1.Enabled)
                                                        ed.Button2.PerformClick()
                                                    End Sub)
                   SelectRow(frm.ListView1, "STCG0002")
                   frm.Button3.PerformClick()
                   Assert.Equal(1, lines)
                   frm.TabControl1.SelectedIndex = 1
                   frm.TextBox1.Text = "ST103"
                   frm.Button1.PerformClick()
                   ' Goods tab: 1.00 each × 5 = 5.00 for ST103.
                   Assert.Equal({"采购", "ST103", "ST矿泉水", "ST饮料", "瓶", "1.00", "5.00", "5.00"}, Row(frm.ListView2, "STCG0001").Skip(2).Take(8).ToArray())
                   frm.Close()
               End Sub)
    End Sub
    <Fact>
    Public Sub SalesCommissionPerBillAndPerItemOpenTheBill()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosSalerReport = OpenChild(Of frmPosSalerReport)(Session.Main.销售人员销售提成表ToolStripMenuItem)
                   frm.Button1.PerformClick()
                   ' 90.00 after discount at the outlet's 10 %
                   Assert.Equal({"ST提成员", "10%", "9"}, Row(frm.ListView1, "STB0001").Skip(2).Take(3).ToArray())
                   Dim state As String = ""
                   ' Registered before Button6 opens the bill; it records whether TextBox2 is
                   ' read-only and closes the window.
                   Ui.OnShown(Of frmBillReck)(Sub(r)
                                                  state = r.TextBox2.ReadOnly.ToString()
                                                  r.Close()
                                              End Sub)
                   SelectRow(frm.ListView1, "STB0001")
                   frm.Button6.PerformClick()
                   Assert.Equal("True", state)
                   frm.Close()
                   Dim lst As frmPosSalerReportList = OpenChild(Of frmPosSalerReportList)(Session.Main.销售人员项目提成表ToolStripMenuItem)
                   lst.Button1.PerformClick()
                   ' per item: 5.00 fixed for ST201, 20 % of 54.00 after discount for ST202
                   Dim items As List(Of String()) = Session.Rows(lst.ListView1).Where(Function(r) r(0) = "STB0001").ToList()
                   ' Discounted amounts 36 + 54 = 90, the bill total above. ST201 earns the fixed
                   ' 5, and ST202 earns 54 × 20 % = 10.8.
                   Assert.Equal({"ST201|40|36|5|0%|0", "ST202|60|54|0|20%|10.8"},
                                items.Select(Function(r) String.Join("|", r(4), r(9), r(10), r(11), r(12), r(13))).ToArray())
                   lst.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub StockLedgerShowsApprovedMovementsAndOpensTheirBills()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmPosStockDubt = OpenChild(Of frmPosStockDubt)(Session.Main.库存帐报表ToolStripMenuItem)
                   frm.Button1.PerformClick()
                   Assert.NotNull(Row(frm.ListView1, "ST一号仓"))
                   frm.TabControl1.SelectedIndex = 1
                   frm.Button1.PerformClick()
                   Assert.Contains(Session.Rows(frm.ListView2), Function(r) r(0) = "ST饮料" AndAlso r(1) = "ST一号仓")
                   ' the detail of ST103: bought 5 into ST一号仓, sold 2; the open purchase of ST101 is not counted
                   frm.TabControl1.SelectedIndex = 2
                   frm.TextBox1.Text = "ST103"
                   frm.Button1.PerformClick()
                   ' Only rows with more than 14 cells carry a bill number in cell 14, so shorter
                   ' rows are dropped.
                   Dim moves As List(Of String()) = Session.Rows(frm.ListView3).Where(Function(r) r.Length > 14).ToList()
                   ' Cells joined: bill, type, in, out, warehouse. The sale has no warehouse,
                   ' shown as " ".
                   Assert.Equal({"STCG0001|采购|5.00|0|ST一号仓", "STXS0001|销售|0|2.00| "},
                                moves.Where(Function(r) r(0) <> "合计:").Select(Function(r) String.Join("|", r(14), r(13), r(6), r(8), r(12))).ToArray())
                   frm.TextBox1.Text = "ST101"
                   frm.Button1.PerformClick()
                   ' The open purchase STCG0002 of ST101 is not listed, since only approved
                   ' movements appear.
                   Assert.DoesNotContain(Session.Rows(frm.ListView3), Function(r) r.Length > 14 AndAlso r(14) = "STCG0002")
                   frm.TextBox1.Text = "ST103"
                   frm.Button1.PerformClick()
                   Dim lines As Integer = -1
                   Ui.OnShown(Of frmPosStockEditIn)(Sub(ed)
                                                        lines = ed.ListView1.Items.Count
                                                        Assert.False(ed.Button1.Enabled)
                                                        ed.Button2.PerformClick()
                                                    End Sub)
                   For Each it As ListViewItem In frm.ListView3.Items
                       ' Selects the row by its bill cell, skipping rows too short to have one.
                       it.Selected = (it.SubItems.Count > 14 AndAlso it.SubItems(14).Text = "STCG0001")
                   Next
                   frm.Button3.PerformClick()
                   ' The bill opened read-only with its one line.
                   Assert.Equal(1, lines)
                   frm.Close()
               End Sub)
    End Sub
End Class
