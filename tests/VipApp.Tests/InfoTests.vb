''' <summary>
''' 信息维护 and 会员管理 > 6.短信发送管理 / 7.电子券管理, each job
''' from its menu item behind the licence check. Data: tests/data/info.sql (branches I01 and I02,
''' member types 信息金卡 and 信息删卡, members 信息张三/李四/王五 of branch 001, the template
''' 信息生日祝福, room types 信息大床房/信息双床房, item type 信息小吃 with item 9101, the e-voucher
''' type 信息代金券).
''' </summary>
Public Class InfoTests

    ''' <summary>
    ''' Clicks the given menu item, runs Ui.Pump(600), then asks Session.OpenForm for the open form
    ''' of type T. Tests that drive a child form directly, rather than through a Ui.OnShown handler,
    ''' get the form from here.
    ''' </summary>
    Private Shared Function OpenChild(Of T As Form)(ByVal item As ToolStripItem) As T
        item.PerformClick()
        Ui.Pump(600)
        Return Session.OpenForm(Of T)()
    End Function

    ''' <summary>
    ''' Returns the cells of the first row whose trimmed first cell equals first. When no row
    ''' matches it returns Nothing, and the Assert.Null checks after each delete depend on that.
    ''' </summary>
    Private Shared Function Row(ByVal lv As ListView, ByVal first As String) As String()
        Return Session.Rows(lv).FirstOrDefault(Function(r) r(0).Trim() = first)
    End Function

    ''' <summary>
    ''' Sets Selected on every item, so matching rows are selected and all others are cleared, and a
    ''' selection from an earlier step never carries over. With no match nothing stays selected, and
    ''' with several matches all of them are selected.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal first As String)
        For Each it As ListViewItem In lv.Items
            it.Selected = (it.Text.Trim() = first)
        Next
        Ui.Pump(100)
    End Sub

    ''' <summary>
    ''' Messages are cleared after the session starts, so every Assert.Contains on Ui.Messages sees
    ''' only the prompts raised by the current test.
    ''' </summary>
    Private Shared Sub Start()
        Session.Start()
        Ui.Messages.Clear()
    End Sub

    <Fact>
    Public Sub MemberTypesAreAddedEditedAndDeletedWithWhatBelongsToThem()
        Ui.Run(Sub()
                   Start()
                   ' The member-type list is driven directly. Each edit dialog is scripted by a
                   ' Ui.OnShown handler, registered just before the button click that opens that
                   ' dialog.
                   Dim f As frmVipType = OpenChild(Of frmVipType)(Session.Main.会员类型设置ToolStripMenuItem)
                   ' Adds 信息银卡 with 100 and 1.5, CheckBox1 cleared and only branch I01 ticked. The
                   ' checks at the end expect 1.5000, an X in the fourth cell and exactly one I01
                   ' row in VIP_Type_Chain.
                   Ui.OnShown(Of frmVipTypeEdit)(Sub(d)
                                                     d.TextBox1.Text = "信息银卡" : d.TextBox2.Text = "100" : d.TextBox3.Text = "1.5"
                                                     d.CheckBox1.Checked = False
                                                     d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "I01").Checked = True
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.Button1.PerformClick()
                   ' 信息金卡 already exists in the test data, so the save is refused with the
                   ' 已经存在会员类型 prompt and the dialog stays open. Button2 then closes it.
                   Ui.OnShown(Of frmVipTypeEdit)(Sub(d)
                                                     d.TextBox1.Text = "信息金卡"
                                                     d.Button1.PerformClick()
                                                     d.Button2.PerformClick()
                                                 End Sub)
                   f.Button1.PerformClick()
                   ' Editing works on the selected row, so 信息银卡 is selected before Button2 opens
                   ' its dialog. The new 120 is expected back as 120.00.
                   SelectRow(f.ListView1, "信息银卡")
                   Ui.OnShown(Of frmVipTypeEdit)(Sub(d)
                                                     d.TextBox2.Text = "120"
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.Button2.PerformClick()
                   ' 信息删卡 comes from the test data. Button3 deletes the selected type.
                   SelectRow(f.ListView1, "信息删卡")
                   f.Button3.PerformClick()

                   Assert.Contains("已经存在会员类型 信息金卡 的信息！", Ui.Messages)
                   ' Only the first four cells are compared, so any further columns of the list do
                   ' not affect the check.
                   Assert.Equal({"信息银卡", "120.00", "1.5000", "X"}, Row(f.ListView1, "信息银卡").Take(4).ToArray())
                   Assert.Null(Row(f.ListView1, "信息删卡"))
                   ' string_agg yields exactly "I01" only when the new type has a single chain
                   ' row, the one ticked when it was added.
                   Assert.Equal("I01", DataHost.Scalar("select string_agg(Chain_No, ',') from VIP_Type_Chain where Type_Name = '信息银卡'"))
                   ' Adds up the rows left for 信息删卡 in four tables: branch links, type lists,
                   ' price cases and commissions. "0" means the delete removed all of them, not
                   ' only the type itself.
                   Assert.Equal("0", DataHost.Scalar("select (select count(*) from VIP_Type_Chain where Type_Name = '信息删卡') + (select count(*) from VIP_Type_List where Type_Name = '信息删卡') + (select count(*) from VIP_Type_PriceCase where VIP_Type = '信息删卡') + (select count(*) from Commiss_Type where Type_Name = '信息删卡')"))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DiscountModulesTakeARoomTypeAndPriceRows()
        Ui.Run(Sub()
                   Start()
                   ' These three lists are filled inside the dialog handlers and checked after the
                   ' menu click returns. They hold the module rows, the price rows of the module,
                   ' and the same price rows read again after the move to I01.
                   Dim moduls As List(Of String()) = Nothing
                   Dim cases As List(Of String()) = Nothing
                   Dim moved As List(Of String()) = Nothing
                   ' One script, reused for both branch pickers that must land on I01: the one
                   ' opened from the module edit dialog and the one that switches the main list.
                   Dim toI01 As Action(Of frmChainListSel) = Sub(c)
                                                                 SelectRow(c.ListView1, "I01")
                                                                 c.Button2.PerformClick()
                                                             End Sub
                   ' The handler returns False and does nothing while ComboBox1 holds fewer than
                   ' two items. Once it holds two or more, the whole script runs and ends by
                   ' returning True.
                   Ui.OnShown(Of frmVipTypeModle)(Function(f)
                                                      If f.ComboBox1.Items.Count < 2 Then Return False
                                                      f.ComboBox1.Text = "信息金卡"
                                                      ' Picks branch 001 for the main list, so the module
                                                      ' added next belongs to 001. moduls(0)(8) checks
                                                      ' this.
                                                      Ui.OnShown(Of frmChainListSel)(Sub(c)
                                                                                         SelectRow(c.ListView1, "001")
                                                                                         c.Button2.PerformClick()
                                                                                     End Sub)
                                                      f.Button6.PerformClick()
                                                      ' First module: the room-type picker supplies 信息大床房,
                                                      ' then 200 goes into TextBox3 and MButton1 saves.
                                                      ' The list row is expected as √, 0.00, 300.00,
                                                      ' 200.00.
                                                      Ui.OnShown(Of frmVipTypeListEdit)(Sub(d)
                                                                                            Ui.OnShown(Of frmSelRoomType)(Sub(r)
                                                                                                                              SelectRow(r.ListView1, "信息大床房")
                                                                                                                              r.Button1.PerformClick()
                                                                                                                          End Sub)
                                                                                            d.Button1.PerformClick()
                                                                                            d.TextBox3.Text = "200"
                                                                                            d.MButton1.PerformClick()
                                                                                        End Sub)
                                                      f.Button1.PerformClick()
                                                      ' A second module typed with the same room-type name
                                                      ' is refused with 已经存在项目 信息大床房. MButton2 then closes
                                                      ' the dialog, which is still open.
                                                      Ui.OnShown(Of frmVipTypeListEdit)(Sub(d)
                                                                                            d.TextBox2.Text = "信息大床房"
                                                                                            d.MButton1.PerformClick()
                                                                                            d.MButton2.PerformClick()
                                                                                        End Sub)
                                                      f.Button1.PerformClick()
                                                      ' Read after both add attempts, so a count of one
                                                      ' shows the duplicate was not stored.
                                                      moduls = Session.Rows(f.ListView2)
                                                      SelectRow(f.ListView2, "信息大床房")
                                                      ' Opens the saved module and adds price cases
                                                      ' through ButtonM1. Each frmVipTypeModulItem handler
                                                      ' is registered before its own ButtonM1 click,
                                                      ' because every click shows a fresh item dialog.
                                                      Ui.OnShown(Of frmVipTypeListEdit)(Sub(d)
                                                                                            Ui.OnShown(Of frmVipTypeModulItem)(Sub(x)
                                                                                                                                   ' Index 6 of ComboBox1 is the weekday that the
                                                                                                                                   ' assertions list as 周六, here priced at 180.
                                                                                                                                   x.ComboBox1.SelectedIndex = 6 : x.TextBox4.Text = "180" : x.Button1.PerformClick()
                                                                                                                               End Sub)
                                                                                            d.ButtonM1.PerformClick()
                                                                                            Ui.OnShown(Of frmVipTypeModulItem)(Sub(x)
                                                                                                                                   ' RadioButton2 switches the case to a fixed date. 1
                                                                                                                                   ' October with 260 becomes the row 10月01日|260.
                                                                                                                                   x.RadioButton2.Checked = True : x.DateTimePicker1.Value = New Date(2027, 10, 1) : x.TextBox4.Text = "260" : x.Button1.PerformClick()
                                                                                                                               End Sub)
                                                                                            d.ButtonM1.PerformClick()
                                                                                            Ui.OnShown(Of frmVipTypeModulItem)(Sub(x)
                                                                                                                                   ' Uses the same weekday as the first case, so it is
                                                                                                                                   ' refused with 已经存在 周六 的价格方案. Button2 then closes
                                                                                                                                   ' the item dialog, leaving the list with two rows.
                                                                                                                                   x.ComboBox1.SelectedIndex = 6 : x.TextBox4.Text = "170" : x.Button1.PerformClick() : x.Button2.PerformClick()
                                                                                                                               End Sub)
                                                                                            d.ButtonM1.PerformClick()
                                                                                            ' Taken before the move. The expected order puts the
                                                                                            ' date row before the weekday row.
                                                                                            cases = Session.Rows(d.ListView1)
                                                                                            ' Moved to I01 with 选择..: the price rows go along.
                                                                                            Ui.OnShown(Of frmChainListSel)(toI01)
                                                                                            ' Button3 opens the branch picker that toI01
                                                                                            ' answers, and MButton1 then saves the module under
                                                                                            ' I01.
                                                                                            d.Button3.PerformClick()
                                                                                            d.MButton1.PerformClick()
                                                                                        End Sub)
                                                      ' Opens the edit dialog for the module selected just
                                                      ' above. Everything scripted in that handler runs as
                                                      ' part of this click.
                                                      f.Button2.PerformClick()
                                                      ' Switches the main list to I01 with the same picker
                                                      ' script, so the module can be found and opened
                                                      ' again under its new branch.
                                                      Ui.OnShown(Of frmChainListSel)(toI01)
                                                      f.Button6.PerformClick()
                                                      SelectRow(f.ListView2, "信息大床房")
                                                      Ui.OnShown(Of frmVipTypeListEdit)(Sub(d)
                                                                                            ' This is only a read: the price rows are captured
                                                                                            ' and MButton2 closes the dialog without saving.
                                                                                            moved = Session.Rows(d.ListView1)
                                                                                            d.MButton2.PerformClick()
                                                                                        End Sub)
                                                      f.Button2.PerformClick()
                                                      ' Button5 closes the module form. After that the
                                                      ' menu click below returns and the captured lists
                                                      ' can be checked.
                                                      f.Button5.PerformClick()
                                                      Return True
                                                  End Function)
                   ' This click opens frmVipTypeModle and so runs the handler registered above,
                   ' which is why it comes after the registration.
                   Session.Main.模块折扣定义ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在项目 信息大床房 的信息！", Ui.Messages)
                   Assert.Contains("已经存在 周六 的价格方案！", Ui.Messages)
                   Assert.Equal(1, moduls.Count)
                   Assert.Equal({"信息大床房", "√", "0.00", "300.00", "200.00"}, moduls(0).Take(5).ToArray())
                   Assert.Equal("001", moduls(0)(8))
                   Assert.Equal({"10月01日|260", "周六|180"}, cases.Select(Function(r) r(0) & "|" & r(1)).ToArray())
                   ' Both stored price cases now carry I01. So moving the module took its price
                   ' rows along instead of leaving them under 001.
                   Assert.Equal("I01,I01", DataHost.Scalar("select string_agg(Chain_No, ',') from VIP_Type_PriceCase where VIP_Type = '信息金卡'"))
                   ' Compares date or weekday and price of each row, in order, before and after
                   ' the move.
                   Assert.Equal(cases.Select(Function(r) r(0) & "|" & r(1)), moved.Select(Function(r) r(0) & "|" & r(1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub CardSaleCommissionsAreSetPerBranchAndType()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   ' Waits in the same way as the module test: nothing is scripted until ComboBox1
                   ' holds at least two types.
                   Ui.OnShown(Of frmCommissSet)(Function(f)
                                                    If f.ComboBox1.Items.Count < 2 Then Return False
                                                    f.ComboBox1.Text = "信息金卡"
                                                    ' The branch is chosen by its "code|name" text.
                                                    ' Ui.Pump(200) runs after both combo changes and
                                                    ' before anything is added.
                                                    f.ComboBox2.Text = "I01|信息一店"
                                                    Ui.Pump(200)
                                                    ' Adds commissions of 3 in TextBox1 and 10 in
                                                    ' TextBox5 for 信息金卡 at I01.
                                                    Ui.OnShown(Of frmCommissSetEdit)(Sub(d)
                                                                                         d.TextBox1.Text = "3" : d.TextBox5.Text = "10"
                                                                                         d.Button1.PerformClick()
                                                                                     End Sub)
                                                    f.Button1.PerformClick()
                                                    ' A second save for the same branch and type is
                                                    ' refused with the 已经存在分店编号 prompt, and Button2 then
                                                    ' closes the dialog.
                                                    Ui.OnShown(Of frmCommissSetEdit)(Sub(d)
                                                                                         d.Button1.PerformClick()
                                                                                         d.Button2.PerformClick()
                                                                                     End Sub)
                                                    f.Button1.PerformClick()
                                                    rows = Session.Rows(f.ListView2)
                                                    f.Button4.PerformClick()
                                                    Return True
                                                End Function)
                   Session.Main.售卡提成设置ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在分店编号 I01,类型为:信息金卡 的提成设置信息！", Ui.Messages)
                   ' One row after two adds shows that the refused duplicate left no row behind.
                   Assert.Equal(1, rows.Count)
                   ' Joins the two stored values with ||. The expected "3.00/10.00" shows they
                   ' come back with two decimals.
                   Assert.Equal("3.00/10.00", DataHost.Scalar("select SaleVal||'/'||CardVal from Commiss_Type where Chain_No = 'I01' and Type_Name = '信息金卡'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BasicDataEntriesOfEachTypeAreKept()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   ' Each add, edit or delete acts on the category selected in ListView1 and the
                   ' entry selected in ListView2.
                   Ui.OnShown(Of frmBasic)(Sub(f)
                                               SelectRow(f.ListView1, "付款方式")
                                               ' The third name repeats the first and produces the
                                               ' 已经存在项目 信息转账 prompt. Button2 is clicked only when
                                               ' the dialog is still visible after Button1, that
                                               ' is, only when the save was refused.
                                               For Each strName As String In {"信息转账", "信息汇票", "信息转账"}
                                                   Ui.OnShown(Of frmBasicEdit)(Sub(d)
                                                                                   d.TextBox2.Text = strName
                                                                                   d.Button1.PerformClick()
                                                                                   If d.Visible Then d.Button2.PerformClick()
                                                                               End Sub)
                                                   f.Button1.PerformClick()
                                               Next
                                               ' Renames 信息汇票 to 信息本票. This is why the captured
                                               ' rows must hold 信息本票 and no 信息汇票.
                                               SelectRow(f.ListView2, "信息汇票")
                                               Ui.OnShown(Of frmBasicEdit)(Sub(d)
                                                                               d.TextBox2.Text = "信息本票"
                                                                               d.Button1.PerformClick()
                                                                           End Sub)
                                               f.Button2.PerformClick()
                                               ' The 所属级别 category also takes a value in TextBox3.
                                               ' The entry is added and then deleted, and the
                                               ' Pmbasic_Inform count of zero shows the delete
                                               ' reached the table.
                                               SelectRow(f.ListView1, "所属级别")
                                               Ui.OnShown(Of frmBasicEdit)(Sub(d)
                                                                               d.TextBox2.Text = "信息一级" : d.TextBox3.Text = "0.05"
                                                                               d.Button1.PerformClick()
                                                                           End Sub)
                                               f.Button1.PerformClick()
                                               SelectRow(f.ListView2, "信息一级")
                                               f.Button3.PerformClick()
                                               ' 付款方式 is selected again so that the rows captured
                                               ' next belong to that category and not to 所属级别.
                                               SelectRow(f.ListView1, "付款方式")
                                               rows = Session.Rows(f.ListView2)
                                               f.Button4.PerformClick()
                                           End Sub)
                   Session.Main.基础信息设置ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在项目 信息转账 的信息！", Ui.Messages)
                   Assert.Contains(rows, Function(r) r(0) = "信息转账")
                   Assert.Contains(rows, Function(r) r(0) = "信息本票")
                   Assert.DoesNotContain(rows, Function(r) r(0) = "信息汇票")
                   Assert.Equal("0", DataHost.Scalar("select count(*) from Pmbasic_Inform where Item_Value = '信息一级'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemTypesOfABranchAreKeptAndOnlyEmptyOnesDeleted()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   Ui.OnShown(Of frmItemType)(Sub(f)
                                                  ' Item types are typed into TextBox1 on the form
                                                  ' itself, with no dialog. The third name repeats the
                                                  ' first and yields the 已经存在项目类型 prompt.
                                                  For Each strName As String In {"信息饮料", "信息香烟", "信息饮料"}
                                                      f.TextBox1.Text = strName
                                                      f.Button1.PerformClick()
                                                  Next
                                                  ' Button2 renames the selected 信息香烟 to the text now
                                                  ' in TextBox1.
                                                  SelectRow(f.ListView2, "信息香烟")
                                                  f.TextBox1.Text = "信息酒水"
                                                  f.Button2.PerformClick()
                                                  ' 信息小吃 still holds item 9101 from the test data, so
                                                  ' its delete is refused with the 中还有项目信息 prompt.
                                                  ' 信息饮料 has no items, so it is removed.
                                                  SelectRow(f.ListView2, "信息小吃")
                                                  f.Button3.PerformClick()
                                                  SelectRow(f.ListView2, "信息饮料")
                                                  f.Button3.PerformClick()
                                                  rows = Session.Rows(f.ListView2)
                                                  f.Button4.PerformClick()
                                              End Sub)
                   Session.Main.项目类型设置ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在项目类型 信息饮料 的信息！", Ui.Messages)
                   Assert.Contains("项目类型 信息小吃 中还有项目信息,不能删除！", Ui.Messages)
                   ' Keeps only this test's types, joins each name and branch as "name@branch" and
                   ' sorts them ordinally. 小 (U+5C0F) sorts before 酒 (U+9152), so 信息小吃@001 comes
                   ' first whatever the culture.
                   Dim mine As String() = rows.Where(Function(r) r(0).StartsWith("信息")).Select(Function(r) r(0) & "@" & r(1)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
                   Assert.Equal({"信息小吃@001", "信息酒水@001"}, mine)
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemsOfATypeGetNumbersAndSpellCodes()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   Ui.OnShown(Of frmItemList)(Sub(f)
                                                  ' Items are added to the type selected in ListView2,
                                                  ' here 信息小吃, which already holds 9101.
                                                  SelectRow(f.ListView2, "信息小吃")
                                                  ' With automatic numbering off, the typed numbers
                                                  ' are used. The third entry reuses 9102 and is
                                                  ' refused with 已经存在项目编号 9102, and Button2 closes the
                                                  ' dialog only when it is still open.
                                                  main_ParamList.m_blnItemAddAutoItemNo = False
                                                  For Each strItem As String In {"9102|信息可乐|5", "9103|信息雪碧|6", "9102|信息果汁|7"}
                                                      ' Each entry is "number|name|price", split into the
                                                      ' three fields typed below.
                                                      Dim a As String() = strItem.Split("|"c)
                                                      Ui.OnShown(Of frmItemListEdit)(Sub(d)
                                                                                         d.TextBox2.Text = a(0) : d.TextBox3.Text = a(1) : d.TextBox7.Text = a(2)
                                                                                         d.Button1.PerformClick()
                                                                                         If d.Visible Then d.Button2.PerformClick()
                                                                                     End Sub)
                                                      f.Button1.PerformClick()
                                                  Next
                                                  ' With automatic numbering on and no number typed,
                                                  ' the new item gets 9104, the next number after
                                                  ' 9101–9103. It is checked as rows(3), with unit 杯
                                                  ' and price 7.00.
                                                  main_ParamList.m_blnItemAddAutoItemNo = True
                                                  Ui.OnShown(Of frmItemListEdit)(Sub(d)
                                                                                     d.TextBox3.Text = "信息果汁" : d.TextBox7.Text = "7" : d.TextBox5.Text = "杯"
                                                                                     d.Button1.PerformClick()
                                                                                 End Sub)
                                                  f.Button1.PerformClick()
                                                  ' Edits 9103, the third row. The 5 typed into
                                                  ' TextBox8 is expected as 5.00 in that row's fifth
                                                  ' cell.
                                                  SelectRow(f.ListView1, "9103")
                                                  Ui.OnShown(Of frmItemListEdit)(Sub(d)
                                                                                     d.TextBox8.Text = "5"
                                                                                     d.Button1.PerformClick()
                                                                                 End Sub)
                                                  f.Button2.PerformClick()
                                                  rows = Session.Rows(f.ListView1)
                                                  f.Button4.PerformClick()
                                              End Sub)
                   Session.Main.项目信息设置ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在项目编号 9102 的信息！", Ui.Messages)
                   ' The numbers come back in ascending order, so the later asserts can reach rows
                   ' by position.
                   Assert.Equal({"9101", "9102", "9103", "9104"}, rows.Select(Function(r) r(0)).ToArray())
                   Assert.Equal({"9104", "信息果汁", "杯", "7.00"}, rows(3).Take(4).ToArray())
                   Assert.Equal("5.00", rows(2)(4))
                   ' The spell code of 信息可乐 is stored as the initials of its pinyin, xin xi ke le,
                   ' which gives XXKL.
                   Assert.Equal("XXKL", DataHost.Scalar("select Item_Spell from Item_List where Item_No = '9102'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MarketersOfABranchAreKept()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   Ui.OnShown(Of frmSeller)(Sub(f)
                                                ' The repeated 信息小王 is refused with 已经存在项目. Button2
                                                ' is clicked only when the dialog is still open
                                                ' after the save.
                                                For Each strName As String In {"信息小王", "信息小李", "信息小王"}
                                                    Ui.OnShown(Of frmSellerEdit)(Sub(d)
                                                                                     d.TextBox2.Text = strName
                                                                                     d.Button1.PerformClick()
                                                                                     If d.Visible Then d.Button2.PerformClick()
                                                                                 End Sub)
                                                    f.Button1.PerformClick()
                                                Next
                                                ' Button3 deletes the selected 信息小李, which must then
                                                ' be missing from the captured rows.
                                                SelectRow(f.ListView2, "信息小李")
                                                f.Button3.PerformClick()
                                                rows = Session.Rows(f.ListView2)
                                                f.Button4.PerformClick()
                                            End Sub)
                   Session.Main.营销员设置ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在项目 信息小王 的信息！", Ui.Messages)
                   ' The whole row is compared: the name and the branch 001 it was added under.
                   Assert.Equal({"信息小王", "001"}, rows.First(Function(r) r(0) = "信息小王"))
                   Assert.DoesNotContain(rows, Function(r) r(0) = "信息小李")
               End Sub)
    End Sub

    <Fact>
    Public Sub PointsRedemptionItemsAreKept()
        Ui.Run(Sub()
                   Start()
                   Dim rows As List(Of String()) = Nothing
                   Dim shown As String() = Nothing
                   Ui.OnShown(Of frmIntegralItem)(Sub(f)
                                                      ' Pumps before the first add, as the commission test
                                                      ' does after its combo changes.
                                                      Ui.Pump(200)
                                                      ' Each entry is "name|points|branch|room type".
                                                      ' Split keeps empty fields, so "信息早餐券|200||" still
                                                      ' yields four parts with a(3) empty. An empty branch
                                                      ' part leaves ComboBox1 unchanged. The third entry
                                                      ' repeats 信息免费房 and is refused.
                                                      For Each strItem As String In {"信息免费房|1000|I01|信息大床房", "信息早餐券|200||", "信息免费房|900|I01|"}
                                                          Dim a As String() = strItem.Split("|"c)
                                                          Ui.OnShown(Of frmIntegralItemEdit)(Sub(d)
                                                                                                 d.TextBox1.Text = a(0) : d.TextBox2.Text = a(1)
                                                                                                 If a(2) <> "" Then d.ComboBox1.Text = "I01|信息一店"
                                                                                                 d.ComboBox2.Text = a(3)
                                                                                                 d.Button1.PerformClick()
                                                                                                 If d.Visible Then d.Button2.PerformClick()
                                                                                             End Sub)
                                                          f.Button1.PerformClick()
                                                      Next
                                                      SelectRow(f.ListView1, "信息免费房")
                                                      Ui.OnShown(Of frmIntegralItemEdit)(Sub(d)
                                                                                             ' Read as the dialog opens, before anything is
                                                                                             ' changed, to check that the stored record loads
                                                                                             ' back: the branch as "I01|信息一店" and the points as
                                                                                             ' 1000.00.
                                                                                             shown = {d.ComboBox1.Text, d.TextBox1.Text, d.TextBox2.Text, d.TextBox3.Text, d.ComboBox2.Text}
                                                                                             ' Raising the points to 1100 and adding the note
                                                                                             ' 信息含早 must leave the room type and the branch
                                                                                             ' unchanged, as the checked list row shows.
                                                                                             d.TextBox2.Text = "1100" : d.TextBox4.Text = "信息含早"
                                                                                             d.Button1.PerformClick()
                                                                                             If d.Visible Then d.Button2.PerformClick()
                                                                                         End Sub)
                                                      f.Button2.PerformClick()
                                                      rows = Session.Rows(f.ListView1)
                                                      ' Button5 closes the form, ending the handler.
                                                      f.Button5.PerformClick()
                                                  End Sub)
                   Session.Main.A积分兑换项目ToolStripMenuItem.PerformClick()

                   Assert.Contains("已经存在兑换项目 信息免费房 的信息！", Ui.Messages)
                   Assert.Equal({"I01|信息一店", "信息免费房", "1000.00", "1", "信息大床房"}, shown)
                   Assert.Equal({"信息免费房", "1100.00", "信息大床房", "1", "信息含早", "I01"}, rows.First(Function(r) r(0) = "信息免费房"))
                   Assert.Equal({"信息早餐券", "200.00"}, rows.First(Function(r) r(0) = "信息早餐券").Take(2).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub TopUpSchemesKeepFixedTiersWithTheirGiftVouchers()
        Ui.Run(Sub()
                   Start()
                   Dim f As frmVIPPayForCase = OpenChild(Of frmVIPPayForCase)(Session.Main.B充值方案设置ToolStripMenuItem)
                   ' Both passes create the same scheme name, so the second is refused with the
                   ' 已经存在充值方案名称 prompt. In this dialog Button2 saves and Button1 closes, the
                   ' reverse of the other edit dialogs.
                   For Each strName As String In {"信息充值方案", "信息充值方案"}
                       Ui.OnShown(Of frmVIPPayForCaseEdit)(Sub(d)
                                                               ' Radio3 picks the mode listed as 模式C. One tier,
                                                               ' 1000 paid with 200 free, is added through ButtonC1
                                                               ' before saving.
                                                               d.TextBox1.Text = strName : d.Radio3.Checked = True
                                                               Ui.OnShown(Of frmVIPPayForCaseItem)(Sub(x)
                                                                                                       x.TextBox1.Text = "1000" : x.TextBox2.Text = "200" : x.TextBox3.Text = "50"
                                                                                                       x.Button1.PerformClick()
                                                                                                   End Sub)
                                                               d.ButtonC1.PerformClick()
                                                               d.Button2.PerformClick()
                                                               If d.Visible Then d.Button1.PerformClick()
                                                           End Sub)
                       f.Button1.PerformClick()
                   Next
                   SelectRow(f.ListView1, "信息充值方案")
                   ' Starts as True, so Assert.False passes only if the item handler really ran
                   ' and read False.
                   Dim blnNewTierVouchers As Boolean = True
                   Dim vouchers As List(Of String()) = Nothing
                   Ui.OnShown(Of frmVIPPayForCaseEdit)(Sub(d)
                                                           Ui.OnShown(Of frmVIPPayForCaseItem)(Sub(x)
                                                                                                   ' Records whether vouchers can be attached to a tier
                                                                                                   ' that is still being created. The test expects that
                                                                                                   ' they cannot.
                                                                                                   blnNewTierVouchers = x.ButtonS1.Enabled
                                                                                                   x.TextBox1.Text = "500" : x.TextBox2.Text = "50"
                                                                                                   x.Button1.PerformClick()
                                                                                               End Sub)
                                                           ' ButtonC1 adds the 500/50 tier. ButtonC2 later
                                                           ' edits the 1000 tier selected in between.
                                                           d.ButtonC1.PerformClick()
                                                           SelectRow(d.ListView1, "1000")
                                                           Ui.OnShown(Of frmVIPPayForCaseItem)(Sub(x)
                                                                                                   ' Nested dialogs: ButtonS1 opens the voucher line,
                                                                                                   ' whose Button3 opens the voucher type list. 信息代金券
                                                                                                   ' is picked there, and 3 vouchers per top-up are
                                                                                                   ' saved with Button2.
                                                                                                   Ui.OnShown(Of frmVIPPayForCaseItemSub)(Sub(s)
                                                                                                                                              Ui.OnShown(Of frmVoucherTypeList)(Sub(v)
                                                                                                                                                                                    SelectRow(v.ListView1, "信息代金券")
                                                                                                                                                                                    v.Button2.PerformClick()
                                                                                                                                                                                End Sub)
                                                                                                                                              s.Button3.PerformClick()
                                                                                                                                              s.TextBoxS3.Text = "3"
                                                                                                                                              s.Button2.PerformClick()
                                                                                                                                          End Sub)
                                                                                                   x.ButtonS1.PerformClick()
                                                                                                   ' Read before this tier's free amount is raised from
                                                                                                   ' 200 to 250.
                                                                                                   vouchers = Session.Rows(x.ListView1)
                                                                                                   x.TextBox2.Text = "250"
                                                                                                   x.Button1.PerformClick()
                                                                                               End Sub)
                                                           d.ButtonC2.PerformClick()
                                                           ' Button2 saves the whole scheme with both tiers and
                                                           ' the voucher line.
                                                           d.Button2.PerformClick()
                                                       End Sub)
                   f.Button2.PerformClick()

                   Assert.Contains("已经存在充值方案名称 信息充值方案 的信息！", Ui.Messages)
                   Assert.Equal({"信息充值方案", "模式C"}, Row(f.ListView1, "信息充值方案").Take(2).ToArray())
                   Assert.False(blnNewTierVouchers)
                   ' Exactly one voucher line is expected: 信息代金券 with the cells shown, branch 所有
                   ' and a count of 3.
                   Assert.Equal({"信息代金券", "20", "30", "所有", "3"}, vouchers.Single())
                   ' Subquery for the scheme's ListNo, used by both database checks.
                   Dim strCase As String = "(select ListNo from VIP_PayForCase where CaseName = '信息充值方案')"
                   ' Tiers are ordered by amount paid: first the later 500/50 tier, then the 1000
                   ' tier whose free amount is now 250.
                   Assert.Equal("500.00/50.00;1000.00/250.00", DataHost.Scalar("select string_agg(ItemPayVal||'/'||ItemFreeVal, ';' order by ItemPayVal) from VIP_PayForCaseItem where CListNo = " & strCase))
                   ' The voucher line is linked to the 1000 tier through SListNo and keeps its
                   ' count of 3.
                   Assert.Equal("1000.00/3", DataHost.Scalar("select b.ItemPayVal||'/'||a.Send_VoucherCount from VIP_PayForCaseItemSub a join VIP_PayForCaseItem b on b.ListNo = a.SListNo where b.CListNo = " & strCase))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsTemplatesAreKept()
        Ui.Run(Sub()
                   Start()
                   Dim f As frmSMSModulList = OpenChild(Of frmSMSModulList)(Session.Main.C短信模板设置ToolStripMenuItem)
                   ' The third name repeats the first and is refused with 已经存在名称的为. Button2 is
                   ' clicked only when the dialog stays open.
                   For Each strName As String In {"信息会员通知", "信息会员提醒", "信息会员通知"}
                       Ui.OnShown(Of frmSMSModulEdit)(Sub(d)
                                                          ' Every pass uses the same type and body and ticks
                                                          ' CheckBox1, which the list shows as √.
                                                          d.TextBox1.Text = strName : d.ComboBox1.Text = "会员短信" : d.TextBox2.Text = "尊敬的[%会员名称%]" : d.CheckBox1.Checked = True
                                                          d.Button1.PerformClick()
                                                          If d.Visible Then d.Button2.PerformClick()
                                                      End Sub)
                       f.Button1.PerformClick()
                   Next
                   SelectRow(f.ListView1, "信息会员通知")
                   ' Editing the selected template's body must leave its type and its ticked flag
                   ' as they were.
                   Ui.OnShown(Of frmSMSModulEdit)(Sub(d)
                                                      d.TextBox2.Text = "尊敬的[%会员名称%],欢迎光临"
                                                      d.Button1.PerformClick()
                                                  End Sub)
                   f.Button2.PerformClick()
                   ' Button3 deletes 信息会员提醒, and Row then returns Nothing for it.
                   SelectRow(f.ListView1, "信息会员提醒")
                   f.Button3.PerformClick()

                   Assert.Contains("已经存在名称的为 信息会员通知 的模板信息！", Ui.Messages)
                   Assert.Equal({"信息会员通知", "会员短信", "√", "尊敬的[%会员名称%],欢迎光临"}, Row(f.ListView1, "信息会员通知"))
                   Assert.Null(Row(f.ListView1, "信息会员提醒"))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsToChosenMembersIsQueued()
        Ui.Run(Sub()
                   Start()
                   Dim f As frmReportSMSSendDoc = OpenChild(Of frmReportSMSSendDoc)(Session.Main.ToolStripMenuItem28)
                   ' Member picker: searches on "信息", which the three test members' names start
                   ' with. Button4 and then Button2 take the result into ListView1.
                   Ui.OnShown(Of frmVipItemSelList)(Sub(d)
                                                        d.TextBox1.Text = "信息"
                                                        d.Button1.PerformClick()
                                                        d.Button4.PerformClick()
                                                        d.Button2.PerformClick()
                                                    End Sub)
                   f.Button1.PerformClick()
                   ' The birthday template fills each text with the member's name and number.
                   f.ComboBox1.Text = "信息生日祝福"
                   ' With SMS turned off, Button3 only shows the 系统没有启用短信功能 prompt. SMS is then
                   ' turned on with the suffix 【信息】, which every queued text must end with.
                   main_ParamList.m_blnSMS_UseFlg = False
                   f.Button3.PerformClick()
                   Assert.Contains("系统没有启用短信功能,请在系统信息中设置！", Ui.Messages)
                   main_ParamList.m_blnSMS_UseFlg = True
                   main_ParamList.m_strSMS_Suffix = "【信息】"
                   f.Button3.PerformClick()

                   ' After sending, ListView1 holds a single row: 信息王五 (IS003), whose fourth cell
                   ' is empty.
                   Assert.Equal({"1", "信息王五", "IS003", "", "信息金卡"}, Session.Rows(f.ListView1).Single())
                   ' Keeps the queued rows of the test members (cell 6 starts with IS) and joins
                   ' state, phone, text, member number and name. The sort puts IS001 before IS002.
                   Dim queued As String() = Session.Rows(f.ListView2).Where(Function(r) r(6).StartsWith("IS")).Select(Function(r) r(1) & "|" & r(2) & "|" & r(5) & "|" & r(6)).OrderBy(Function(x) x).ToArray()
                   ' Each text is the template filled in with the member's name and number,
                   ' followed by the suffix.
                   Assert.Equal({"未发|13900000001|信息张三您好,祝生日快乐!会员号IS001【信息】|IS001|信息张三",
                                 "未发|13900000002|信息李四您好,祝生日快乐!会员号IS002【信息】|IS002|信息李四"}, queued)
                   ' Checks the stored queue: state 0 and a count of 1 for IS001 and IS002, each
                   ' with its own account number.
                   Assert.Equal("IS001/IA001,IS002/IA002", DataHost.Scalar("select string_agg(VIP_SubNo || '/' || SMS_AcconutNo, ',' order by VIP_SubNo) from Web_SMS_Item where SMS_State = 0 and VIP_SubNo in ('IS001', 'IS002') and SMS_Count = 1"))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EVoucherTypesAndVouchersGivenToMembers()
        Ui.Run(Sub()
                   Start()
                   Dim f As frmVoucherList = OpenChild(Of frmVoucherList)(Session.Main.电子券管理ToolStripMenuItem)
                   ' The branch filter is set to <所有> before any types are added.
                   f.ComboBox3.Text = "<所有>" : Ui.Pump(200)
                   ' Each entry is "name|face value|branch". The branch is everything from a(2)
                   ' on, so "I01|信息一店" keeps its pipe: IndexOf finds "I01" and Substring returns
                   ' "I01|信息一店". The zero-value entry is refused with 请输入电子券面额 and never appears
                   ' in the list.
                   For Each strType As String In {"信息十元券|10|<所有>", "信息五十元券|50|I01|信息一店", "信息零元券|0|<所有>"}
                       Dim a As String() = strType.Split("|"c)
                       f.TextBoxA1.Text = a(0) : f.TextBoxA2.Text = a(1) : f.TextBoxA3.Text = "30"
                       f.ComboBoxA1.Text = strType.Substring(strType.IndexOf(a(2)))
                       f.Button1.PerformClick()
                   Next
                   ' Tab 1 gives vouchers to members. Its fields and buttons are used under the
                   ' same names as on tab 0.
                   f.TabControl1.SelectedIndex = 1 : Ui.Pump(100)
                   ' IS404 is not a member and gets the 不存在 prompt. IS001 gets 2 of 信息十元券, chosen
                   ' by the combo item that contains "|信息十元券|".
                   For Each strSubNo As String In {"IS001", "IS404"}
                       f.TextBoxB1.Text = strSubNo
                       f.ComboBoxB1.Text = f.ComboBoxB1.Items.Cast(Of String).First(Function(x) x.Contains("|信息十元券|"))
                       f.TextBoxB2.Text = "2"
                       f.Button1.PerformClick()
                   Next
                   ' Selects by the first cell of IS001's first voucher row. ComboBoxB2 index 1
                   ' with Button2 then changes its state, so one voucher shows 已使用 and the other
                   ' 未使用.
                   SelectRow(f.ListView2, Session.Rows(f.ListView2).First(Function(r) r(3) = "IS001")(0))
                   f.ComboBoxB2.SelectedIndex = 1
                   f.Button2.PerformClick()
                   f.TabControl1.SelectedIndex = 0 : Ui.Pump(100)
                   ' Back on tab 0, deleting 信息十元券 is refused because vouchers of that type were
                   ' given to a member.
                   SelectRow(f.ListView1, "信息十元券")
                   f.Button3.PerformClick()

                   Assert.Contains("请输入电子券面额！", Ui.Messages)
                   Assert.Contains("会员号 IS404 不存在！", Ui.Messages)
                   Assert.Contains("电子券 信息十元券 已用于充值方案或已发放给会员,不能删除！", Ui.Messages)
                   Assert.Equal({"信息五十元券", "50", "30", "I01"}, Row(f.ListView1, "信息五十元券").Take(4).ToArray())
                   ' The branch <所有> is shown as 所有 in the type list.
                   Assert.Equal({"信息十元券", "10", "30", "所有"}, Row(f.ListView1, "信息十元券").Take(4).ToArray())
                   Assert.Null(Row(f.ListView1, "信息零元券"))
                   ' Builds "type|value|member name|end date|state" for each of IS001's vouchers,
                   ' in list order.
                   Dim mine = Session.Rows(f.ListView2).Where(Function(r) r(3) = "IS001").Select(Function(r) r(1) & "|" & r(2) & "|" & r(4) & "|" & r(6) & "|" & r(7)).ToArray()
                   ' The end date is today plus the 30-day validity typed into TextBoxA3,
                   ' formatted as yyyy-MM-dd.
                   Dim strEnd As String = Today.AddDays(30).ToString("yyyy-MM-dd")
                   Assert.Equal({"信息十元券|10|信息张三|" & strEnd & "|已使用", "信息十元券|10|信息张三|" & strEnd & "|未使用"}, mine)
                   f.Close()
               End Sub)
    End Sub
End Class
