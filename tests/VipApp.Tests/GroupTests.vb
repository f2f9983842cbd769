Imports System.Reflection

''' <summary>
''' The 集团查询 menu: branch reports of the hotel PMS figures, the live room board
''' and its bookings, the central booking list and the fund applications, on the branches G01/G02
''' of tests/data/group.sql.
''' </summary>
Public Class GroupTests
    ''' <summary>
    ''' The one test day of the branch data; Report and the analysis test query only this day, so
    ''' figures from other days stay out of the asserted totals.
    ''' </summary>
    Private Shared ReadOnly m_datDay As New Date(2024, 3, 15)

    ''' <summary>
    ''' Clicks the menu item named by its control name, then takes the form of type T from Session,
    ''' so each test gets the concrete form and can reach its controls by field name.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal item As String) As T
        Session.ClickMenu(item)
        Return Session.OpenForm(Of T)()
    End Function

    ''' <summary>Runs a branch report for G01 (on the test day where it has dates) and returns its rows.</summary>
    Private Shared Function Report(ByVal frm As Form) As List(Of String())
        ' Find with True also searches nested containers, so a report without dates just gets no
        ' pickers and the loop does nothing; the picker ending in 1 gets the day at midnight and
        ' the other gets 23.9999 hours later, 2024-03-15 23:59:59.64, so the range ends just
        ' before the next day.
        For Each dtp As DateTimePicker In frm.Controls.Find("DateTimePicker1", True).Concat(frm.Controls.Find("DateTimePicker2", True))
            dtp.Value = If(dtp.Name.EndsWith("1"), m_datDay, m_datDay.AddHours(23.9999))
        Next
        ' Every form passed to Report must have a ComboBox1, a Button1 and a ListView1, or the (0)
        ' index throws; the branch is chosen by its text in the form code|name.
        frm.Controls.Find("ComboBox1", True)(0).Text = "G01|集团一店"
        CType(frm.Controls.Find("Button1", True)(0), Button).PerformClick()
        ' Rows come back as string arrays indexed by column, so every assertion below depends on
        ' each report's column order.
        Return Session.Rows(CType(frm.Controls.Find("ListView1", True)(0), ListView))
    End Function

    <Fact>
    Public Sub BranchDayReportShowsTheNightAuditAndTheTopUps()
        Ui.Run(Sub()
                   Session.Start()
                   Dim rows = Report(Open(Of frmGPReportHotelDay)("分店营业日报表ToolStripMenuItem"))
                   ' The 散客 row must read 3.00, 40.00 and 100% in its columns 1, 2 and 5.
                   Assert.Contains(rows, Function(r) r(0) = "散客" AndAlso r(1) = "3.00" AndAlso r(2) = "40.00" AndAlso r(5) = "100%")
                   ' The average rate of the day weighted by rooms: (200*2 + 150*2) / 4.
                   Assert.Contains(rows, Function(r) r(0) = "合计:" AndAlso r(1) = "175 [  4]")
                   Assert.Contains(rows, Function(r) r(0) = "现金" AndAlso r(1) = "500.00" AndAlso r(2) = "50.00")
                   ' Only the first three cells of the report's last row are compared: the overall
                   ' 合计 row with 800.00 and 50.00.
                   Assert.Equal({"合计:", "800.00", "50.00"}, rows.Last().Take(3))
                   ' The last group (51) gets its 合计 row too.
                   Assert.Equal({"合计:", "1"}, rows(rows.FindIndex(Function(r) r(0) = "钟点房") + 1).Take(2))
                   ' A 房费 row of 160.00 must not appear in G01's report for the day.
                   Assert.DoesNotContain(rows, Function(r) r(0) = "房费" AndAlso r(1) = "160.00")
               End Sub)
    End Sub

    <Fact>
    Public Sub StayAccountsListTheRoomsAndTheirTotals()
        Ui.Run(Sub()
                   Session.Start()
                   Dim rows = Report(Open(Of frmGPReportSitedList)("住房账目统计表ToolStripMenuItem"))
                   ' Column 1 of the first four rows lists the two rooms, then the 已退房 and 合计:
                   ' rows, in that order.
                   Assert.Equal({"8102", "8201", "已退房", "合计:"}, rows.Take(4).Select(Function(r) r(1)))
                   ' Row 3 is the 合计: row; its cells 3, 4 and 7 carry the hourly count, the rented
                   ' count and 480.
                   Assert.Equal({"钟点房:1", "出租数:2", "480"}, {rows(3)(3), rows(3)(4), rows(3)(7)})
               End Sub)
    End Sub

    <Fact>
    Public Sub PayUpsOfTheBranch()
        Ui.Run(Sub()
                   Session.Start()
                   Dim rows = Report(Open(Of frmGPReportPayUpList)("总台交款记录表ToolStripMenuItem"))
                   ' The two pay-ups must come in this order by shift, 夜班 before 早班, in column 4.
                   Assert.Equal({"夜班", "早班"}, rows.Take(2).Select(Function(r) r(4)))
                   ' The third row is the summary: the count text in column 2 and the sum 2600 in
                   ' column 13.
                   Assert.Equal({"共 2 条", "2600"}, {rows(2)(2), rows(2)(13)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ReversalsOfTheBranch()
        Ui.Run(Sub()
                   Session.Start()
                   Dim rows = Report(Open(Of frmGPReportStrikeList)("冲账记录查询ToolStripMenuItem"))
                   ' Exactly two reversals exist for G01 on the test day; the first one's voucher,
                   ' item, amount -5 and reason are checked.
                   Assert.Equal(2, rows.Count)
                   Assert.Equal({"K0001", "电话费", "-5", "误入账"}, {rows(0)(1), rows(0)(3), rows(0)(8), rows(0)(11)})
               End Sub)
    End Sub

    <Fact>
    Public Sub RateChangesAboveAPrice()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmGPReportRoomPriceList)("房价更改记录表ToolStripMenuItem")
                   ' The compare combo and the price box narrow the list before Report runs the
                   ' query; with 大于> and 200, only K0002's change on 8201 from 280 to 320 remains.
                   frm.ComboBox2.Text = "大于>"
                   frm.TextBox2.Text = "200"
                   Dim rows = Report(frm)
                   Assert.Equal({"K0002|8201|280|320"}, rows.Select(Function(r) String.Join("|", r(1), r(2), r(4), r(5))))
               End Sub)
    End Sub

    <Fact>
    Public Sub RoomChangesFoundByTheirRemark()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmGPReportRoomChangedList)("宾客换房记录表ToolStripMenuItem")
                   ' The remark filter 升级 leaves one room change, from 8104 to 8201.
                   frm.TextBox1.Text = "升级"
                   Dim rows = Report(frm)
                   Assert.Equal({"李客人|8104|8201"}, rows.Select(Function(r) String.Join("|", r(2), r(3), r(5))))
               End Sub)
    End Sub

    <Fact>
    Public Sub RoomStatesCountedByStateAndType()
        Ui.Run(Sub()
                   Session.Start()
                   ' Only the first cell of each row matters here, since this report writes its
                   ' lines as text.
                   Dim texts = Report(Open(Of frmGPReportRoomState)("实时房态统计表ToolStripMenuItem")).Select(Function(r) r(0)).ToList()
                   ' Each state's share is of the branch's own rooms: 2 of G01's 5.
                   Dim i As Integer = texts.IndexOf("空净房: 2 间,总房数的 40%")
                   ' On failure the message lists every line, to show what the report wrote
                   ' instead.
                   Assert.True(i >= 0, String.Join(" / ", texts))
                   ' Under each state line comes an indented room-type count and then the room
                   ' numbers, each followed by a comma and a space.
                   Assert.Equal({"    标准间: 2 间", "        8101, 8104, "}, texts.Skip(i + 1).Take(2))
                   Assert.Contains(texts, Function(t) t.StartsWith("预订房: 1 间"))
                   ' Room 9101 must not appear anywhere in G01's report.
                   Assert.DoesNotContain(texts, Function(t) t.Contains("9101"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PriceCasesOfABranchRoomType()
        ' Filled inside the dialog handler and asserted only after Ui.Run returns.
        Dim types As List(Of String()) = Nothing
        Dim cases As List(Of String()) = Nothing
        Ui.Run(Sub()
                   Session.Start()
                   ' The handler is registered before the menu click that opens the dialog, so it
                   ' is already in place when the form is shown.
                   Ui.OnShown(Of frmGPRoomTypePriceCase)(Sub(f)
                                                             f.ComboBox1.Text = "G01|集团一店"
                                                             types = Session.Rows(f.ListView1)
                                                             ' Selecting the first room type fills ListView2 with
                                                             ' that type's price cases, so cases are read only
                                                             ' after the selection.
                                                             f.ListView1.Items(0).Selected = True
                                                             cases = Session.Rows(f.ListView2)
                                                             ' Button3 is clicked last, after both lists have
                                                             ' been captured.
                                                             f.Button3.PerformClick()
                                                         End Sub)
                   Session.ClickMenu("D分店价格方案查询ToolStripMenuItem")
               End Sub)
        Assert.Equal({"标准间|180.00", "豪华间|280.00"}, types.Select(Function(r) String.Join("|", r)))
        ' Two cases of the first type: a dated one at 260 and a weekday one at 220, each with its
        ' flags and remark.
        Assert.Equal({"10月01日|260|√|应用|X|国庆价", "周六|220|√|正常|√|周末价"}, cases.Select(Function(r) String.Join("|", r)))
    End Sub

    <Fact>
    Public Sub TransferStateOfTheBranches()
        Ui.Run(Sub()
                   ' The database must be up before Execute, which runs ahead of Session.Start.
                   DataHost.EnsureStarted()
                   ' Setting G01's Web_Date gives it a recent transfer, so its row reads 完成; G02
                   ' is left unchanged and reads 停止.
                   DataHost.Execute("update Chain_Infor set Web_Date = localtimestamp where Chain_No = 'G01'")
                   Session.Start()
                   Dim frm = Open(Of frmGPReportChainState)("分店传输软件状态ToolStripMenuItem")
                   frm.Button1.PerformClick()
                   Dim rows = Session.Rows(frm.ListView1)
                   Assert.Contains(rows, Function(r) r(0) = "G01|集团一店" AndAlso r(2) = "2024-03-15" AndAlso r(3) = "完成")
                   Assert.Contains(rows, Function(r) r(0) = "G02|集团二店" AndAlso r(3) = "停止")
                   ' The toolbar's [分店状态] runs the same handler: the open window comes forward.
                   Session.ClickMenu("ToolStripButton10")
                   ' The toolbar click must not open a second state window; exactly one stays
                   ' among the main form's MDI children.
                   Assert.Single(Session.Main.MdiChildren.OfType(Of frmGPReportChainState)())
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupAnalysisPerBranchAndItsDrillDowns()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmGPReportHotelReportAll)("集团营业统计分析ToolStripMenuItem")
                   ' Both pickers on the same day make a one-day analysis.
                   frm.DateTimePicker1.Value = m_datDay
                   frm.DateTimePicker2.Value = m_datDay
                   frm.Button1.PerformClick()
                   Dim rows = Session.Rows(frm.ListView1)
                   ' Rooms, rented, day/hourly/free/own/out of order, occupancy, average rate,
                   ' room and total revenue, RevPAR, revenue per rented room.
                   Assert.Contains("G01|集团一店|5|4|3|1|0|0|0|80.00|175.00|700.00|900.00|140.00|175.00", rows.Select(Function(r) String.Join("|", r)))
                   ' Likewise G02: 1 of 2 rooms is 50.00, 160 over 1 is 160.00, and 160 over 2
                   ' rooms is 80.00.
                   Assert.Contains("G02|集团二店|2|1|1|0|0|0|0|50.00|160.00|160.00|200.00|80.00|160.00", rows.Select(Function(r) String.Join("|", r)))
                   ' Button4 is clicked twice and Button5 once; the asserts below demand one day
                   ' report and one stay-account window, so a repeated drill-down must not open a
                   ' second window.
                   frm.Button4.PerformClick()
                   frm.Button4.PerformClick()
                   frm.Button5.PerformClick()
                   Assert.Single(Session.Main.MdiChildren.OfType(Of frmGPReportHotelDay)())
                   Assert.Single(Session.Main.MdiChildren.OfType(Of frmGPReportSitedList)())
               End Sub)
    End Sub

    <Fact>
    Public Sub RoomBoardShowsTheRoomsAndBooksAFreeRoomForAMember()
        ' These three collect results inside the dialog handlers; they are asserted after Ui.Run
        ' returns.
        Dim saved As String = ""
        Dim refused As String = ""
        Dim offered As New List(Of List(Of String))
        Ui.Run(Sub()
                   DataHost.EnsureStarted()
                   DataHost.Execute("update Chain_Infor set Web_Date = localtimestamp where Chain_No = 'G01'")
                   Session.Start()
                   Dim frm = Open(Of frmRoomStateView)("分店实时房态图ToolStripMenuItem")
                   frm.ComboBox1.Text = "G01|集团一店"
                   frm.Button1.PerformClick()
                   ' Pending window messages are processed before the tiles are read, so the
                   ' board's layout is complete.
                   Ui.Pump()
                   ' Only visible tiles count; the state's colour name is part of each expected
                   ' string.
                   Dim tiles = frm.RoomView.Controls.Cast(Of RoomSuit)().Where(Function(r) r.Visible)
                   Assert.Equal({"8101 标准间 空净房 OldLace", "8102 标准间 在住房 LimeGreen", "8103 标准间 维修房 Red", "8104 标准间 空净房 OldLace", "8201 豪华间 预订房 Goldenrod"},
                                tiles.Select(Function(r) r.m_strRoomNo & " " & r.m_strRoomType & " " & r.m_strStateName & " " & r.BackColor.Name))
                   ' LabelW1 shows the transfer state from the Web_Date set above.
                   Assert.Equal("完成", frm.LabelW1.Text)
                   frm.ComboBox2.Text = "豪华间"
                   frm.Button1.PerformClick()
                   ' The type filter 豪华间 leaves only 8201 visible.
                   Assert.Equal({"8201"}, frm.RoomView.Controls.Cast(Of RoomSuit)().Where(Function(r) r.Visible).Select(Function(r) r.m_strRoomNo))
                   ' The toolbar's [分店房态] runs the same handler.
                   Session.ClickMenu("ToolStripButton11")
                   Assert.Single(Session.Main.MdiChildren.OfType(Of frmRoomStateView)())

                   ' 预订登记: the member is found by phone, the room chosen among the free rooms of G01
                   ' (the room dialog starts on the login branch). While the dialog is open the website
                   ' books 8101 for the same night, so saving is refused; 8104 is booked instead.
                   Dim chooseRoom = Sub(room As String)
                                        ' Each call registers a handler for the next room dialog,
                                        ' so chooseRoom must run before the button that opens that
                                        ' dialog.
                                        Ui.OnShown(Of frmBookSelRoom)(Sub(s)
                                                                          s.ComboBox1.Text = "G01|集团一店"
                                                                          ' Two nights: departure is two days after arrival.
                                                                          s.NumericUpDown1.Value = 2
                                                                          s.Button1.PerformClick()
                                                                          ' Each offered room is recorded as room:price from
                                                                          ' columns 0 and 4, one list per search, to compare
                                                                          ' the two searches afterwards.
                                                                          offered.Add(Session.Rows(s.ListView1).Select(Function(r) r(0) & ":" & r(4)).ToList())
                                                                          Dim item = s.ListView1.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(x) x.Text = room)
                                                                          ' If the wanted room is not offered, Button3 is
                                                                          ' clicked and no room is chosen.
                                                                          If item Is Nothing Then s.Button3.PerformClick() : Return
                                                                          item.Selected = True
                                                                          s.Button2.PerformClick()
                                                                      End Sub)
                                    End Sub
                   Ui.OnShown(Of frmBookEdit)(Sub(b)
                                                  ' The member-finder handler is registered inside the
                                                  ' booking handler, before ButtonS1 opens that
                                                  ' finder.
                                                  Ui.OnShown(Of frmVIPOtherFind)(Sub(v)
                                                                                     v.TextBox1.Text = "13900000001"
                                                                                     ' Button6 searches by the phone number and Button2
                                                                                     ' takes the found member.
                                                                                     v.Button6.PerformClick()
                                                                                     v.Button2.PerformClick()
                                                                                 End Sub)
                                                  b.ButtonS1.PerformClick()
                                                  chooseRoom("8101")
                                                  b.ButtonS2.PerformClick()
                                                  ' The website order for 8101, today 14:00 to
                                                  ' tomorrow 12:00, is inserted after the room was
                                                  ' chosen but before saving, so the duplicate check
                                                  ' on save finds the overlap.
                                                  DataHost.Execute("insert into Web_Order_Inform (TradeType, TradeTime, BillState, Chain_No, Room_No, CheckIn_Time, CancelTime, Remarks) values (0, localtimestamp, 1, 'G01', '8101', current_date + time '14:00', current_date + 1 + time '12:00', '网站同晚')")
                                                  ' Cleared so refused holds only the messages of this
                                                  ' save.
                                                  Ui.Messages.Clear()
                                                  b.Button2.PerformClick()
                                                  refused = String.Join(";", Ui.Messages)
                                                  chooseRoom("8104")
                                                  b.ButtonS2.PerformClick()
                                                  b.Button2.PerformClick()
                                                  ' Button2 turns disabled after a successful save,
                                                  ' which adds 已存 to saved.
                                                  saved = b.TextBox3.Text & " " & b.TextBoxS3.Text & If(b.Button2.Enabled, "", " 已存")
                                                  b.Button1.PerformClick()
                                              End Sub)
                   ' Button2 of the room board opens the booking dialog handled above.
                   frm.Button2.PerformClick()
               End Sub)
        ' The first search offered 8101 at 150; the second no longer does, because the inserted
        ' order holds it.
        Assert.Contains("8101:150", offered(0))
        Assert.Equal("该房间在指定日期内有重复的预订单据，不能提交预订！", refused)
        Assert.DoesNotContain("8101:150", offered(1))
        Assert.Equal("8104 登记 已存", saved)
        ' One order of TradeType 1 with today's arrival is expected: G01, 8104, price 150.00,
        ' BillState 0 and 2 stay days, matching the two nights chosen.
        Assert.Equal("G01/8104/标准间/150.00/GS0101/集团会员甲/1/0/2", DataHost.Scalar(
            "select string_agg(Chain_No||'/'||Room_No||'/'||Room_Type||'/'||Room_Price||'/'||VIP_SubNo||'/'||VIP_SubName||'/'||TradeType||'/'||BillState||'/'||Stay_Days, ',') from Web_Order_Inform where TradeType = 1 and CheckIn_Time = current_date"))
    End Sub

    <Fact>
    Public Sub CentralBookingsByFilterViewedAndCancelled()
        Dim shown As String = ""
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmRoomBookDoc)("中央预订管理ToolStripMenuItem")
                   frm.DateTimePicker1.Value = New Date(2024, 3, 10)
                   frm.DateTimePicker2.Value = New Date(2024, 3, 10)
                   frm.ComboBox1.Text = "G01|集团一店"
                   frm.Button1.PerformClick()
                   ' Both orders of 2024-03-10 are listed, WB0002 first, by the order number in
                   ' column 18.
                   Assert.Equal({"WB0002", "WB0001"}, Session.Rows(frm.ListView1).Select(Function(r) r(18)))
                   frm.ComboBox3.Text = "成功"
                   frm.Button1.PerformClick()
                   ' The status filter 成功 leaves WB0001, in state 成功, on room 8201.
                   Assert.Equal({"WB0001|成功|8201"}, Session.Rows(frm.ListView1).Select(Function(r) String.Join("|", r(18), r(4), r(10))))
                   frm.ListView1.Items(0).Selected = True
                   Ui.OnShown(Of frmBookEdit)(Sub(b)
                                                  ' Captures the dialog's fields and whether Button2,
                                                  ' ButtonS2 and Button3 are enabled before anything
                                                  ' is clicked.
                                                  shown = String.Join("|", b.TextBox1.Text, b.TextBox3.Text, b.TextBoxS3.Text, b.TextBoxV1.Text, b.Button2.Enabled, b.ButtonS2.Enabled, b.Button3.Enabled)
                                                  b.Button3.PerformClick()
                                                  ' Button3 must turn disabled once clicked, the last
                                                  ' False of the expected string.
                                                  shown &= "|" & b.Button3.Enabled
                                                  b.Button1.PerformClick()
                                              End Sub)
                   ' Button4 opens the selected order in the edit dialog handled above.
                   frm.Button4.PerformClick()
                   frm.Button1.PerformClick()
                   ' After cancelling, the 成功 filter finds nothing.
                   Assert.Empty(frm.ListView1.Items)
               End Sub)
        Assert.Equal("G01|集团一店|8201|成功|集团会员甲|False|False|True|False", shown)
        ' The cancelled order is stored with BillState 3.
        Assert.Equal("3", DataHost.Scalar("select BillState from Web_Order_Inform where Order_No = 'WB0001'"))
    End Sub

    ''' <summary>Opens the application of the title in the list (double click, as approvers must).</summary>
    Private Shared Sub OpenApplication(ByVal frm As frmGTCashCheck, ByVal title As String)
        ' Finds the item by the title in column 2; First throws if no such application is listed.
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(2).Text = title).Selected = True
        ' DoubleClick has no public trigger, so the protected OnDoubleClick is invoked by
        ' reflection to raise the same event a user's double click raises.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.ListView1, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub FundApplicationRegisteredSubmittedApprovedOnFourLevelsAndDeleted()
        Const strTitle As String = "集团测试打印纸"
        Dim groups As New List(Of String)
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmGTCashCheck)("现金支出管理ToolStripMenuItem")
                   ' The first dialog fills a new application and saves it with Button2; Button4
                   ' then opens that dialog.
                   Ui.OnShown(Of frmGTCashCheckEdit)(Sub(e)
                                                         e.ComboBox1.Text = "办公用品"
                                                         e.TextBox4.Text = strTitle
                                                         e.TextBox5.Text = "十箱"
                                                         e.TextBox6.Text = "350"
                                                         e.Button2.PerformClick()
                                                     End Sub)
                   frm.Button4.PerformClick()
                   ' The next dialog opened is the saved application: Button3 is clicked, then
                   ' Button1, and the row then reads 已提交.
                   Ui.OnShown(Of frmGTCashCheckEdit)(Sub(e)
                                                         e.Button3.PerformClick()
                                                         e.Button1.PerformClick()
                                                     End Sub)
                   OpenApplication(frm, strTitle)
                   Assert.Contains("001|总店|办公用品|350.00|admin|已提交", Session.Rows(frm.ListView1).Select(Function(r) String.Join("|", r(0), r(3), r(4), r(5), r(6))))
                   ' Another user's application can't be deleted.
                   Ui.Messages.Clear()
                   ' This application belongs to another user, so deleting it must be refused with
                   ' exactly one message.
                   frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(2).Text = "集团测试他人申请").Selected = True
                   frm.Button6.PerformClick()
                   Assert.Equal({"对不起,此条信息不是您登记的,不能删除！"}, Ui.Messages)

                   ' Each approver may handle only the level of his right; a decision needs a remark.
                   For n As Integer = 1 To 4
                       ' The nth character of 一二三四 picks the approver of level n, logged in with
                       ' an empty password.
                       Session.Start("集团审核" & "一二三四".Substring(n - 1, 1), "")
                       frm = Open(Of frmGTCashCheck)("现金支出管理ToolStripMenuItem")
                       ' Copied so the handler keeps this pass's level, not the loop variable.
                       Dim level As Integer = n
                       Ui.Messages.Clear()
                       Ui.OnShown(Of frmGTCashCheckEdit)(Function(e)
                                                             ' Returns False and leaves the form untouched while
                                                             ' Timer1 is still enabled; it acts only once the
                                                             ' timer has stopped.
                                                             If e.Timer1.Enabled Then Return False
                                                             Try
                                                                 ' Records which of the four approval groups are
                                                                 ' enabled; only the approver's own level may be, as
                                                                 ' asserted at the end.
                                                                 groups.Add(e.GroupCheck1.Enabled & "," & e.GroupCheck2.Enabled & "," & e.GroupCheck3.Enabled & "," & e.GroupCheck4.Enabled)
                                                                 Dim ok As Button = CType(e.Controls.Find("BCheckT" & level, True)(0), Button)
                                                                 ' At level 1 the button is clicked once with an
                                                                 ' empty remark, which must raise the remark prompt
                                                                 ' checked after the dialog.
                                                                 If level = 1 Then ok.PerformClick()
                                                                 ' The remark box of level n is TextCheck followed by
                                                                 ' n and 3.
                                                                 e.Controls.Find("TextCheck" & level & "3", True)(0).Text = "同意"
                                                                 ok.PerformClick()
                                                             Finally
                                                                 ' In Finally, so the dialog closes even if a lookup
                                                                 ' above throws.
                                                                 e.Button1.PerformClick()
                                                             End Try
                                                             Return True
                                                         End Function)
                       OpenApplication(frm, strTitle)
                       If n = 1 Then Assert.Contains("请输入审核说明信息！", Ui.Messages)
                   Next
                   ' After four approvals the state flag is 2 and each level holds its approver's
                   ' name.
                   Assert.Equal("2/集团审核一/集团审核二/集团审核三/集团审核四", DataHost.Scalar(
                       "select Check0_Flag||'/'||Check1_User||'/'||Check2_User||'/'||Check3_User||'/'||Check4_User from GT_CashCheckList where Check_Title = '" & strTitle & "'"))

                   ' Back as the default user, who registered the application and so may delete
                   ' it.
                   Session.Start()
                   frm = Open(Of frmGTCashCheck)("现金支出管理ToolStripMenuItem")
                   frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(2).Text = strTitle).Selected = True
                   frm.Button6.PerformClick()
               End Sub)
        Assert.Equal({"True,False,False,False", "False,True,False,False", "False,False,True,False", "False,False,False,True"}, groups)
        ' Only the deleted application is gone; the other user's application still exists.
        Assert.Equal("0", DataHost.Scalar("select count(*) from GT_CashCheckList where Check_Title = '" & strTitle & "'"))
        Assert.Equal("1", DataHost.Scalar("select count(*) from GT_CashCheckList where Check_Title = '集团测试他人申请'"))
    End Sub
End Class
