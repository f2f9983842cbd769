Imports System.Reflection

''' <summary>
''' The business system (营业系统): bill desk and checkout, cashier report, settled
''' bills, item sales, outlets, customers and their service records. Data: tests/data/pos.sql.
''' </summary>
Public Class PosTests

    ''' <summary>
    ''' The program's start behind the licence check, with the business modules of branch 001 switched
    ''' on through its own 系统模块参数 dialog (the branch's row clicked, 营业收银系统 and 进销库存系统
    ''' ticked, 1.保存控制) and the menus applied again as frmMain does. The till belongs to outlet P901
    ''' and takes the due amount as it is (App.config ChainPosNo/ChainPosName, intReckPayForAutoRound).
    ''' </summary>
    Private Shared Sub Start()
        ' The till fields are assigned after Session.Start, so these values, not whatever the
        ' session loaded, are the ones every form opened later in the test sees.
        Session.Start()
        main_ParamList.m_strLocalPosNo = "P901"
        main_ParamList.m_strLocalPosName = "测试前台"
        ' With 0 the checkout keeps the due amount unrounded: in the checkout test, mode 0 gives
        ' 51.5 due for 51.5 owed. That test sets 1 and 2 itself and puts 0 back afterwards.
        main_ParamList.m_intReckPayForAutoRound = 0
        SetModules(True)
    End Sub

    ''' <summary>
    ''' Drives the module dialog the way a user would. It selects only branch 001 and runs the row's
    ''' click handler so the dialog acts on that branch. It then sets both business-module
    ''' checkboxes to blnOn, saves, closes, and asks the main form to rebuild its menus. Calling it
    ''' with False and then True toggles the business menus within one session.
    ''' </summary>
    Private Shared Sub SetModules(ByVal blnOn As Boolean)
        Dim f As New frmSystemModulSet
        ' Showing the form runs its load code, so ListView1 holds the branch rows before the loop
        ' reads them.
        f.Show()
        For Each i As ListViewItem In f.ListView1.Items
            ' Every row is assigned, so any row other than 001 ends up deselected; the trimmed
            ' text guards against padded branch numbers.
            i.Selected = (i.Text.Trim() = "001")
        Next
        ' Setting Selected does not raise the ListView's Click event, so the non-public handler is
        ' called through reflection with ListView1 as sender. The checkboxes are set only after
        ' this call, so any values the handler fills in for the selected row are replaced by
        ' blnOn.
        GetType(frmSystemModulSet).GetMethod("ListView1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ListView1, EventArgs.Empty})
        f.CheckFlag2.Checked = blnOn
        f.CheckFlag3.Checked = blnOn
        ' Saving must come before Close; closing first would drop the checkbox changes.
        f.Button5.PerformClick()
        f.Close()
        ' The Available checks in BusinessMenusShowOnlyWhileTheBranchsBusinessModulesAreOn are
        ' read straight after this call, so they reflect the flags just saved.
        Session.CallMain("RefreshUserLimit")
    End Sub

    ''' <summary>Clicks a menu item or toolbar button and returns the MDI child it opened, loaded.</summary>
    Private Shared Function OpenChild(Of T As Form)(ByVal item As ToolStripItem) As T
        ' The click only starts opening the child. Pumping lets its load code finish before
        ' OpenForm looks up the open child of type T.
        item.PerformClick()
        Ui.Pump()
        Return Session.OpenForm(Of T)()
    End Function

    ''' <summary>启用库存管理 and 启用客户管理 of branch 001, through 分店信息设置 and its 编辑分店 dialog.</summary>
    Private Shared Sub SetChainFlags(ByVal blnStock As Boolean, ByVal blnCustom As Boolean)
        ' Branch settings are opened from its own menu item, so the edit dialog works on the list
        ' as the program loads it.
        Dim chains As frmChain = OpenChild(Of frmChain)(Session.Main.分店信息设置ToolStripMenuItem)
        For Each i As ListViewItem In chains.ListView1.Items
            i.Selected = (i.Text.Trim() = "001")
        Next
        ' The callback is registered before the click that opens frmChainEdit, so it is ready when
        ' that dialog appears. CheckBox1 takes blnStock and CheckBox2 takes blnCustom, in the
        ' order the summary names the two settings, and Button1 confirms them.
        Ui.OnShown(Of frmChainEdit)(Sub(e)
                                        e.CheckBox1.Checked = blnStock
                                        e.CheckBox2.Checked = blnCustom
                                        e.Button1.PerformClick()
                                    End Sub)
        ' Button2 opens the edit dialog for the selected row, which is branch 001 after the loop
        ' above.
        chains.Button2.PerformClick()
        chains.Close()
    End Sub

    ''' <summary>
    ''' Finds the first row whose trimmed first cell equals first and returns its trimmed cell at
    ''' column. For example, Cell(frm.ListView2, "现金", 1) gives "93" in the cashier report. If no
    ''' row matches, First throws and the test fails there.
    ''' </summary>
    Private Shared Function Cell(ByVal lv As ListView, ByVal first As String, ByVal column As Integer) As String
        Return Session.Rows(lv).First(Function(r) r(0).Trim() = first)(column).Trim()
    End Function

    ''' <summary>
    ''' Toggles the modules off and on in one session. With them off, the 营业系统 menu, the bill-desk
    ''' button ToolStripButton6 and 营业账单管理 are all unavailable. With them on, the menu and the
    ''' settled-bills button are back, and the bill desk opens from its button.
    ''' </summary>
    <Fact>
    Public Sub BusinessMenusShowOnlyWhileTheBranchsBusinessModulesAreOn()
        Ui.Run(Sub()
                   Start()
                   SetModules(False)
                   Assert.False(Session.Main.营业系统ToolStripMenuItem.Available)
                   Assert.False(Session.Main.ToolStripButton6.Available)
                   Assert.False(Session.Main.营业账单管理ToolStripMenuItem.Available)
                   SetModules(True)
                   Assert.True(Session.Main.营业系统ToolStripMenuItem.Available)
                   Assert.True(Session.Main.ToolStripButton9.Available)
                   Assert.NotNull(OpenChild(Of frmBillMain)(Session.Main.ToolStripButton6))
               End Sub)
    End Sub

    ''' <summary>
    ''' Every dialog callback is queued before desk.Button4 starts the chain, because the whole
    ''' chain runs inside that one click. Opening the bill adds two items, each of which shows
    ''' frmBillItemSel; reading the card shows frmReadCard; 结账 shows frmBillReck; settling shows
    ''' frmBillPrint. The assertions run only after the click has returned.
    ''' </summary>
    <Fact>
    Public Sub BillDeskOpensABillAndSettlesItWithCashAndTheMemberCard()
        Ui.Run(Sub()
                   Start()
                   Ui.Messages.Clear()
                   Dim desk As frmBillMain = OpenChild(Of frmBillMain)(Session.Main.ToolStripButton6)     '营业帐单
                   ' The balance is read before the bill exists, so the later check can show that
                   ' exactly the card payment of 57 was taken off account PV901.
                   Dim balance As Decimal = CDec(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'PV901'"))
                   ' The first frmBillItemSel belongs to PT01. Its TextBox1 value of 3 ends up as
                   ' Item_Count 3.00 of 测试可乐, priced 9.00 for a value of 27.00.
                   Ui.OnShown(Of frmBillItemSel)(Sub(s)
                                                     s.TextBox1.Text = "3"
                                                     s.TextBox3.Text = "90"
                                                     s.Button1.PerformClick()
                                                 End Sub)
                   ' The second frmBillItemSel belongs to PT03 and is accepted as shown: one 测试洗车
                   ' at 50.00.
                   Ui.OnShown(Of frmBillItemSel)(Sub(s) s.Button1.PerformClick())
                   ' Card PK901 draws on account PV901, since that account's balance is the one
                   ' that falls by 57. PK901 is also stored as the bill's VIP_SubNo.
                   Ui.OnShown(Of frmReadCard)(Sub(c)
                                                  c.TextBox1.Text = "PK901"
                                                  c.Button1.PerformClick()
                                              End Sub)
                   Ui.OnShown(Of frmBillEdit)(Sub(e)
                                                  ' For each number, the search box is filled, the
                                                  ' first hit is selected and Button2 adds it. Each
                                                  ' add raises one frmBillItemSel, consuming the two
                                                  ' callbacks above in order: PT01, then PT03.
                                                  For Each no In {"PT01", "PT03"}
                                                      e.TextBox7.Text = no
                                                      e.ListView1.Items(0).Selected = True
                                                      e.Button2.PerformClick()
                                                  Next
                                                  e.Button1.PerformClick()      '读会员卡
                                                  e.TextBox4.Text = "测试客人乙"
                                                  e.Button5.PerformClick()      '结账: saved, then the checkout
                                              End Sub)
                   ' The due figures must be copied inside the callback, because the checkout form
                   ' is gone by the time the assertions run.
                   Dim due As String = ""
                   Ui.OnShown(Of frmBillReck)(Sub(r)
                                                  ' All three boxes show 77, which is 27 for the cola
                                                  ' plus 50 for the car wash; TextBox11 is the cash
                                                  ' box and starts at the full due amount.
                                                  due = r.TextBox1.Text & "/" & r.TextBox5.Text & "/" & r.TextBox11.Text
                                                  ' A first attempt with only 10 in cash is refused
                                                  ' with the shortfall message asserted below, and the
                                                  ' form stays open for a second try.
                                                  r.TextBox11.Text = "10"
                                                  r.Button1.PerformClick()
                                                  ' Cash 30 plus card 57 is 87, which is 10 over the
                                                  ' 77 due. The saved Pay_Cash is 20, that is 77 − 57,
                                                  ' so the overpayment comes off the cash share.
                                                  r.TextBox11.Text = "30"
                                                  r.TextBox14.Text = "57"
                                                  r.Button1.PerformClick()      'settled, the receipt printed
                                              End Sub)
                   Dim receipt As List(Of String()) = Nothing
                   ' The receipt rows are captured before Button1 closes the print form.
                   Ui.OnShown(Of frmBillPrint)(Sub(p)
                                                   receipt = Session.Rows(p.ListView1)
                                                   p.Button1.PerformClick()
                                               End Sub)
                   desk.Button4.PerformClick()                                     '1.开单
                   Assert.Equal("77/77/77", due)
                   ' The message text is compared with line feeds removed, so a vbCrLf break in
                   ' the shown message matches the vbCr in the expected string.
                   Assert.Contains("付款金额不足,不能结账！" & vbCr & vbCr & "应收金额:77, 已付金额:10", Ui.Messages.Select(Function(m) m.Replace(vbLf, "")))
                   Dim billNo As String = DataHost.Scalar("select Bill_No from Bill_Main where Custom_Name = '测试客人乙'")
                   ' The bill is found by its customer name. The combined string checks state,
                   ' outlet P901 from Start, 77 actually paid, the 20/57 split and the card number
                   ' in one comparison.
                   Assert.Equal("已结/P901/77.00/20.00/57.00/PK901", DataHost.Scalar("select Bill_State || '/' || Pos_No || '/' || Item_FactPay || '/' || Pay_Cash || '/' || Pay_VIP || '/' || VIP_SubNo from Bill_Main where Bill_No = '" & billNo & "'"))
                   ' Lines are ordered by Item_No in the query, so PT01 comes first here, even
                   ' though the receipt lists the car wash first.
                   Assert.Equal("测试可乐 3.00 9.00 27.00/测试洗车 1.00 50.00 50.00", DataHost.Scalar("select string_agg(i.Item_Name || ' ' || i.Item_Count || ' ' || i.Item_Price || ' ' || i.Item_Value, '/' order by i.Item_No) from Bill_Item i join Bill_Main m on m.List_No = i.BListNo where m.Bill_No = '" & billNo & "'"))
                   Assert.Equal(balance - 57, CDec(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'PV901'")))
                   Assert.Equal({"测试洗车", "1", "50"}, receipt(0))
                   Assert.Equal({"测试可乐", "3", "27"}, receipt(1))
                   Assert.Contains(receipt, Function(r) r(0) = "实收金额: 77" And r(1) = "=>现金:20 会员卡:57")
                   ' Once settled, the bill is no longer among the desk's open bills in ListView1.
                   Assert.DoesNotContain(billNo, Session.Rows(desk.ListView1).Select(Function(r) r(0)))
                   desk.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Customer management is switched on just before, and that is what makes the desk's customer
    ''' panel GroupBox3 visible. Looking up PC901 fills its name and VIP account labels.
    ''' Double-clicking the panel's list opens the customer's bill report. A service record added
    ''' from the desk then shows in ListView3 as 未处理.
    ''' </summary>
    <Fact>
    Public Sub BillDeskCustomerPanelShowsACustomersBillsAndAddsAServiceRecord()
        Ui.Run(Sub()
                   Start()
                   ' Stock stays off and customer management goes on; this test does not switch
                   ' either flag back.
                   SetChainFlags(False, True)
                   Dim desk As frmBillMain = OpenChild(Of frmBillMain)(Session.Main.ToolStripButton6)
                   Assert.True(desk.GroupBox3.Visible)
                   desk.TextBox1.Text = "PC901"
                   desk.Button7.PerformClick()                                     '查 找
                   Assert.Equal("客户名称: 测试客户", desk.LabelT1.Text)
                   Assert.Equal("会员账户: PV901", desk.LabelTV1.Text)
                   Dim bills As List(Of String()) = Nothing
                   ' Selecting the first bill fills ListView2 with its items. The rows of both
                   ' lists are then joined, so bills(0) is the bill row and bills.Last() is the
                   ' last item row of that bill. Button3 closes the report.
                   Ui.OnShown(Of frmPosCustomReport)(Sub(r)
                                                         r.ListView1.Items(0).Selected = True
                                                         bills = Session.Rows(r.ListView1).Concat(Session.Rows(r.ListView2)).ToList()
                                                         r.Button3.PerformClick()
                                                     End Sub)
                   ' A double click cannot be raised from code, so the desk's non-public handler
                   ' is invoked directly to open the customer's report.
                   GetType(frmBillMain).GetMethod("ListView2_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(desk, {desk.ListView2, EventArgs.Empty})
                   ' Bill PT900003 is settled for 71, paid as 21 cash plus 50 from the card, which
                   ' makes 71.
                   Assert.Equal({"PT900003", "已结", "71", "现金:21 会员卡:50"}, {bills(0)(0), bills(0)(3), bills(0)(8), bills(0)(9)})
                   ' The item row reads 2 packs of 测试香烟 at 35.5, and 35.5 × 2 gives 71, the whole
                   ' bill.
                   Assert.Equal({"测试香烟", "包", "35.5", "2", "71"}, bills.Last().Take(5).ToArray())
                   Ui.OnShown(Of frmPosCustomServeEdit)(Sub(e)
                                                            e.TextBox2.Text = "测试检查轮胎"
                                                            e.ComboBox1.Text = "保养"
                                                            e.Button1.PerformClick()
                                                        End Sub)
                   ' "<所有>" lifts the record-type filter, so the new 保养 record is listed in
                   ' ListView3 whatever filter was set before.
                   desk.ComboBox4.Text = "<所有>"
                   desk.Button8.PerformClick()                                     '1.添加维护
                   Assert.Contains(Session.Rows(desk.ListView3), Function(r) r(2) = "PC901|测试客户" And r(3) = "测试检查轮胎" And r(6) = "未处理")
                   desk.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Turning stock on makes settling deduct goods. PT04 shows 8.00 in stock while the open bill
    ''' PT900006 holds 2 of it. Settling leaves Item_Lave at 8.00 with one Pos_Stock_Bill row.
    ''' Reversal from the settled-bills list brings it back to 10.00 with no row, and the bill is 未结
    ''' again.
    ''' </summary>
    <Fact>
    Public Sub WithStockKeptASettledBillTakesItsGoodsOffStockAndAReversalPutsThemBack()
        Ui.Run(Sub()
                   Start()
                   SetChainFlags(True, False)
                   ' The Finally turns both flags off even when an assertion or step fails, so
                   ' later tests do not run with stock or customer management on.
                   Try
                       Dim desk As frmBillMain = OpenChild(Of frmBillMain)(Session.Main.营业账单管理ToolStripMenuItem)
                       Dim stock As String = ""
                       Ui.OnShown(Of frmBillEdit)(Sub(e)
                                                      e.TextBox7.Text = "PT04"
                                                      ' Only the stock column, subitem 13, of the first
                                                      ' hit is needed. Button4 then leaves the dialog
                                                      ' without adding an item.
                                                      stock = e.ListView1.Items(0).SubItems(13).Text   '库存, less the open bill's 2
                                                      e.Button4.PerformClick()
                                                  End Sub)
                       desk.Button4.PerformClick()
                       ' Cash 10 is entered for PT900006. CheckBox1 is cleared, and no
                       ' frmBillPrint callback is registered for this checkout, unlike the first
                       ' bill test where it stays set and the receipt form appears.
                       Ui.OnShown(Of frmBillReck)(Sub(r)
                                                      r.TextBox11.Text = "10"
                                                      r.CheckBox1.Checked = False
                                                      r.Button1.PerformClick()
                                                  End Sub)
                       desk.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "PT900006").Selected = True
                       desk.Button6.PerformClick()                                  '3.结账
                       ' The stock figure and the count of stock rows are read before the
                       ' reversal, since the reversal changes both.
                       Dim settled As String = DataHost.Scalar("select Item_Lave || '/' || (select count(*) from Pos_Stock_Bill where Bill_No = 'PT900006') from Item_List where Item_No = 'PT04'")
                       desk.Close()
                       Dim list As frmBillReckList = OpenChild(Of frmBillReckList)(Session.Main.结账记录查询ToolStripMenuItem)
                       ' The reversal callback is queued before Button6, because Button6 opens the
                       ' settled bill in frmBillReck, and its Button3 is 反结账.
                       Ui.OnShown(Of frmBillReck)(Sub(r) r.Button3.PerformClick())  '反结账
                       list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "PT900006").Selected = True
                       list.Button6.PerformClick()
                       list.Close()
                       Assert.Equal("8.00", stock)
                       Assert.Equal("8.00/1", settled)
                       ' After the reversal, the 2 units are back (8 + 2 = 10.00), the stock row
                       ' is removed and the bill is open again.
                       Assert.Equal("10.00/0/未结", DataHost.Scalar("select Item_Lave || '/' || (select count(*) from Pos_Stock_Bill where Bill_No = 'PT900006') || '/' || (select Bill_State from Bill_Main where Bill_No = 'PT900006') from Item_List where Item_No = 'PT04'"))
                   Finally
                       SetChainFlags(False, False)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' A price of 8.75 typed for PT01 is kept to two decimals on a one-item bill. When the bill is
    ''' edited, PT03 is added and then deleted again, so only the cola line remains in the database.
    ''' </summary>
    <Fact>
    Public Sub ABillKeepsATwoDecimalPriceAndAnItemAddedWhileEditingIsDeletedAgain()
        Ui.Run(Sub()
                   Start()
                   Dim desk As frmBillMain = OpenChild(Of frmBillMain)(Session.Main.营业账单管理ToolStripMenuItem)
                   ' TextBox2 is the price box; 8.75 is saved as both Item_Price and Item_Value
                   ' for a count of 1.
                   Ui.OnShown(Of frmBillItemSel)(Sub(s)
                                                     s.TextBox2.Text = "8.75"
                                                     s.Button1.PerformClick()
                                                 End Sub)
                   Ui.OnShown(Of frmBillEdit)(Sub(e)
                                                  e.TextBox7.Text = "PT01"
                                                  e.ListView1.Items(0).Selected = True
                                                  e.Button2.PerformClick()
                                                  e.TextBox4.Text = "测试客人丙"
                                                  ' Button3 only saves; unlike Button5 in the first
                                                  ' bill test, no checkout follows, so the bill stays
                                                  ' on the desk for editing.
                                                  e.Button3.PerformClick()      '保存
                                              End Sub)
                   desk.Button4.PerformClick()                                     '1.开单
                   ' The bill number is found through the customer name 测试客人丙, which only this
                   ' bill uses.
                   Dim billNo As String = DataHost.Scalar("select Bill_No from Bill_Main where Custom_Name = '测试客人丙'")
                   ' These callbacks serve the edit started by desk.Button5 below: PT03 is
                   ' accepted as shown and then removed.
                   Ui.OnShown(Of frmBillItemSel)(Sub(s) s.Button1.PerformClick())
                   Ui.OnShown(Of frmBillEdit)(Sub(e)
                                                  e.TextBox7.Text = "PT03"
                                                  e.ListView1.Items(0).Selected = True
                                                  e.Button2.PerformClick()
                                                  ' The just-added 测试洗车 is picked out of the bill's
                                                  ' lines in ListView2 by name before it is deleted.
                                                  e.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "测试洗车").Selected = True
                                                  e.Button6.PerformClick()      '删除, answered Yes
                                                  ' Button4 leaves the edit dialog after the deletion.
                                                  e.Button4.PerformClick()
                                              End Sub)
                   desk.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = billNo).Selected = True
                   desk.Button5.PerformClick()                                     '2.修改
                   Assert.Equal("测试可乐 8.75 8.75", DataHost.Scalar("select string_agg(i.Item_Name || ' ' || i.Item_Price || ' ' || i.Item_Value, '/') from Bill_Item i join Bill_Main m on m.List_No = i.BListNo where m.Bill_No = '" & billNo & "'"))
                   desk.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' One open bill, PT900001, is checked out three times with rounding modes 0, 1 and 2. The
    ''' first two are cancelled with Button4, and only mode 2 settles. A second bill, PT900005, is
    ''' then refused because its card's balance is too low. The discounted part is 20 and the rest
    ''' is 35.5: 20 × 0.8 + 35.5 = 51.5 and 20 × 0.85 + 35.5 = 52.5. This matches PT01 being saved
    ''' at rate 85 and PT02 at 100.
    ''' </summary>
    <Fact>
    Public Sub CheckoutDiscountsOnlyDiscountableItemsRoundsAsSetAndRefusesWhatItCannotTake()
        Ui.Run(Sub()
                   Start()
                   Ui.Messages.Clear()
                   Dim desk As frmBillMain = OpenChild(Of frmBillMain)(Session.Main.营业账单管理ToolStripMenuItem)
                   Dim amounts As New List(Of String)
                   ' Each pass queues its own callback before Button6 opens frmBillReck, so the
                   ' callback sees the mode set just above.
                   For Each mode In {0, 1, 2}
                       main_ParamList.m_intReckPayForAutoRound = mode
                       Ui.OnShown(Of frmBillReck)(Sub(r)
                                                      r.TextBox2.Text = If(mode = 2, "85", "80")
                                                      ' The figures are read after the rate is typed. Mode
                                                      ' 0 gives 51.5 with no adjustment. Mode 1 takes 0.5
                                                      ' off, giving 51. Mode 2 adds 0.5, giving 53 from
                                                      ' 52.5.
                                                      amounts.Add(r.TextBox3.Text & "/" & r.TextBox4.Text & "/" & r.TextBox5.Text)
                                                      If mode < 2 Then
                                                          ' Cancelling leaves PT900001 open for the next mode.
                                                          r.Button4.PerformClick()
                                                          Return
                                                      End If
                                                      ' A credit-card amount of 60 against 53 due is
                                                      ' refused with "非现金付款不能超过应收金额！".
                                                      r.TextBox12.Text = "60"                         '信用卡 more than due
                                                      r.Button1.PerformClick()
                                                      ' The card box is cleared, then cash 50 plus card 3
                                                      ' pays the 53 exactly. These values are saved as
                                                      ' Pay_Cash 50.00 and Pay_VIP 3.00.
                                                      r.TextBox12.Text = "0"
                                                      r.TextBox11.Text = "50"
                                                      r.TextBox14.Text = "3"
                                                      r.CheckBox1.Checked = False
                                                      r.Button1.PerformClick()
                                                  End Sub)
                       desk.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "PT900001").Selected = True
                       desk.Button6.PerformClick()                                  '3.结账
                   Next
                   ' The mode is put back to 0 both for the next checkout and for the rest of the
                   ' session.
                   main_ParamList.m_intReckPayForAutoRound = 0
                   ' After the refusal, Button4 closes the form, so PT900005 stays 未结.
                   Ui.OnShown(Of frmBillReck)(Sub(r)
                                                  r.TextBox14.Text = "35.5"                           'the card PK902 has 10
                                                  r.Button1.PerformClick()
                                                  r.Button4.PerformClick()
                                              End Sub)
                   desk.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "PT900005").Selected = True
                   desk.Button6.PerformClick()
                   Assert.Equal({"51.5/0/51.5", "51.5/0.5/51", "52.5/-0.5/53"}, amounts.ToArray())
                   Assert.Contains("非现金付款不能超过应收金额！", Ui.Messages)
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("会员卡余额不足,不能结账！") And m.EndsWith("账户余额:10"))
                   Assert.Equal("未结", DataHost.Scalar("select Bill_State from Bill_Main where Bill_No = 'PT900005'"))
                   ' Item_RateVal 52.50 is the discounted amount, AllBillValue −0.50 is the
                   ' rounding and Item_FactPay 53.00 the amount charged, all from the mode-2 pass.
                   Assert.Equal("已结/52.50/-0.50/53.00/50.00/3.00", DataHost.Scalar("select Bill_State || '/' || Item_RateVal || '/' || AllBillValue || '/' || Item_FactPay || '/' || Pay_Cash || '/' || Pay_VIP from Bill_Main where Bill_No = 'PT900001'"))
                   Assert.Equal("PT01 85.0000/PT02 100.0000", DataHost.Scalar("select string_agg(i.Item_No || ' ' || i.Item_Rate, '/' order by i.Item_No) from Bill_Item i join Bill_Main m on m.List_No = i.BListNo where m.Bill_No = 'PT900001'"))
                   Assert.DoesNotContain("PT900001", Session.Rows(desk.ListView1).Select(Function(r) r(0)))
                   desk.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' The report for outlet P902 gives cashier admin 143, split as 93 cash, 50 member card and 0
    ''' credit card (93 + 50 + 0 = 143). Printing opens frmPrintPos, whose label and row count are
    ''' captured and then closed with ButtonX3.
    ''' </summary>
    <Fact>
    Public Sub CashierReportShowsTheTakingsPerPaymentAndPrintsInPosFormat()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmBillReckReport = OpenChild(Of frmBillReckReport)(Session.Main.ToolStripButton7)    '收银报告
                   ' The outlet combo takes the "number|name" text shown in its list; the figures
                   ' below depend on P902's bills only.
                   frm.ComboBox3.Text = "P902|测试酒吧"
                   frm.Button1.PerformClick()
                   Assert.Equal("143", Cell(frm.ListView2, "admin", 1))
                   Assert.Equal("93", Cell(frm.ListView2, "现金", 1))
                   Assert.Equal("50", Cell(frm.ListView2, "会员卡", 1))
                   Assert.Equal("0", Cell(frm.ListView2, "信用卡", 1))
                   Dim shown As String = ""
                   Ui.OnShown(Of frmPrintPos)(Sub(p)
                                                  shown = p.LabelReport1.Text & Session.Rows(p.m_objListView).Count
                                                  p.ButtonX3.PerformClick()
                                              End Sub)
                   frm.Button2.PerformClick()                                      '打印: POS format
                   ' The captured text is the POS print title followed by the number of rows
                   ' handed to the print form, which must equal the report's own row count.
                   Assert.Equal("[收银报告]打印选项..." & frm.ListView2.Items.Count, shown)
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' For outlet P903 the list holds one settled bill, PT900004 for 45, plus a total row. The
    ''' settled bill opens read-only, and reversing it empties the list. The bill goes back to 未结
    ''' with nothing paid and rate 100. The 45 is returned to PV901, and a −45.00 consumption record
    ''' is written under the bill number.
    ''' </summary>
    <Fact>
    Public Sub SettledBillsListShowsTheBillsAndAReversalOpensTheBillAgain()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmBillReckList = OpenChild(Of frmBillReckList)(Session.Main.ToolStripButton9)    '结帐记录
                   frm.ComboBox2.Text = "P903|测试大堂"
                   frm.Button1.PerformClick()
                   ' The last row is the total line, "合计: 1份", counting the single bill.
                   Assert.Equal({"PT900004", "合计: 1份"}, Session.Rows(frm.ListView1).Select(Function(r) r(0)).ToArray())
                   Assert.Equal("45", Cell(frm.ListView1, "PT900004", 9))
                   Dim balance As Decimal = CDec(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'PV901'"))
                   Dim state As String = ""
                   Ui.OnShown(Of frmBillReck)(Sub(r)
                                                  ' The state is read before the reversal: settling
                                                  ' disabled, the rate read-only, 45 due and 45 paid
                                                  ' by card, giving "FalseTrue45,45".
                                                  state = r.Button1.Enabled & r.TextBox2.ReadOnly & r.TextBox5.Text & "," & r.TextBox14.Text
                                                  r.Button3.PerformClick()      '反结账, answered Yes
                                              End Sub)
                   frm.ListView1.Items(0).Selected = True
                   frm.Button6.PerformClick()
                   Assert.Equal("FalseTrue45,45", state)
                   ' With P903's only bill reversed, the list is left with no rows at all, not
                   ' even a total line.
                   Assert.Empty(Session.Rows(frm.ListView1))
                   Assert.Equal("未结/0.00/100.0000", DataHost.Scalar("select b.Bill_State || '/' || b.Item_FactPay || '/' || i.Item_Rate from Bill_Main b join Bill_Item i on i.BListNo = b.List_No where b.Bill_No = 'PT900004'"))
                   ' The balance is read before the reversal, so adding 45 shows the card payment
                   ' was refunded in full.
                   Assert.Equal(balance + 45, CDec(DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'PV901'")))
                   Assert.Equal("-45.00", DataHost.Scalar("select Score_Val from VIP_Consume_List where OrderNo = 'PT900004'"))
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' The item sales for P902 are listed in item order. Column 6 is the count, and columns 7 and 8
    ''' are two amounts that differ only for the cola (30 and 27) and the car wash (50 and 45).
    ''' </summary>
    <Fact>
    Public Sub ItemSalesReportSumsTheSettledItems()
        Ui.Run(Sub()
                   Start()
                   Dim frm As frmBillItemRjport = OpenChild(Of frmBillItemRjport)(Session.Main.营业项目统计ToolStripMenuItem)
                   frm.ComboBox3.Text = "P902|测试酒吧"
                   frm.Button1.PerformClick()
                   Dim rows = Session.Rows(frm.ListView1)
                   Assert.Equal({"PT01", "测试可乐", "3", "30", "27"}, {rows(0)(0), rows(0)(1), rows(0)(6), rows(0)(7), rows(0)(8)})
                   Assert.Equal({"PT02", "测试香烟", "2", "71", "71"}, {rows(1)(0), rows(1)(1), rows(1)(6), rows(1)(7), rows(1)(8)})
                   Assert.Equal({"PT03", "测试洗车", "1", "50", "45"}, {rows(2)(0), rows(2)(1), rows(2)(6), rows(2)(7), rows(2)(8)})
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Within one opening of the outlet form, P911 and P912 are added, a second P911 is refused,
    ''' P912 is renamed to 测试茶楼 and P911 is deleted. The rows are captured just before Button5
    ''' closes the form.
    ''' </summary>
    <Fact>
    Public Sub OutletsAreAddedEditedAndDeletedAndANumberIsTakenOnce()
        Ui.Run(Sub()
                   Start()
                   Ui.Messages.Clear()
                   Dim rows As List(Of String()) = Nothing
                   ' The form is opened by a plain PerformClick below, not OpenChild, because this
                   ' callback has already closed it through Button5.
                   Ui.OnShown(Of frmPosInfor)(Function(f)
                                                  ' The callback returns False while ListView1 is
                                                  ' still empty and True once it has acted, so the
                                                  ' form is only driven after its outlet list has
                                                  ' loaded.
                                                  If f.ListView1.Items.Count = 0 Then Return False
                                                  f.TextBox1.Text = "P911" : f.TextBox2.Text = "测试餐厅" : f.TextBox3.Text = "2.5"
                                                  f.Button1.PerformClick()
                                                  f.TextBox1.Text = "P912" : f.TextBox2.Text = "测试茶室" : f.TextBox3.Text = "1"
                                                  f.Button1.PerformClick()
                                                  ' Reusing P911 brings up the message asserted below
                                                  ' and adds no second row.
                                                  f.TextBox1.Text = "P911" : f.TextBox2.Text = "重复"
                                                  f.Button1.PerformClick()
                                                  f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "P912").Selected = True
                                                  f.TextBox2.Text = "测试茶楼"
                                                  f.Button2.PerformClick()
                                                  f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "P911").Selected = True
                                                  f.Button3.PerformClick()
                                                  rows = Session.Rows(f.ListView1)
                                                  f.Button5.PerformClick()
                                                  Return True
                                              End Function)
                   Session.Main.营业点设置ToolStripMenuItem.PerformClick()
                   ' Only the P9 numbers are compared, so outlets outside this data do not affect
                   ' the result: the three from the data plus the renamed P912.
                   Assert.Equal({"P901", "P902", "P903", "P912"}, rows.Select(Function(r) r(0)).Where(Function(n) n.StartsWith("P9")).ToArray())
                   Assert.Equal({"P912", "测试茶楼", "1"}, rows.First(Function(r) r(0) = "P912"))
                   Assert.Contains("已经存在营业点号为 P911 的营业点！", Ui.Messages)
                   ' No P911 row is left in the database, neither the deleted one nor the refused
                   ' duplicate.
                   Assert.Equal("0", DataHost.Scalar("select count(*) from Pos_Infor where Pos_No = 'P911'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Customers PC911 and PC912 are added and a second PC911 is refused. A search for "PC91" finds
    ''' both. PC912 gets a phone number and PC911 is deleted. Each customer dialog is answered by a
    ''' callback queued before Button2 opens it.
    ''' </summary>
    <Fact>
    Public Sub CustomersAreAddedFoundEditedAndDeletedAndANumberIsTakenOnce()
        Ui.Run(Sub()
                   Start()
                   Ui.Messages.Clear()
                   Dim frm As frmPosCustom = OpenChild(Of frmPosCustom)(Session.Main.客户资料管理ToolStripMenuItem)
                   For Each c In {"PC911|测试甲|粤C911", "PC912|测试乙|粤C912", "PC911|重复|"}
                       Dim v As String() = c.Split("|"c)
                       ' v is declared inside the loop, so each callback reads its own customer's
                       ' fields.
                       Ui.OnShown(Of frmPosCustomEdit)(Sub(f)
                                                           f.TextBox1.Text = v(0) : f.TextBox2.Text = v(1) : f.TextBox6.Text = v(2)
                                                           ' The date only counts when the picker is checked.
                                                           ' It appears as 2030-12-31 in column 10 of the list.
                                                           f.DateTimePicker1.Value = #12/31/2030# : f.DateTimePicker1.Checked = True
                                                           f.Button1.PerformClick()
                                                           ' A refused save leaves the dialog open, so Button2
                                                           ' closes it. That way the next iteration's dialog is
                                                           ' not blocked by this one.
                                                           If f.Visible Then f.Button2.PerformClick()
                                                       End Sub)
                       frm.Button2.PerformClick()
                   Next
                   Assert.Contains("已经存在客户编号为 PC911 的客户！", Ui.Messages)
                   ' The search text "PC91" matches both new numbers. The list shows them followed
                   ' by a "合计:" row.
                   frm.TextBox1.Text = "PC91"
                   frm.Button1.PerformClick()
                   Assert.Equal({"PC911", "PC912", "合计:"}, Session.Rows(frm.ListView1).Select(Function(r) r(0)).ToArray())
                   Assert.Equal({"PC911", "测试甲", "粤C911", "2030-12-31"}, {Cell(frm.ListView1, "PC911", 0), Cell(frm.ListView1, "PC911", 1), Cell(frm.ListView1, "PC911", 4), Cell(frm.ListView1, "PC911", 10)})
                   Ui.OnShown(Of frmPosCustomEdit)(Sub(f)
                                                       f.TextBox3.Text = "13800000912"
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   ' Row 1 is PC912, since the list is ordered PC911, PC912. Button3 opens it for
                   ' editing, and TextBox3 becomes column 2.
                   frm.ListView1.Items(1).Selected = True
                   frm.Button3.PerformClick()
                   Assert.Equal("13800000912", Cell(frm.ListView1, "PC912", 2))
                   ' Row 0 is PC911; it is deleted after the confirmation, which is answered Yes.
                   frm.ListView1.Items(0).Selected = True
                   frm.Button4.PerformClick()      '删除, answered Yes
                   Assert.Equal({"PC912", "合计:"}, Session.Rows(frm.ListView1).Select(Function(r) r(0)).ToArray())
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Three service records are tried for PC901. An empty item is refused with "请输入维护项目！", 测试换机油
    ''' is saved as 保养 and 测试续保 as 保险. The 保养 filter lists only the first. Handling it records the
    ''' state 已处理, the current user and a note, and "&lt;所有&gt;" lists the 保险 record too.
    ''' </summary>
    <Fact>
    Public Sub ServiceRecordsOfACustomerAreAddedAndHandled()
        Ui.Run(Sub()
                   Start()
                   Ui.Messages.Clear()
                   Dim frm As frmPosCustomServe = OpenChild(Of frmPosCustomServe)(Session.Main.客户维护管理ToolStripMenuItem)
                   frm.TextBox1.Text = "PC901"
                   ' The empty item comes first, so the refusal is checked before any record is
                   ' saved. A refused save leaves the dialog open, and Button2 then closes it.
                   For Each item In {"", "测试换机油", "测试续保"}
                       Ui.OnShown(Of frmPosCustomServeEdit)(Sub(f)
                                                                f.TextBox2.Text = item
                                                                f.ComboBox1.Text = If(item = "测试续保", "保险", "保养")
                                                                f.Button1.PerformClick()
                                                                If f.Visible Then f.Button2.PerformClick()
                                                            End Sub)
                       frm.Button2.PerformClick()
                   Next
                   Assert.Contains("请输入维护项目！", Ui.Messages)
                   frm.ComboBox1.Text = "保养"
                   frm.Button1.PerformClick()
                   ' Only rows with more than ten cells are searched, which skips any shorter rows
                   ' in the list. Column 2 is "number|name", column 3 the item and column 6 the
                   ' state.
                   Assert.Contains(Session.Rows(frm.ListView1).Where(Function(r) r.Length > 10), Function(r) r(2) = "PC901|测试客户" AndAlso r(3) = "测试换机油" AndAlso r(6) = "未处理")
                   Assert.DoesNotContain(Session.Rows(frm.ListView1).Where(Function(r) r.Length > 10), Function(r) r(3) = "测试续保")
                   ' This callback is queued for the edit dialog that Button3 opens on the
                   ' selected 测试换机油 record.
                   Ui.OnShown(Of frmPosCustomServeEdit)(Sub(f)
                                                            f.ComboBox2.Text = "已处理"
                                                            f.TextBox4.Text = "已更换"
                                                            f.Button1.PerformClick()
                                                        End Sub)
                   frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(3).Text = "测试换机油").Selected = True
                   frm.Button3.PerformClick()
                   ' After the edit, column 9 holds admin as the handler and column 10 the note
                   ' 已更换.
                   Assert.Contains(Session.Rows(frm.ListView1).Where(Function(r) r.Length > 10), Function(r) r(3) = "测试换机油" AndAlso r(6) = "已处理" AndAlso r(9) = "admin" AndAlso r(10) = "已更换")
                   ' Switching to "<所有>" shows the 保险 record that the 保养 filter hid; its type is
                   ' in column 5.
                   frm.ComboBox1.Text = "<所有>"
                   frm.Button1.PerformClick()
                   Assert.Contains(Session.Rows(frm.ListView1).Where(Function(r) r.Length > 10), Function(r) r(3) = "测试续保" AndAlso r(5) = "保险")
                   frm.Close()
               End Sub)
    End Sub
End Class
