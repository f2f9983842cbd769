''' <summary>
''' 会员管理 > 1.会员信息管理 (toolbar 会员管理) and 5.会员生日查询, each job
''' from its menu item behind the licence check. Data: tests/data/member.sql (branches M01 and M02,
''' member types M金卡/M银卡/M铜卡, salesmen M营销甲/乙, accounts MA001-MA005 and MA009 with cards MS001-MS009).
''' </summary>
Public Class MemberTests

    ''' <summary>Opens 会员信息管理 by the menu item (or toolbar button) and lists branch M01.</summary>
    Private Shared Function OpenItems(Optional ByVal itemName As String = "会员信息管理ToolStripMenuItem") As frmVipItem
        ' Up to 100 rounds are tried until the item form exists and ComboBox2 holds more than one
        ' entry, so the branch choice below is not made against an unfilled form. It then lists
        ' branch M01 with Button6, and clearing the messages leaves each test starting with none.
        Session.Start()
        Session.ClickMenu(itemName)
        Dim f As frmVipItem = Nothing
        For i As Integer = 1 To 100
            Ui.Pump(100)
            f = Session.OpenForm(Of frmVipItem)()
            If f IsNot Nothing AndAlso f.ComboBox2.Items.Count > 1 Then Exit For
        Next
        f.ComboBox1.Text = "M01|会员一店"
        f.Button6.PerformClick()
        Ui.Messages.Clear()
        Return f
    End Function

    ''' <summary>The first column of each row but the total row.</summary>
    Private Shared Function Keys(ByVal lv As ListView, Optional ByVal column As Integer = 0) As String()
        ' Any row whose first cell is 合计: is the total row and is dropped, so results hold data
        ' rows only. On ListView2, column 1 holds the card number and column 0 holds the account.
        Return Session.Rows(lv).Where(Function(r) r(0) <> "合计:").Select(Function(r) r(column)).ToArray()
    End Function

    Private Shared Function Row(ByVal lv As ListView, ByVal first As String, Optional ByVal column As Integer = 0) As String()
        ' This returns Nothing when no row matches, so a caller that indexes the result fails with
        ' an exception instead of a false assertion.
        Return Session.Rows(lv).FirstOrDefault(Function(r) r(column) = first)
    End Function

    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal first As String, Optional ByVal column As Integer = 0)
        ' Selected is set on every item, so an earlier selection is cleared. A key that matches no
        ' cell, such as an empty string here, leaves nothing selected.
        For Each it As ListViewItem In lv.Items
            it.Selected = (it.SubItems(column).Text = first)
        Next
    End Sub

    Private Shared Function Sorted(ByVal values As IEnumerable(Of String)) As String()
        ' Ordinal ordering lets the assertion ignore both the listing's own row order and the
        ' current culture.
        Return values.OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub AccountIsRegisteredRefusedTwiceUnderOneNumberAndEdited()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' Branch <所有> with search text M孙 narrows the list to the account this test
                   ' creates, so Keys returns exactly one number.
                   f.ComboBox1.Text = "<所有>"
                   f.TextBox1.Text = "M孙"
                   Ui.OnShown(Of frmVipMainEdit)(Sub(d)
                                                     ' The first save reuses MA001, which already exists,
                                                     ' and is refused with one message. Changing only the
                                                     ' number to MA061 lets the second save register the
                                                     ' account with card MS061.
                                                     d.TextBox1.Text = "MA001" : d.TextBox2.Text = "M孙六" : d.ComboBox1.Text = "M金卡"
                                                     d.TextBox4.Text = "13700000061" : d.TextBox8.Text = "MS061"
                                                     d.Button1.PerformClick()
                                                     d.TextBox1.Text = "MA061"
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.Button1.PerformClick()
                   Assert.Equal({"MA061"}, Keys(f.ListView1))
                   SelectRow(f.ListView1, "MA061")
                   Dim card As String = Nothing
                   Ui.OnShown(Of frmVipMainEdit)(Sub(d)
                                                     ' On edit, the card box shows MS061 disabled, so the
                                                     ' card number cannot change. Only the holder name on
                                                     ' the account is changed, to M孙七.
                                                     card = d.TextBox8.Text & "|" & d.TextBox8.Enabled
                                                     d.TextBox2.Text = "M孙七"
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.Button2.PerformClick()

                   Assert.Equal({"会员账户编号 MA001 已经存在,请重新输入！"}, Ui.Messages)
                   Assert.Equal("MS061|False", card)
                   ' Columns 0, 1, 3 and 11 of the row carry the number, name, type and chain.
                   ' Chain 001 is the chain of the logged-in session.
                   Assert.Equal({"MA061", "M孙七", "M金卡", "001"}, {0, 1, 3, 11}.Select(Function(i) Row(f.ListView1, "MA061")(i)).ToArray())
                   ' The join shows that the account name changed while the card kept the holder
                   ' name it was given at registration.
                   Assert.Equal("M孙七/MS061/M孙六", DataHost.Scalar("select m.VIP_Name || '/' || i.Sub_No || '/' || i.Sub_Name from VIP_Main m join VIP_Item i on i.VIP_No = m.VIP_No where m.VIP_No = 'MA061'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CardIsEditedAndOpensItsAccount()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' Tab 1 is the card list, and Button6 must be clicked again to fill ListView2
                   ' for it.
                   f.TabControl1.SelectedIndex = 1
                   f.Button6.PerformClick()
                   SelectRow(f.ListView2, "MS007", 1)
                   Dim shown As String = Nothing, account As String = Nothing
                   Ui.OnShown(Of frmVipItemEdit)(Sub(d)
                                                     ' The card dialog is captured first. Button3 opens
                                                     ' the account dialog of the card, which is read and
                                                     ' closed with Button2. Saving with an empty holder
                                                     ' name is refused once before the real edit is
                                                     ' saved.
                                                     shown = d.TextBox1.Text & "|" & d.TextBox2.Text & "|" & d.TextBox3.Text & "|" & d.ComboBox2.Text
                                                     Ui.OnShown(Of frmVipMainEdit)(Sub(m)
                                                                                       account = m.TextBox1.Text & "|" & m.TextBox2.Text
                                                                                       m.Button2.PerformClick()
                                                                                   End Sub)
                                                     d.Button3.PerformClick()
                                                     d.TextBox3.Text = ""
                                                     d.Button1.PerformClick()
                                                     d.TextBox3.Text = "M李晓二" : d.TextBox7.Text = "13700000077"
                                                     d.TextBox12.Text = "会员路7号" : d.TextBox10.Text = "30"
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.Button2.PerformClick()

                   ' With the card tab chosen, Button2 reads 编辑会员卡, and clicking it edited the
                   ' selected card MS007 of account MA002.
                   Assert.Equal("编辑会员卡", f.Button2.Text)
                   Assert.Equal("MA002|MS007|M李小二|男", shown)
                   Assert.Equal("MA002|M李二", account)
                   Assert.Equal({"请输入持卡人姓名！"}, Ui.Messages)
                   Assert.Equal({"MA002", "MS007", "M李晓二"}, Row(f.ListView2, "MS007", 1).Take(3).ToArray())
                   ' The deposit of 30 comes back from the database with two decimals, as 30.00.
                   Assert.Equal("13700000077/会员路7号/30.00", DataHost.Scalar("select Sub_TelNo || '/' || Sub_Addres || '/' || Card_Deposit from VIP_Item where Sub_No = 'MS007'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickRegistrationMakesAccountAndFirstCardFromTheToolbar()
        Ui.Run(Sub()
                   ' ToolStripButton2 opens the same item form as the menu item. Button10 on that
                   ' form opens the quick registration dialog, whose caption is checked.
                   Dim f As frmVipItem = OpenItems("ToolStripButton2")
                   f.ComboBox1.Text = "<所有>"
                   f.TextBox1.Text = "M周"
                   Dim title As String = Nothing
                   Ui.OnShown(Of frmVIPNewEdit)(Sub(d)
                                                    title = d.Text
                                                    ' The first save uses phone 13700000001, which is
                                                    ' already on MA001, and is refused. With a new
                                                    ' number, the account MA062 and its first card MS062
                                                    ' are created together, along with the sex and
                                                    ' birthday of the card.
                                                    d.TextBox1.Text = "MA062" : d.TextBox2.Text = "M周八" : d.ComboBox1.Text = "M银卡"
                                                    d.TextBox4.Text = "13700000001" : d.TextBox8.Text = "MS062" : d.ComboBox4.Text = "女"
                                                    d.DateTimePicker2.Value = New Date(1988, 3, 18) : d.DateTimePicker2.Checked = True
                                                    d.Button1.PerformClick()
                                                    d.TextBox4.Text = "13700000062"
                                                    d.Button1.PerformClick()
                                                End Sub)
                   f.Button10.PerformClick()

                   Assert.Equal("快速登记会员", title)
                   Assert.Equal({"手机号码 13700000001 已经登记在会员账户 MA001 下！"}, Ui.Messages)
                   Assert.Equal({"MA062"}, Keys(f.ListView1))
                   ' The state 在册 and the chain 001 are stored without being entered in the
                   ' dialog, and the phone is the one from the second attempt.
                   Assert.Equal("M周八/M银卡/在册/001/13700000062", DataHost.Scalar("select VIP_Name || '/' || VIP_Type || '/' || VIP_State || '/' || Chain_No || '/' || VIP_TelNo from VIP_Main where VIP_No = 'MA062'"))
                   Assert.Equal("MA062/M周八/女/1988-03-18", DataHost.Scalar("select VIP_No || '/' || Sub_Name || '/' || Sub_Sex || '/' || to_char(Sub_Borth, 'YYYY-MM-DD') from VIP_Item where Sub_No = 'MS062'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CardSwipeFindsTheAccountOrTheCard()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' Card number input is switched on for this test and set back to False in
                   ' Finally, so later tests are not affected by it.
                   main_ParamList.m_DBblnCanInputVipNo = True
                   Try
                       Ui.OnShown(Of frmReadCard)(Sub(d)
                                                      ' The unknown card MS999 gives one message, and the
                                                      ' same dialog then takes MS002. On the account tab
                                                      ' the swipe lists the account MA001 that owns MS002.
                                                      d.TextBox1.Text = "MS999" : d.Button1.PerformClick()
                                                      d.TextBox1.Text = "MS002" : d.Button1.PerformClick()
                                                  End Sub)
                       f.Button8.PerformClick()
                       Assert.Equal({"MA001"}, Keys(f.ListView1))
                       f.TabControl1.SelectedIndex = 1
                       Ui.OnShown(Of frmReadCard)(Sub(d)
                                                      ' On the card tab the swipe lists the card itself,
                                                      ' MS003, in column 1.
                                                      d.TextBox1.Text = "MS003" : d.Button1.PerformClick()
                                                  End Sub)
                       f.Button8.PerformClick()
                       Assert.Equal({"MS003"}, Keys(f.ListView2, 1))
                       ' Only the MS999 lookup produced a message, because the message list was
                       ' emptied when the form was opened.
                       Assert.Equal({"会员卡 MS999 不存在！"}, Ui.Messages)
                   Finally
                       main_ParamList.m_DBblnCanInputVipNo = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAnAccountTakesItsCardsAndEntries()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' An empty key selects no row, so the first delete only shows the choose-a-row
                   ' message, as Messages(0).
                   SelectRow(f.ListView1, "")
                   f.Button3.PerformClick()
                   ' The second delete asks for confirmation. Messages(1) starts with that
                   ' question, and MA009 then disappears from the list while MA001 stays.
                   SelectRow(f.ListView1, "MA009")
                   f.Button3.PerformClick()

                   Assert.Equal("请选择要删除的会员账户！", Ui.Messages(0))
                   Assert.StartsWith("确实要删除选择的会员账户信息吗？", Ui.Messages(1))
                   Assert.DoesNotContain("MA009", Keys(f.ListView1))
                   Assert.Contains("MA001", Keys(f.ListView1))
                   ' Each of the four tables holds nothing for MA009 after the delete. MA001 keeps
                   ' its two cards and one consumption entry, so only the chosen account's rows
                   ' go.
                   Assert.Equal("0/0/0/0", DataHost.Scalar("select (select count(*) from VIP_Main where VIP_No = 'MA009') || '/' || (select count(*) from VIP_Item where VIP_No = 'MA009') || '/' || (select count(*) from VIP_Consume_List where VIP_No = 'MA009') || '/' || (select count(*) from VIP_Integral_List where VIP_No = 'MA009')"))
                   Assert.Equal("2/1", DataHost.Scalar("select (select count(*) from VIP_Item where VIP_No = 'MA001') || '/' || (select count(*) from VIP_Consume_List where VIP_No = 'MA001')"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BulkMaintenanceCancelsOldAccountsAndTheListShowsIt()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   Dim listed As List(Of String()) = Nothing
                   Ui.OnShown(Of frmVIPAllSet)(Sub(d)
                                                   ' Branch M01, type M铜卡 and the cut-off date are set
                                                   ' with RadioButton2. Button2 fills ListView2 with
                                                   ' the matching accounts, which are captured before
                                                   ' Button3 and Button1 act on them.
                                                   d.ComboBox1.Text = "M01|会员一店" : d.ComboBox2.Text = "M铜卡"
                                                   d.RadioButton2.Checked = True
                                                   d.DateTimePicker1.Value = New Date(2023, 1, 1)
                                                   d.Button2.PerformClick()
                                                   listed = Session.Rows(d.ListView2)
                                                   d.Button3.PerformClick()
                                                   d.Button1.PerformClick()
                                               End Sub)
                   f.Button9.PerformClick()

                   ' Only MA005 with card MS006 matched, so only it becomes 注销. Column 9 of the
                   ' account list shows the new state after the dialog, while MA001 stays 在册.
                   Assert.Equal({"MA005|MS006|M钱五"}, listed.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2)).ToArray())
                   Assert.Equal("注销", DataHost.Scalar("select VIP_State from VIP_Main where VIP_No = 'MA005'"))
                   Assert.Equal("注销", Row(f.ListView1, "MA005")(9))
                   Assert.Equal("在册", Row(f.ListView1, "MA001")(9))
               End Sub)
    End Sub

    <Fact>
    Public Sub BulkClearPointsAsksForOneBranchWhenAllAreListed()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' m_blnIsAllChain lets <所有> be chosen as the branch, and Finally sets it back
                   ' to False.
                   main_ParamList.m_blnIsAllChain = True
                   Try
                       Ui.OnShown(Of frmVIPAllSet)(Sub(d)
                                                       ' With RadioButton1 the points adjustment needs one
                                                       ' branch. It is refused with a message, and no
                                                       ' VIP_Integral_List row is written under the chain
                                                       ' <所有>.
                                                       d.ComboBox1.Text = "<所有>" : d.ComboBox2.Text = "M铜卡"
                                                       d.RadioButton1.Checked = True
                                                       d.DateTimePicker1.Value = New Date(2023, 1, 1)
                                                       d.Button2.PerformClick()
                                                       d.Button3.PerformClick()
                                                       d.Button1.PerformClick()
                                                   End Sub)
                       f.Button9.PerformClick()
                   Finally
                       main_ParamList.m_blnIsAllChain = False
                   End Try

                   Assert.Contains("请选择要操作积分调整的分店！", Ui.Messages)
                   Assert.Equal("0", DataHost.Scalar("select count(*) from VIP_Integral_List where Chain_No = '<所有>'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ContextMenuOpensTheAccountReportsOfTheSelectedMember()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   SelectRow(f.ListView1, "MA001")
                   ' The consumption report opens for the selected account MA001. After switching
                   ' to the card tab and relisting, the dealings report opens for the selected
                   ' card MS003.
                   f.会员本地消费帐目明细表ToolStripMenuItem.PerformClick()
                   f.TabControl1.SelectedIndex = 1
                   f.Button6.PerformClick()
                   SelectRow(f.ListView2, "MS003", 1)
                   f.会员本地往来账目明细表ToolStripMenuItem.PerformClick()
                   Ui.Pump(300)

                   Dim consume As frmReportConsume = Session.OpenForm(Of frmReportConsume)()
                   Dim dubt As frmReportConsumeDubt = Session.OpenForm(Of frmReportConsumeDubt)()
                   ' Each report's TextBox1 carries the number chosen in the list, and both
                   ' reports are MDI children of the main form.
                   Assert.Equal("MA001", consume.TextBox1.Text)
                   Assert.Equal("MS003", dubt.TextBox1.Text)
                   Assert.Same(Session.Main, consume.MdiParent)
                   Assert.Same(Session.Main, dubt.MdiParent)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintSavesTheListStyleThatMakesItsHeadersSort()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   Dim title As String = Nothing
                   Try
                       Ui.OnShown(Of frmListViewPrintSet)(Sub(p)
                                                              ' The dialog gets the report title and ListView1
                                                              ' itself. CheckBox1 with Button7 saves the list
                                                              ' style, and Button5 closes the dialog.
                                                              title = p.m_strReportTitle & "|" & p.m_objListView.Name
                                                              p.CheckBox1.Checked = True
                                                              p.Button7.PerformClick()
                                                              p.Button5.PerformClick()
                                                          End Sub)
                       ' Before printing, the headers of ListView1 are not clickable. After the
                       ' saved style is applied, they are.
                       Assert.Equal(ColumnHeaderStyle.Nonclickable, f.ListView1.HeaderStyle)
                       f.Button4.PerformClick()
                       Assert.Equal("会员账户信息|ListView1", title)
                       Assert.Equal(ColumnHeaderStyle.Clickable, f.ListView1.HeaderStyle)

                       ' OnColumnClick is protected, so it is called by reflection as a header
                       ' click on column 1. The first click sorts that column in descending
                       ' current-culture order, and the second click reverses it.
                       Dim click As Reflection.MethodInfo = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       click.Invoke(f.ListView1, {New ColumnClickEventArgs(1)})
                       Dim first As String() = Keys(f.ListView1, 1)
                       click.Invoke(f.ListView1, {New ColumnClickEventArgs(1)})
                       Dim second As String() = Keys(f.ListView1, 1)
                       Assert.Equal(first.OrderByDescending(Function(x) x, StringComparer.CurrentCulture).ToArray(), first)
                       Assert.Equal(first.Reverse().ToArray(), second)
                   Finally
                       ' Clearing the saved style under frmVipItemListView1 leaves later tests
                       ' with unclickable headers, even when an assertion fails.
                       SaveReportConfig("frmVipItemListView1", "")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AccountFiltersBufferAndSortChoiceDecideTheRows()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   ' With branch M01 and every other filter at its default, MA004 is not listed
                   ' but MA002 is.
                   Assert.DoesNotContain("MA004", Keys(f.ListView1))
                   Assert.Contains("MA002", Keys(f.ListView1))
                   ' Each filter is set back to <所有> before the next one is tried, so each
                   ' assertion checks one filter alone: type, then card state 锁卡, then salesman.
                   f.ComboBox2.Text = "M金卡" : f.Button6.PerformClick()
                   Assert.Equal({"MA001", "MA003"}, Sorted(Keys(f.ListView1)))
                   f.ComboBox2.Text = "<所有>" : f.ComboBox3.Text = "锁卡" : f.Button6.PerformClick()
                   Assert.Equal({"MA003"}, Keys(f.ListView1))
                   f.ComboBox3.Text = "<所有>" : f.ComboBox4.Text = "M营销甲" : f.Button6.PerformClick()
                   Assert.Equal({"MA001", "MA003"}, Sorted(Keys(f.ListView1)))
                   ' Search text MS003 is a card number, and it lists the account that owns it,
                   ' MA002.
                   f.ComboBox4.Text = "<所有>" : f.TextBox1.Text = "MS003" : f.Button6.PerformClick()
                   Assert.Equal({"MA002"}, Keys(f.ListView1))
                   ' A one-month date window keeps only MA002.
                   f.TextBox1.Text = "" : f.DateTimePicker1.Value = New Date(2023, 2, 1) : f.DateTimePicker2.Value = New Date(2023, 3, 1)
                   f.Button6.PerformClick()
                   Assert.Equal({"MA002"}, Keys(f.ListView1))
                   ' The upper bound is pushed almost to the end of today so today's entries stay
                   ' in range. Choosing 账户余额 alone relists the rows without a Button6 click, with
                   ' MA002 first and the 合计: row last.
                   f.DateTimePicker1.Value = New Date(2001, 1, 1) : f.DateTimePicker2.Value = Today.AddHours(23.9999)
                   f.ComboBox5.Text = "账户余额"
                   Assert.Equal({"MA002", "MA001"}, Keys(f.ListView1).Take(2).ToArray())
                   Assert.Equal("合计:", Session.Rows(f.ListView1).Last()(0))
                   ' With NumericUpDown1 at 1, only one account row is left, the first in balance
                   ' order.
                   f.NumericUpDown1.Value = 1 : f.Button6.PerformClick()
                   Assert.Equal({"MA002"}, Keys(f.ListView1))
               End Sub)
    End Sub

    <Fact>
    Public Sub CardFiltersOnBirthdaySexAgeAndAbsence()
        Ui.Run(Sub()
                   Dim f As frmVipItem = OpenItems()
                   f.TabControl1.SelectedIndex = 1
                   ' A one-month birthday window gives MS001 and MS002. Adding sex 女 leaves MS002.
                   f.CheckBox1.Checked = True
                   f.DateTime1.Value = New Date(2000, 3, 1) : f.DateTime2.Value = New Date(2000, 3, 31)
                   f.Button6.PerformClick()
                   Assert.Equal({"MS001", "MS002"}, Sorted(Keys(f.ListView2, 1)))
                   f.ComboBox6.Text = "女" : f.Button6.PerformClick()
                   Assert.Equal({"MS002"}, Keys(f.ListView2, 1))
                   f.CheckBox1.Checked = False : f.ComboBox6.Text = "<所有>"
                   ' Birthday and sex are reset before the age range 15 to 50 is turned on, which
                   ' gives three cards.
                   f.CheckBox2.Checked = True : f.ComboBox7.Text = "15" : f.ComboBox8.Text = "50" : f.Button6.PerformClick()
                   Assert.Equal({"MS001", "MS002", "MS004"}, Sorted(Keys(f.ListView2, 1)))
                   f.CheckBox2.Checked = False
                   ' With the age range off, CheckBox3 with 30 in NumericUpDown2 gives MS001 and
                   ' MS003.
                   f.CheckBox3.Checked = True : f.NumericUpDown2.Value = 30 : f.Button6.PerformClick()
                   Assert.Equal({"MS001", "MS003"}, Sorted(Keys(f.ListView2, 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub BirthdayReportListsTheMembersBornInTheRange()
        Ui.Run(Sub()
                   Session.Start()
                   Session.ClickMenu("会员生日表ToolStripMenuItem")
                   Ui.Pump(300)
                   ' The report range lies in another year than the birthdays listed, so the rows
                   ' match on month and day.
                   Dim f As frmReportVIPBorth = Session.OpenForm(Of frmReportVIPBorth)()
                   f.ComboBox1.Text = "M01|会员一店"
                   f.DateTimePicker1.Value = New Date(2026, 3, 1) : f.DateTimePicker2.Value = New Date(2026, 3, 31)
                   f.Button1.PerformClick()
                   Dim rows As List(Of String()) = Session.Rows(f.ListView1)
                   f.ComboBox2.Text = "M银卡" : f.Button1.PerformClick()

                   ' Columns 0, 1, 2, 4 and 11 are trimmed and joined. The total row reads 2条 with
                   ' empty cells, and the M银卡 filter leaves the list with no rows at all, not even
                   ' a total.
                   Assert.Equal({"MA001|MS001|M张一|1990-03-05|M01|会员一店", "MA001|MS002|M张小一|1995-03-20|M01|会员一店", "合计:|2条|||"},
                                rows.Select(Function(r) String.Join("|", {0, 1, 2, 4, 11}.Select(Function(i) r(i).Trim()))).ToArray())
                   Assert.Empty(f.ListView1.Items)
               End Sub)
    End Sub

End Class
