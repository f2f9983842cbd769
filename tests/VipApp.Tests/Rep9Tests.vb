Imports System.IO
Imports System.Reflection

''' <summary>
''' The 报表查询 menu's top-up and consumption reports, member account details and the shared
''' print/export dialog frmListViewPrintSet, on the branches P01/P02 and their members'
''' top-ups and spending of 2033-06-15 (tests/data/rep9.sql).
''' </summary>
Public Class Rep9Tests
    ''' <summary>
    ''' The day every report in these tests is run for. It has to match the day the test data's
    ''' top-ups and spending were recorded on, or the reports come back empty.
    ''' </summary>
    Private Shared ReadOnly m_datDay As New Date(2033, 6, 15)
    ''' <summary>
    ''' Branch entries are written as code|name, the same text the report combo boxes hold and the
    ''' report rows show in their first two cells.
    ''' </summary>
    Private Const P01 As String = "P01|报九一店"

    Private Shared Function Open(Of T As Form)(ByVal item As String) As T
        Session.ClickMenu(item)
        Return Session.OpenForm(Of T)()
    End Function

    ''' <summary>A list's rows, each as its trimmed cells joined by "|" without the blank cells at its end.</summary>
    Private Shared Function Lines(ByVal lv As ListView) As List(Of String)
        ' Inner blank cells stay, so a totals row keeps its gaps, as in "合计:|||||900|50". A blank
        ' separator row becomes "". Trimming only the end keeps the expected strings free of each
        ' list's unused trailing columns.
        Return Session.Rows(lv).Select(Function(r) String.Join("|", r.Select(Function(c) c.Trim())).TrimEnd("|"c)).ToList()
    End Function

    ''' <summary>Runs a report on the test day for the place in ComboBox1 and returns the lines of its list.</summary>
    Private Shared Function Report(ByVal frm As Form, ByVal place As String, Optional ByVal list As String = "ListView1") As List(Of String)
        ' The start picker is set to midnight of the test day; its time of day is never touched.
        CType(frm.Controls.Find("DateTimePicker1", True)(0), DateTimePicker).Value = m_datDay
        CType(frm.Controls.Find("DateTimePicker2", True)(0), DateTimePicker).Value = m_datDay.AddHours(23.9999)
        ' Setting Text rather than picking an item also lets a test pass values such as "001|总店"
        ' or "<所有>" exactly as typed.
        frm.Controls.Find("ComboBox1", True)(0).Text = place
        ' Button1 runs the query on every report form these tests use. The list is read straight
        ' after the click, so the report must fill it before the click returns.
        CType(frm.Controls.Find("Button1", True)(0), Button).PerformClick()
        ' Most reports show their rows in ListView1. The per-cashier top-up report shows them in
        ' ListViewP, which is why the list name can be passed in.
        Return Lines(CType(frm.Controls.Find(list, True)(0), ListView))
    End Function

    ''' <summary>
    ''' Raises the list's DoubleClick as a user's double-click would, without mouse input.
    ''' </summary>
    Private Shared Sub DoubleClick(ByVal lv As ListView, ByVal row As Integer)
        lv.Items(row).Selected = True
        ' OnDoubleClick is protected on Control, so it is reached through reflection. It is called
        ' on the ListView instance, so the override and the event handlers of that list run.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lv, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Answers the next page or printer setup dialog - Mono draws these itself, in a form the tests
    ''' can't name - by checking the radio button and clicking the button of the given captions.
    ''' </summary>
    Private Shared Sub AnswerSetupDialog(ByVal radio As String, ByVal button As String)
        ' Polls every 100 ms, because the dialog is opened by a later button click whose call
        ' blocks until the dialog is closed. The timer must therefore be started before that
        ' click, and its Tick runs inside the dialog's message loop.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' The dialog is recognised only by its runtime type name and by
                                 ' being visible.
                                 Dim dlg = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
                                 If dlg Is Nothing Then Return
                                 ' Stopped as soon as a dialog is found, so each call answers
                                 ' exactly one dialog and a later dialog needs a new call.
                                 tmr.Stop()
                                 Dim all As New List(Of Control)
                                 ' Walks the dialog's control tree depth first, because the radio
                                 ' buttons and buttons sit inside nested containers. The lambda
                                 ' reads the add variable when it runs, by which time add holds
                                 ' the lambda itself, so the recursion works.
                                 Dim add As Action(Of Control) = Sub(c)
                                                                     all.Add(c)
                                                                     For Each x As Control In c.Controls
                                                                         add(x)
                                                                     Next
                                                                 End Sub
                                 add(dlg)
                                 ' An empty radio caption leaves the dialog's choices as they are
                                 ' and only presses the button. Ampersands are removed so a
                                 ' caption such as "&OK" matches "OK".
                                 If radio <> "" Then all.OfType(Of RadioButton)().First(Function(r) r.Text.Replace("&", "") = radio).Checked = True
                                 ' First throws when no button has the caption, so a misspelt
                                 ' caption fails here rather than leaving the dialog open.
                                 all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>The pages a print preview control shows.</summary>
    Private Shared Function Pages(ByVal c As PrintPreviewControl) As System.Drawing.Printing.PreviewPageInfo()
        ' The page list is read from a non-public field of the control, as the control has no
        ' public member that returns it.
        Return CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c), System.Drawing.Printing.PreviewPageInfo())
    End Function

    ''' <summary>The pages a print preview shows and the orientation of the document it previews.</summary>
    Private Shared Function Preview(ByVal d As PrintPreviewDialog) As String
        ' The control makes its pages when it first paints, which may not have happened yet.
        d.PrintPreviewControl.Refresh()
        ' For example, one page of a landscape document gives "1页横向".
        Return Pages(d.PrintPreviewControl).Length & If(d.Document.DefaultPageSettings.Landscape, "页横向", "页纵向")
    End Function

    ''' <summary>How many lines of text a page has between x0 and x1 (runs of pixel rows with ink there).</summary>
    Private Shared Function InkLines(ByVal page As System.Drawing.Bitmap, ByVal x0 As Integer, ByVal x1 As Integer) As Integer
        ' n counts the lines found; inked holds whether the previous pixel row had ink.
        Dim n As Integer, inked As Boolean
        For y As Integer = 0 To page.Height - 1
            ' A pixel counts as ink when its brightness is below 0.5. Range(x0, x1 - x0) checks x0
            ' through x1 - 1, so for 200 and 300 it checks 100 columns.
            Dim ink As Boolean = Enumerable.Range(x0, x1 - x0).Any(Function(x) page.GetPixel(x, y).GetBrightness() < 0.5)
            ' Only a blank-to-inked step starts a new line. Rows 10–14 inked, 15–19 blank and
            ' 20–24 inked give n = 2, however tall each line is.
            If ink And Not inked Then n += 1
            inked = ink
        Next
        Return n
    End Function

    ''' <summary>The id of the newest job the CUPS queue POS was given (0 if none).</summary>
    Private Shared Function LastJob() As Integer
        ' Lists every job of the queue named POS, including finished ones, so a job still counts
        ' after it has printed. Output is redirected so it can be read here.
        Dim psi As New System.Diagnostics.ProcessStartInfo("lpstat", "-W all -o POS") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' ReadToEnd returns only once lpstat closes its output, so the job list is complete.
        Dim jobs As String = System.Diagnostics.Process.Start(psi).StandardOutput.ReadToEnd()
        ' Each job line begins with its id such as "POS-17". The first space-separated word minus
        ' its "POS-" prefix gives 17. DefaultIfEmpty gives 0 for an empty queue, so the difference
        ' between two calls shows whether a new job was added.
        Return jobs.Split(ControlChars.Lf).Where(Function(l) l.StartsWith("POS-")).Select(Function(l) CInt(l.Split(" "c)(0).Substring(4))).DefaultIfEmpty(0).Max()
    End Function

    ''' <summary>Opens the report's print dialog and runs the action on it.</summary>
    Private Shared Sub WithPrintSet(ByVal report As Form, ByVal action As Action(Of frmListViewPrintSet))
        ' Registered before Button2 is clicked, so the handler is in place when the report opens
        ' the dialog.
        Ui.OnShown(Of frmListViewPrintSet)(Sub(p)
                                               Try
                                                   action(p)
                                               Finally
                                                   ' If the action throws, for example on a failed
                                                   ' assertion, Button5 is still pressed on a dialog
                                                   ' left visible. The exception then surfaces without
                                                   ' the dialog holding the run open.
                                                   If p.Visible Then p.Button5.PerformClick()
                                               End Try
                                           End Sub)
        ' Button2 of the report form is the button that opens this dialog in each report these
        ' tests use.
        CType(report.Controls.Find("Button2", True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub BranchTopUpReportTotalsPerPaymentAndReprintsAReceipt()
        ' Filled inside the UI run and checked after it, once the form has been handled.
        Dim receipt As String = ""
        Ui.Run(Sub()
                   Session.Start()
                   ' Opened from the toolbar, so the menu click on the next line must find the
                   ' same kind of form already open.
                   Dim frm = Open(Of frmReportPayFor)("ToolStripButton5")      '[充值报告]
                   Session.ClickMenu("会员充值报告ToolStripMenuItem")
                   ' The second click must bring the open report forward rather than add a second
                   ' copy.
                   Assert.Single(Session.Main.MdiChildren.OfType(Of frmReportPayFor)())
                   frm.CheckBox1.Checked = False
                   ' This branch's top-ups taken by the logged-in cashier, newest first.
                   Dim rows = Report(frm, P01)
                   ' Newest first: 16:00, 09:30, 09:00. Paid 100 + 300 + 500 = 900, bonus 0 + 0 +
                   ' 50 = 50. The fifth line is the blank row between the entries and the
                   ' per-payment block.
                   Assert.Equal({"P9V02|报九乙|P9S02|P9金卡|2033-06-15 16:00:00|100|0|P9现金|P01|P01|admin|开房机",
                                 "P9V02|报九乙|P9S02|P9金卡|2033-06-15 09:30:00|300|0|P9支票|P01|P01|admin|总台",
                                 "P9V01|报九甲|P9S01|P9金卡|2033-06-15 09:00:00|500|50|P9现金|P01|P01|admin|总台",
                                 "合计:|||||900|50", ""}, rows.Take(5))
                   ' Sorting on Contains("合计") puts the per-payment rows (False) before the totals
                   ' (True), then alphabetically. The check thus ignores the report's own order.
                   ' 现金 is 100 + 500 = 600 and 支票 is 300.
                   Assert.Equal({"|P9支票|300", "|P9现金|600", "|付款合计:|900", "|赠送合计:|50"}, rows.Skip(5).OrderBy(Function(r) r.Contains("合计")).ThenBy(Function(r) r))
                   ' The receipt's labels are captured and its Button1 closes it, so the
                   ' double-click returns.
                   Ui.OnShown(Of frmPayForPrint)(Sub(p)
                                                     receipt = String.Join("/", p.Label6.Text, p.Label9.Text, p.Label10.Text, p.Label11.Text, p.Label12.Text)
                                                     p.Button1.PerformClick()
                                                 End Sub)
                   ' Index 2 is the 09:00 top-up of P9V01, so the receipt shows account P9V01, 500
                   ' paid, 50 bonus and 550.00 balance.
                   DoubleClick(frm.ListView1, 2)
                   ' A top-up found by its list number counts in the totals per payment too.
                   frm.TextBox1.Text = DataHost.Scalar("select List_No from VIP_Consume_List where Sub_No = 'P9S02' and PayFor_Val = 300")
                   ' Skip(1) drops the single entry row and checks that the per-payment block also
                   ' counts only that 300 cheque top-up.
                   Assert.Equal({"合计:|||||300|0", "", "|P9支票|300", "|付款合计:|300", "|赠送合计:|0"}, Report(frm, P01).Skip(1))
                   ' An unmatched number must leave the list empty, with no totals rows either.
                   frm.TextBox1.Text = "P9无此人"
                   ' Button1 is pressed directly so the number stays the only filter and the dates
                   ' set by the previous run are kept.
                   frm.Button1.PerformClick()
                   Assert.Empty(frm.ListView1.Items)
               End Sub)
        ' Checked outside Ui.Run, because an assertion failing inside the dialog handler would be
        ' raised within the report's double-click.
        Assert.Equal("账户: P9V01  所属:P01/方式: P9现金/充值: 500/赠送: 50/余额: 550.00", receipt)
    End Sub

    <Fact>
    Public Sub BranchTopUpReportPerCashierPrintsInPosFormat()
        ' printed and amounts are set by the POS preview handler; job ends as the number of jobs
        ' added while printing.
        Dim printed As List(Of String) = Nothing
        Dim amounts As Integer, job As Integer
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportPayFor)("会员充值报告ToolStripMenuItem")
                   frm.CheckBox1.Checked = True
                   ' "<所有>" includes every cashier's top-ups.
                   frm.ComboBox2.Text = "<所有>"
                   Dim rows = Report(frm, P01, "ListViewP")
                   ' Two cashiers: admin took 300 by cheque and 600 in cash, 900 in all, and p9收银
                   ' took 200. The total is 900 + 200 = 1100. The cashier name appears only on
                   ' each group's first row.
                   Assert.Equal({"admin|P9支票|300", "|P9现金|600", "小计:||900", "p9收银|P9现金|200", "小计:||200", "合计:||1100", "赠送金额:||70"}, rows)
                   Ui.OnShown(Of frmPrintPos)(Sub(p)
                                                  ' The preview's own list holds the header lines, the
                                                  ' column headings and the report rows.
                                                  printed = Lines(p.m_objListView)
                                                  ' The third column (金额) of the previewed page: its heading and the 7 amounts.
                                                  p.PrintPreview1.Refresh()
                                                  ' Pixel columns 200–300 of the first page hold the
                                                  ' amount column. Counting text lines there checks
                                                  ' that the rows were drawn, not just placed in the
                                                  ' list.
                                                  amounts = InkLines(CType(Pages(p.PrintPreview1)(0).Image, System.Drawing.Bitmap), 200, 300)
                                                  ' The queue's newest id is taken just before the
                                                  ' print button and again after it, so job becomes
                                                  ' the number of jobs added by that click.
                                                  job = LastJob()
                                                  p.ButtonX2.PerformClick()
                                                  job = LastJob() - job
                                              End Sub)
                   frm.Button2.PerformClick()
                   ' Puts the report back in its single top-up mode once the POS print is done.
                   frm.CheckBox1.Checked = False
                   ' The first five printed lines restate the query: date range, place, member
                   ' type and cashier.
                   Assert.Equal({"开始时间：2033-06-15 00:00:00", "结束时间：2033-06-15 23:59:59", "发生地：P01|报九一店", "会员类型：<所有类型>", "收银员：<所有>"}, printed.Take(5))
                   Assert.Equal({"收银员|付款方式|金额"}.Concat(rows), printed.Skip(8))
                   ' 8 = the heading "金额" plus the seven amounts of the rows.
                   Assert.Equal(8, amounts)
                   Assert.True(job > 0, "printed after its preview")
               End Sub)
    End Sub

    <Fact>
    Public Sub LocalMembersTopUpsWhereverMadeWithTheirTotals()
        ' Set from the receipt of the P02 top-up, checked after the run.
        Dim receipt As String = ""
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportPayForA)("本店会员充值报告ToolStripMenuItem")
                   ' ComboBox1 here names the members' home branch, so all top-ups of P01's
                   ' members are counted wherever made.
                   Dim rows = Report(frm, P01)
                   ' P01's members' top-ups, the one made at P02 too; not P02's member topping up at P01.
                   Assert.Equal({"P9V01|2033-06-15 09:00:00|500|50|P01", "P9V01|2033-06-15 10:30:00|100|10|P02",
                                 "P9V02|2033-06-15 09:30:00|300|0|P01", "P9V02|2033-06-15 16:00:00|100|0|P01"},
                                Session.Rows(frm.ListView1).Take(4).Select(Function(r) String.Join("|", r(0), r(4), r(5), r(6), r(8))).OrderBy(Function(r) r))
                   ' 500 + 100 + 300 + 100 = 1000 paid and 50 + 10 = 60 bonus; the P02 top-up
                   ' counts here.
                   Assert.Equal("合计:|||||1000|60", rows(4))
                   ' Rows 5 is a blank separator, hence Skip(6). 现金 is 500 + 100 + 100 = 700.
                   Assert.Equal({"|P9支票|300", "|P9现金|700", "|付款合计:|1000", "|赠送合计:|60"}, rows.Skip(6).OrderBy(Function(r) r.Contains("合计")).ThenBy(Function(r) r))
                   ' The receipt of the top-up another cashier took at P02.
                   Ui.OnShown(Of frmPayForPrint)(Sub(p)
                                                     receipt = p.Label4.Text & "/" & p.Label13.Text
                                                     p.Button1.PerformClick()
                                                 End Sub)
                   ' The row is found by its place cell, column 8, so it works whatever order the
                   ' report returns.
                   DoubleClick(frm.ListView1, Session.Rows(frm.ListView1).FindIndex(Function(r) r(8) = "P02"))
                   ' The salesperson's top-ups and the totals per payment of just those.
                   frm.ComboBox3.Text = "P9售卡员"
                   Assert.Equal({"合计:|||||500|50", "", "|P9现金|500", "|付款合计:|500", "|赠送合计:|50"}, Report(frm, P01).Skip(1))
                   ' P9V03 belongs to P02, so a P01 home-branch report has no rows for it.
                   frm.TextBox1.Text = "P9V03"
                   frm.Button1.PerformClick()
                   Assert.Empty(frm.ListView1.Items)
               End Sub)
        Assert.Equal("分店: P02|报九二店/收银: p9收银", receipt)
    End Sub

    <Fact>
    Public Sub SpendingAtThisBranchPerPlaceAndPerMember()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeChain)("分店消费统计ToolStripMenuItem")
                   ' Members, total, card, cash, other.
                   Assert.Equal({"P01|报九一店|3|360|300.00|50.00|10.00", "合计:|3|360|300|50|10"}, Report(frm, P01))
                   ' "<所有>" adds P02 after P01: 3 + 2 = 5 members and 360 + 105 = 465.
                   Assert.Equal({"P01|报九一店|3|360|300.00|50.00|10.00", "P02|报九二店|2|105|100.00|0.00|5.00", "合计:|5|465|400|50|15"}, Report(frm, "<所有>"))
                   ' A branch with no spending on the test day gives an empty list, not a zero
                   ' totals row.
                   Assert.Empty(Report(frm, "001|总店"))

                   Dim list = Open(Of frmReportConsumeChainList)("ToolStripMenuItem16")
                   ' Per member and operator.
                   Dim rows = Report(list, P01)
                   Assert.Equal({"P01|报九一店|P9金卡|P9V01|P9S01|1|170|150.00|20.00|0.00|P01|admin",
                                 "P01|报九一店|P9金卡|P9V02|P9S02|1|40|0.00|30.00|10.00|P01|p9收银",
                                 "P01|报九一店|P9金卡|P9V02|P9S02|1|80|80.00|0.00|0.00|P01|admin",
                                 "P01|报九一店|P9银卡|P9V03|P9S03|1|70|70.00|0.00|0.00|P02|p9收银"}, rows.Take(4).OrderBy(Function(r) r))
                   ' 170 + 40 + 80 + 70 = 360 over 4 rows; the trailing 12th cell is the home
                   ' branch, so P9V03 shows P02.
                   Assert.Equal("合计:||||4|360|300|50|10", rows(4))
                   list.TextBox1.Text = "P9无此卡"
                   ' The card filter alone leaves the list empty when it matches nothing.
                   Assert.Empty(Report(list, P01))
               End Sub)
    End Sub

    <Fact>
    Public Sub SpendingPerMemberTypeAndPerMemberWithinType()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeType)("类型消费统计ToolStripMenuItem")
                   ' 金卡 has two members: 170 + 120 = 290. 银卡 has one with 70. Together 360.
                   Assert.Equal({"P9金卡|2|290|230.00|50.00|10.00", "P9银卡|1|70|70.00|0.00|0.00", "合计:|3|360|300|50|10"}, Report(frm, P01))
                   Assert.Empty(Report(frm, "001|总店"))

                   Dim list = Open(Of frmReportConsumeTypeList)("类型消费统计明细ToolStripMenuItem")
                   ' With every place included, P9V03's 70 at P01 and 65 at P02 make 135, and the
                   ' grand total is 210 + 120 + 135 = 465.
                   Assert.Equal({"P9金卡|P9V01|P9S01|1|210|190.00|20.00|0.00|P01", "P9金卡|P9V02|P9S02|1|120|80.00|30.00|10.00|P01",
                                 "P9银卡|P9V03|P9S03|1|135|130.00|0.00|5.00|P02", "合计:|||3|465|400|50|15"}, Report(list, "<所有>"))
                   list.TextBox1.Text = "P9无此卡"
                   Assert.Empty(Report(list, "<所有>"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LocalMembersSpendingPerPlaceAndPerMember()
        Ui.Run(Sub()
                   Session.Start()
                   ' ComboBox1 is the members' home branch here, the places are where they spent.
                   Dim frm = Open(Of frmReportConsumeChainA)("本地会员消费统计汇总表ToolStripMenuItem")
                   ' P01's members spent 290 at P01 and P9V01 spent 40 at P02: 330 in total.
                   Assert.Equal({"P01|报九一店|2|290|230.00|50.00|10.00", "P02|报九二店|1|40|40.00|0.00|0.00", "合计:|3|330|270|50|10"}, Report(frm, P01))
                   Assert.Empty(Report(frm, "001|总店"))

                   Dim list = Open(Of frmReportConsumeChainListA)("本地会员消费统计明细表ToolStripMenuItem")
                   ' Rows keep the place where the member spent first; the last cell is the
                   ' member's home branch, P01 in every row.
                   Assert.Equal({"P01|报九一店|P9金卡|P9V01|P9S01|1|170|150.00|20.00|0.00|P01",
                                 "P01|报九一店|P9金卡|P9V02|P9S02|1|120|80.00|30.00|10.00|P01",
                                 "P02|报九二店|P9金卡|P9V01|P9S01|1|40|40.00|0.00|0.00|P01",
                                 "合计:||||3|330|270|50|10"}, Report(list, P01))
                   list.TextBox1.Text = "P9S03"
                   ' A card of P02's member finds nothing under home branch P01.
                   Assert.Empty(Report(list, P01))
               End Sub)
    End Sub

    <Fact>
    Public Sub MembersRankedBySpendAtThisBranch()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeChainOrder)("会员消费排名ToolStripMenuItem")
                   ' Ranked by total spend, descending: 170, 120, 70. The rank is the first cell,
                   ' and the totals row has it blank.
                   Assert.Equal({"1|P01|报九一店|P9V01|P9S01|报九甲|P9金卡|170.00|150.00|20.00|0.00|P01",
                                 "2|P01|报九一店|P9V02|P9S02|报九乙|P9金卡|120.00|80.00|30.00|10.00|P01",
                                 "3|P01|报九一店|P9V03|P9S03|报九丙|P9银卡|70.00|70.00|0.00|0.00|P02",
                                 "|合计:|||||360|300|50|10"}, Report(frm, P01))
                   ' Ranking by 其他消费 puts P9V02 first, the only member with other spending (10).
                   frm.ComboBox3.Text = "其他消费"
                   Assert.StartsWith("1|P01|报九一店|P9V02|", Report(frm, P01)(0))
                   Assert.Empty(Report(frm, "001|总店"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LocalSpendingPerMemberTypeAndPlace()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeTJ)("ToolStripMenuItem15")
                   ' Grouped by member type and then place: 290 + 40 + 70 + 65 = 465 with every
                   ' place included.
                   Assert.Equal({"P9金卡|P01|报九一店|2|290|230.00|50.00|10.00", "P9金卡|P02|报九二店|1|40|40.00|0.00|0.00",
                                 "P9银卡|P01|报九一店|1|70|70.00|0.00|0.00", "P9银卡|P02|报九二店|1|65|60.00|0.00|5.00",
                                 "合计:||5|465|400|50|15"}, Report(frm, "<所有>"))
                   Assert.Empty(Report(frm, "001|总店"))
               End Sub)
    End Sub

    <Fact>
    Public Sub HomeBranchPickedWithTheBranchPickerFiltersTheReport()
        Dim offered As List(Of String) = Nothing
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeChain)("分店消费统计ToolStripMenuItem")
                   ' The branch picker is only usable when ComboBox1 is enabled.
                   Assert.True(frm.ComboBox1.Enabled)      'men_bar80
                   ' A first run lists every branch's spending, so the later narrowing comes from
                   ' the branch pick itself.
                   Report(frm, "<所有>")
                   Ui.OnShown(Of frmChainListSel)(Sub(c)
                                                      offered = Lines(c.ListView1)
                                                      ' The row is found by the code in its first cell
                                                      ' rather than by position.
                                                      c.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "P02").Selected = True
                                                      c.Button2.PerformClick()
                                                  End Sub)
                   ' ButChain opens the branch picker. The handler above picks P02 and confirms
                   ' with Button2.
                   frm.ButChain.PerformClick()
                   ' The picked branch lands in TextChain as code|name.
                   Assert.Equal("P02|报九二店", frm.TextChain.Text)
                   ' Only P02's member's spending, at both places.
                   Assert.Equal({"P01|报九一店|1|70|70.00|0.00|0.00", "P02|报九二店|1|65|60.00|0.00|5.00", "合计:|2|135|130|0|5"}, Lines(frm.ListView1))
               End Sub)
        ' The picker lists "all branches" first, then the head office, and includes P02.
        Assert.Equal({"<所有>|全部分店", "001|总店"}, offered.Take(2))
        Assert.Contains("P02|报九二店", offered)
    End Sub

    <Fact>
    Public Sub AccountEntriesFoundForAMemberWithBillItemsAndVoucher()
        ' These three are filled from dialogs raised inside the run and compared once it is over.
        Dim found As String = ""
        Dim items As List(Of String) = Nothing
        Dim voucher As String = ""
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsume)("会员帐目明晰表ToolStripMenuItem")
                   Dim rows = Report(frm, P01)
                   ' Five spending entries plus the totals row.
                   Assert.Equal(6, rows.Count)
                   Assert.Equal("2033-06-15 11:00|P9V01|P9S01|报九甲|P9金卡|P01|报九一店|报九餐厅|午餐|100.00|0.00|0.00|10.00|560.00|admin|P90615000000001|P01", rows(0))
                   ' Card 300, cash 50, other 10, points 30, matching the branch spending report
                   ' for P01.
                   Assert.Equal("合计:||||||||300|50|10|30", rows(5))
                   ' 查看明细: the items of the lunch bill.
                   Ui.OnShown(Of frmConsumeItemList)(Sub(f)
                                                         items = Lines(f.ListViewT1)
                                                         f.Button1.PerformClick()
                                                     End Sub)
                   ' Button4 shows the bill items of the selected entry, so row 0, the 11:00
                   ' lunch, is selected first.
                   frm.ListView1.Items(0).Selected = True
                   frm.Button4.PerformClick()
                   ' 查找: the member found by name fills the account box.
                   Ui.OnShown(Of frmVIPOtherFind)(Sub(v)
                                                      v.TextBox1.Text = "报九丙"
                                                      v.Button6.PerformClick()
                                                      v.Button2.PerformClick()
                                                  End Sub)
                   frm.Button5.PerformClick()
                   ' The lookup fills TextBox1 with the member's card number, P9S03.
                   found = frm.TextBox1.Text
                   rows = Report(frm, P01)
                   ' With the card filled in, only P9V03's 70 lunch is left; its 12th-from-last
                   ' cell is empty and the home branch P02 is last.
                   Assert.Equal({"2033-06-15 15:00|P9V03|P9S03|报九丙|P9银卡|P01|报九一店|报九餐厅|午餐|70.00|0.00|0.00|7.00|90.00|p9收银||P02", "合计:||||||||70|0|0|7"}, rows)
                   ' 消费凭证 of that entry.
                   Ui.OnShown(Of frmVIPScorePrint)(Sub(s)
                                                       voucher = String.Join("/", s.Label4.Text, s.Label5.Text, s.Label6.Text, s.Label8.Text, s.Label10.Text, s.Label11.Text, s.Label12.Text, s.Label13.Text, s.Label17.Text)
                                                       s.Button1.PerformClick()
                                                   End Sub)
                   ' Button6 prints the voucher of the selected entry, which is the only row left.
                   frm.ListView1.Items(0).Selected = True
                   frm.Button6.PerformClick()
                   ' The card is cleared so the bill number in TextBox2 is the only filter.
                   frm.TextBox1.Text = ""
                   frm.TextBox2.Text = "P9无此单"
                   Assert.Empty(Report(frm, P01))
               End Sub)
        ' Only the first seven cells of the first two item rows are compared: time, bill number, a
        ' blank, item, price, amount and payment.
        Assert.Equal({"2033-06-15 10:50:00|P90615000000001||报九套餐|80|80|会员卡", "2033-06-15 10:55:00|P90615000000001||报九果汁|20|20|会员卡"}, items.Take(2).Select(Function(r) String.Join("|", r.Split("|"c).Take(7))))
        Assert.Equal("P9S03", found)
        ' The voucher shows the member's balance after the lunch, 90.00, and P02 as the member's
        ' home branch.
        Assert.Equal("分店: P01|报九一店/时间: 2033-06-15 15:00/账户: P9V03/卡号: P9S03/卡消费: 70.00/消费积分: 7.00/账户余额: 90.00/会员属地: P02/经办: p9收银", voucher)
    End Sub

    <Fact>
    Public Sub AccountMovementsListTopUpsAndSpendingWithTotals()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeDubt)("A会员账目明细表ToolStripMenuItem")
                   Dim rows = Report(frm, P01)
                   ' Top-ups and spending of the branch with totals: nine entry rows and one
                   ' totals row.
                   Assert.Equal(10, rows.Count)
                   Assert.Equal("2033-06-15 09:00|P9V01|P9S01|P9金卡|P01|报九一店|总台|账户充值|P9现金|500.00|50.00|0.00|0.00|0.00|0.00|550.00|admin||P01", rows(0))
                   ' Top-up, bonus, card, cash, other, points.
                   Assert.Equal("合计:||||||||1100|70|300|50|10|30", rows(9))
                   frm.CheckBox1.Checked = True
                   ' With CheckBox1 checked, the first row is the 11:00 lunch rather than the
                   ' 09:00 top-up.
                   Assert.StartsWith("2033-06-15 11:00|P9V01|P9S01|P9金卡|P01|报九一店|报九餐厅|午餐", Report(frm, P01)(0))
                   frm.CheckBox1.Checked = False
                   frm.TextBox1.Text = "P9S03"
                   ' P9S03 alone: top-up 200 with 20 bonus, then 70 spent on the card earning 7
                   ' points.
                   Assert.Equal("合计:||||||||200|20|70|0|0|7", Report(frm, P01).Last())
                   frm.TextBox1.Text = "P9无此卡"
                   Assert.Empty(Report(frm, P01))
               End Sub)
    End Sub

    <Fact>
    Public Sub KioskSalesAndTopUpsOfTheBranch()
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeDubtTouch)("开房机销售及充值报告ToolStripMenuItem")
                   ' The controls are set one by one here; ComboBox3's kiosk list is filled once
                   ' the branch is set.
                   frm.ComboBox1.Text = P01
                   Assert.Contains("P9开房机", frm.ComboBox3.Items.Cast(Of String)())
                   frm.ComboBox3.Text = "P9开房机"
                   frm.CheckBox1.Checked = True
                   frm.DateTimePicker1.Value = m_datDay
                   frm.DateTimePicker2.Value = m_datDay.AddHours(23.9999)
                   frm.Button1.PerformClick()
                   ' The kiosk's top-up and room sale, their totals, then spending members and totals per payment.
                   Assert.Equal({"2033-06-15 16:00|P9V02|P9S02|P9金卡|P01|报九一店|开房机|账户充值|P9现金|100.00|0.00|0.00|0.00|400.00|admin||P01|P9开房机",
                                 "2033-06-15 16:10|P9V02|P9S02|P9金卡|P01|报九一店|开房机|房费||0.00|0.00|80.00|8.00|320.00|admin||P01|P9开房机",
                                 "合计:||||||||100|0|80|8", "", "消费会员总数:|1", "消费总额:|80", "", "P9现金|100", "付款合计:|100", "赠送合计:|0"}, Lines(frm.ListView1))
                   frm.TextBox1.Text = "P9S01"
                   frm.Button1.PerformClick()
                   ' A card with no kiosk entries still gets the summary rows, with zeros and the
                   ' blank separators.
                   Assert.Equal({"", "消费会员总数:|0", "消费总额:|0", ""}, Lines(frm.ListView1))
                   ' All kiosks and places: four spending entries by three members.
                   frm.TextBox1.Text = ""
                   frm.ComboBox3.Text = "<所有>"
                   frm.Button1.PerformClick()
                   ' Checked with Contains because the number of entry rows varies with the kiosks
                   ' included.
                   Assert.Contains("消费会员总数:|3", Lines(frm.ListView1))
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintSetupTakesPageAndPrinterAndPreviewsThePages()
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportPayFor)("会员充值报告ToolStripMenuItem")
                   frm.CheckBox1.Checked = False
                   ' The print dialog exports and previews what the list currently shows, so the
                   ' report is run first.
                   Report(frm, P01)
                   WithPrintSet(frm, Sub(p)
                                         ' The title names the report and the dialog's caption
                                         ' names the printer, POS. Option2 checked means the
                                         ' report starts in landscape.
                                         shown.Add(p.Label1.Text & " " & p.Text & " " & If(p.Option2.Checked, "横向", "纵向"))
                                         Ui.OnShown(Of PrintPreviewDialog)(Sub(d)
                                                                               shown.Add(Preview(d))
                                                                               d.Close()
                                                                           End Sub)
                                         ' Preview with the starting settings: one page,
                                         ' landscape.
                                         p.Button6.PerformClick()
                                         ' Armed before Button1, whose page setup dialog blocks
                                         ' until it is answered; choosing Portrait switches the
                                         ' dialog to Option1.
                                         AnswerSetupDialog("Portrait", "OK")
                                         p.Button1.PerformClick()
                                         shown.Add(If(p.Option1.Checked, "纵向", "横向"))
                                         Ui.OnShown(Of PrintPreviewDialog)(Sub(d)
                                                                               shown.Add(Preview(d))
                                                                               d.Close()
                                                                           End Sub)
                                         p.Button6.PerformClick()
                                         ' The printer dialog is confirmed as it stands, so the
                                         ' dialog's caption still names the same printer.
                                         AnswerSetupDialog("", "OK")
                                         p.Button2.PerformClick()
                                         shown.Add(p.Text)
                                     End Sub)
               End Sub)
        Assert.Equal({"[本店充值营业报告]打印选项... 打印选项设置..[POS] 横向", "1页横向", "纵向", "1页纵向", "打印选项设置..[POS]"}, shown)
    End Sub

    <Fact>
    Public Sub PrintSetupExportsTheTitleAndTheCheckedColumnsToExcel()
        Dim sheet As String() = Nothing
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeChain)("分店消费统计ToolStripMenuItem")
                   Report(frm, P01)
                   ' One second earlier than now, so a file written in this same second still
                   ' passes the time filter.
                   Dim started As DateTime = DateTime.Now.AddSeconds(-1)
                   WithPrintSet(frm, Sub(p)
                                         ' Item 1 of the column list is the report's member count
                                         ' column; unchecked columns are left out of the export.
                                         p.ListView1.Items(1).Checked = False       '消费会员数
                                         p.Button4.PerformClick()
                                     End Sub)
                   ' The newest export written since the test began is taken, so older exports in
                   ' the temp folder are ignored.
                   Dim tsv = New DirectoryInfo(Path.GetTempPath()).GetFiles("VipAppExcel_*.tsv").Where(Function(f) f.LastWriteTime >= started).OrderBy(Function(f) f.LastWriteTime).Last()
                   ' Trailing tabs are trimmed so the expected lines don't depend on empty cells
                   ' at the end.
                   sheet = File.ReadAllLines(tsv.FullName).Select(Function(l) l.TrimEnd(ControlChars.Tab)).ToArray()
                   ' The export narrows unchecked columns on the report itself, and the report
                   ' must get them back afterwards.
                   Assert.True(frm.ListView1.Columns(1).Width > 3)     'the report's own column is back
               End Sub)
        ' The sheet holds a title, a line restating the query, the headings and the rows without
        ' the unchecked member count column.
        Assert.Equal({"消费点统计汇总", "营业时间:2033-06-15 00:00:00至2033-06-15 23:59:59,  会员类型:<所有>,  消费点:P01|报九一店",
                      "消费地" & vbTab & "消费总额" & vbTab & "卡消费额" & vbTab & "现金消费" & vbTab & "其他消费",
                      "P01|报九一店" & vbTab & "360" & vbTab & "300.00" & vbTab & "50.00" & vbTab & "10.00",
                      "合计:" & vbTab & "360" & vbTab & "300" & vbTab & "50" & vbTab & "10"}, sheet)
    End Sub

    <Fact>
    Public Sub PrintSetupLeavesAnUncheckedFirstColumnOutOfTheExcelExport()
        Dim sheet As String() = Nothing
        Ui.Run(Sub()
                   Session.Start()
                   Dim frm = Open(Of frmReportConsumeChain)("分店消费统计ToolStripMenuItem")
                   Report(frm, P01)
                   Dim started As DateTime = DateTime.Now.AddSeconds(-1)
                   WithPrintSet(frm, Sub(p)
                                         ' With the first column unchecked too, the place column
                                         ' is left out as well.
                                         p.ListView1.Items(0).Checked = False       '消费地
                                         p.ListView1.Items(1).Checked = False       '消费会员数
                                         p.Button4.PerformClick()
                                     End Sub)
                   Dim tsv = New DirectoryInfo(Path.GetTempPath()).GetFiles("VipAppExcel_*.tsv").Where(Function(f) f.LastWriteTime >= started).OrderBy(Function(f) f.LastWriteTime).Last()
                   ' Skip(2) drops the title and query lines, which are checked by the previous
                   ' test.
                   sheet = File.ReadAllLines(tsv.FullName).Skip(2).Select(Function(l) l.TrimEnd(ControlChars.Tab)).ToArray()
               End Sub)
        Assert.Equal({"消费总额" & vbTab & "卡消费额" & vbTab & "现金消费" & vbTab & "其他消费",
                      "360" & vbTab & "300.00" & vbTab & "50.00" & vbTab & "10.00",
                      "360" & vbTab & "300" & vbTab & "50" & vbTab & "10"}, sheet)
    End Sub

    <Fact>
    Public Sub PrintingGoesToThePrinterAndWithoutItTheDialogSaysSo()
        Const strKey As String = "frmReportConsumeChainListView1"
        ' The report's saved printer default is read first so the finally block can put it back,
        ' whatever the test does to it.
        Dim strSaved As String = mdlIniFile.ReadReportConfig(strKey)
        Dim printed As Boolean
        Dim refused As String = ""
        Try
            Ui.Run(Sub()
                       Session.Start()
                       Dim frm = Open(Of frmReportConsumeChain)("分店消费统计ToolStripMenuItem")
                       Report(frm, P01)
                       ' Messages are cleared so that any message from the print below counts
                       ' against it.
                       Ui.Messages.Clear()
                       ' Printed after a preview.
                       WithPrintSet(frm, Sub(p)
                                             ' The preview is closed as soon as it shows, so
                                             ' Button6 returns.
                                             Ui.OnShown(Of PrintPreviewDialog)(Sub(d) d.Close())
                                             p.Button6.PerformClick()
                                             Dim job As Integer = LastJob()
                                             p.Button3.PerformClick()
                                             ' A successful print closes the dialog, shows no
                                             ' message and adds a job to the POS queue.
                                             printed = Not p.Visible And Ui.Messages.Count = 0 And LastJob() > job
                                         End Sub)
                       ' The default saved for this report names a printer that is no longer there.
                       mdlIniFile.SaveReportConfig(strKey, "0,无此打印机/*/,")
                       WithPrintSet(frm, Sub(p)
                                             p.Button3.PerformClick()
                                             refused = p.Text & " " & p.Visible & " " & String.Join(";", Ui.Messages)
                                         End Sub)
                   End Sub)
        Finally
            ' Restored even on failure, so later tests see the report's own saved printer.
            mdlIniFile.SaveReportConfig(strKey, strSaved)
        End Try
        Assert.True(printed)
        ' The dialog stays open with its caption and shows the printing system's refusal for the
        ' missing printer.
        Assert.Equal("打印选项设置.. True Settings to access printer '无此打印机' are not valid.", refused)
    End Sub
End Class
