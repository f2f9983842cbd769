''' <summary>
''' Builds a one-day hotel operating report for a chosen branch or for all branches in ListView1,
''' and appends a summary of member recharges. On load, InitBasic fills ComboBox1 with 'number|name'
''' entries. RefreshReport then runs at once only when the data source type is 0; otherwise Button1
''' runs it, and Button2 passes the filled list to a print-settings dialog. RefreshReport reads
''' report rows ordered by TempID. Each change of TempID becomes a group total, a blank spacer and a
''' new coloured group header, using running sums in local variables that are reset for each group.
''' Each refresh takes the chain filter from ComboBox1 and the date from DateTimePicker1, and both
''' queries reuse the mds data set and the sqlstr string.
''' </summary>
Public Class frmGPReportHotelDay
    Dim m_blnFristRefresh As Boolean
    Dim intRoomAllSumCount As Integer
    Dim m_fltSumRoomScoreDay As Double '合计本日消费折旧
    Dim m_fltSumRoomScoreMonth As Double '合计本月消费折旧
    Dim m_fltSumRoomScoreYear As Double '合计本年消费折旧
    Dim m_fltSumRoomScoreLast As Double '合计上年消费折旧
    Dim m_intSumRoomSitedCount As Integer '合计占用房间数
    Dim m_intSumRoomCountDay As Long   '合计本日入住人数
    Dim m_intSumRoomCountMonth As Long '合计本月入住人数
    Dim m_intSumRoomCountYear As Long  '合计本年入住人数
    Dim m_intSumRoomCountLast As Long  '合计上年入住人数

    ''' <summary>
    ''' The date is set before the chain list is filled, so a first refresh reports today. The chain
    ''' selector can be changed only when both the all-chain flag and the report chain-selection
    ''' flag are set; otherwise the report stays on the chain that InitBasic preselects in the box.
    ''' </summary>
    Private Sub frmGPReportHotelDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        Call InitBasic()
        If (main_ParamList.m_blnIsAllChain = True) Then
            If (main_ParamList.m_blnReportCanSelChain = True) Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' An automatic first refresh happens only for data source type 0. For any other value the
        ' list stays empty until Button1 is pressed.
        If (main_ParamList.m_intDataSourceType = 0) Then
            Call RefreshReport()
        End If
    End Sub

    '重新调整窗体大小
    Private Sub ReSizeForm()
        ' Sizes both group boxes to the form and the list to the lower box. The fixed offsets
        ' leave room for the form border, so the list grows and shrinks with the window on every
        ' Resize event.
        Me.GroupBox1.Width = Me.Width - 7
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.Height - Me.GroupBox2.Top - 27
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
    End Sub

    ''' <summary>
    ''' The handler name differs from this form's name, but its Handles clause ties it to this
    ''' form's Resize event.
    ''' </summary>
    Private Sub frmReportConsumeTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    '初始化连锁店选择列表
    Private Sub InitBasic()
        ' Any failure while loading chains jumps to L0, which only closes the wait panel. The
        ' combo box then keeps whatever entries were added before the error.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' The list always starts with the '<所有>' entry, which RefreshReport treats as 'no chain
        ' filter', followed by the current chain in 'number|name' form.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        Dim lngRow As Long
        Dim i As Long
        Dim ItemText As String = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(ItemText)

        ' Loads every other branch. The current chain is left out here because it was already
        ' added above, so it is not listed twice. Single quotes in the chain number are doubled so
        ' the SQL string literal stays intact.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRow = mds.Tables(0).Rows.Count()
                If (lngRow > 0) Then
                    lngRow = lngRow - 1
                    For i = 0 To lngRow Step 1
                        ' Builds the same 'number|name' form as the first entry: number A01 with
                        ' name East gives 'A01|East'. A NULL number yields '|East', which
                        ' RefreshReport later turns into an empty chain number.
                        If (IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False) Then
                            ItemText = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                        Else
                            ItemText = ""
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False) Then
                            ItemText = ItemText + "|" + Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                        Else
                            ItemText = ItemText & "|"
                        End If
                        ComboBox1.Items.Add(ItemText)
                    Next
                End If
            End If
            ' Empties the shared data set so the next query starts from a clean set.
            mds.Clear()
        End If
        ' Selects the current chain by setting the text, so the report defaults to the logged-in
        ' branch rather than to all branches.
        ItemText = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = ItemText

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim FrmPrintSet As New frmListViewPrintSet

        FrmPrintSet.m_objListView = ListView1
        FrmPrintSet.m_strReportTitle = "分店住房账目统计表"
        ' The subtitle carries the picker's date (including its time part) and the combo text, so
        ' the printout records which branch, or '<所有>', it covers.
        FrmPrintSet.m_strReportSubTitle = "营业日期:" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + ", 消费点:" + Trim(Me.ComboBox1.Text)
        ' A form shown with ShowDialog is only hidden when closed, not disposed, so it is disposed
        ' explicitly once the dialog returns.
        FrmPrintSet.ShowDialog()
        FrmPrintSet.Dispose()
        FrmPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list: first the grouped day report from QUAVOTIX_QUAVOTIX_HotelDayReport,
    ''' then the member recharge summary. Any error jumps to L0, which closes the wait panel and
    ''' leaves the list as far as it was built.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0

        Dim strPreTDate As String
        Dim listItem As ListViewItem
        Dim lngR As Long
        Dim lngRow As Long

        ' Only the date part of the picker is used. The day is queried as a string range from that
        ' date up to the same date at 23:59:59.
        Dim SDate As Date = Me.DateTimePicker1.Value
        strPreTDate = SDate.ToString("yyyy-MM-dd")

        Dim dblDayMingxika As Double  '本日内容
        Dim dblMonthAddCount As Double '本月累计内容
        Dim dblYearAddCount As Double  '本年累计内容
        Dim dblLastYear As Double  '上年同月内容

        ' Running group totals for the four value columns, in this order: day, month
        ' (TempMonthVal), year (TempYearVal) and last year (TempLastYVal). For groups 5, 6 and 7
        ' they hold weighted sums until the total row divides them.
        Dim dblSumDayMingxika As Double  '本日合计
        Dim dblSumLastMonthDay As Double  '本月累计合计
        Dim dblSumMonthAddCount As Double '本年累计合计
        Dim dblSumYearAddCount As Double  '上年同月合计

        Dim dblRoomScoreDay As Double  '本日附加值
        Dim dblRoomScoreMonth As Double  '本月累计附加值
        Dim dblRoomScoreYear As Double  '本年累计附加值
        Dim dblRoomScoreLast As Double  '上年同月附加值

        ' Per-group sums of the Other* columns (day, month, year, last year). They are reset
        ' together with the totals and grow only in groups 5, 6, 7, 15 and 16.
        Dim dblSumRoomScoreDay As Double  '本日附加值合计
        Dim dblSumRoomCountDay As Double  '本月累计附加值合计
        Dim dblSumRoomCountMonth As Double  '本年累计附加值合计
        Dim dblSumRoomCountYear As Double  '上年同月附加值合计

        Dim dblTongqi As Double    '同期增长
        Dim lngSelectIndex As Integer

        dblSumDayMingxika = 0
        dblSumLastMonthDay = 0
        dblSumMonthAddCount = 0
        dblSumYearAddCount = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        Dim TempID As Integer
        Dim TempIDPre As Integer

        ' Remembers the selected row so the same position can be selected again after the list is
        ' rebuilt. With no selection, index 0 is kept, so the first row gets selected.
        lngSelectIndex = 0
        If (Me.ListView1.SelectedItems.Count > 0) Then
            lngSelectIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        Dim strChainNo As String

        ' Reduces 'number|name' to the part before the bar: 'A01|East' gives 'A01'. Text without a
        ' bar becomes an empty number, and '<所有>' is kept as it is to mean no chain filter.
        strChainNo = Trim(ComboBox1.Text)
        If (strChainNo <> "<所有>") Then
            Dim i As Long
            i = InStr(strChainNo, "|")
            If (i > 0) Then
                strChainNo = Mid(strChainNo, 1, i - 1)
            Else
                strChainNo = ""
            End If
        End If

        sqlstr = "Select * From QUAVOTIX_QUAVOTIX_HotelDayReport"
        sqlstr = sqlstr & " Where HotelDay>='" & strPreTDate & "' And HotelDay<='" & strPreTDate & " 23:59:59'"
        If (strChainNo <> "<所有>") Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        ' Ordering by TempID keeps each group's rows together. The grouping below depends on this,
        ' because any change of TempID between consecutive rows closes a group.
        sqlstr = sqlstr & " Order By TempID ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngR = mds.Tables(0).Rows.Count()
                If (lngR > 0) Then
                    lngR = lngR - 1
                    ' Seeds TempIDPre from the first row (lngRow is still 0 here). This way the
                    ' first row does not count as a group change, and no empty total is written
                    ' before it.
                    If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempID")) = False) Then
                        TempID = CInt(mds.Tables(0).Rows(lngRow).Item("TempID"))
                    Else
                        TempID = 0
                    End If
                    TempIDPre = TempID
                    ' The loop runs one pass past the last row. That extra pass sets a TempID
                    ' different from the previous one, which forces the last group's total row;
                    ' the loop then exits before any row is read.
                    For lngRow = 0 To lngR + 1 Step 1
                        listItem = New ListViewItem()
                        If (lngRow > lngR) Then
                            TempID = TempIDPre + 1 '多走一遍,给末组加合计
                        ElseIf (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempID")) = False) Then
                            TempID = CInt(mds.Tables(0).Rows(lngRow).Item("TempID"))
                        Else
                            TempID = 0
                        End If
                        ' Only before the first data row is a header added here; every later
                        ' header is added right after the previous group's total.
                        If (lngRow = 0) Then  '组合标题
                            Select Case TempIDPre
                                Case 1
                                    listItem.Text = "客源类型统计"
                                Case 2
                                    listItem.Text = "房费营业统计"
                                Case 3
                                    listItem.Text = "营业收入统计"
                                Case 4
                                    listItem.Text = "总台收款统计"
                                Case 5
                                    listItem.Text = "平均房价统计∑"
                                Case 6
                                    listItem.Text = "平均房价(不含免费房)"
                                Case 7
                                    listItem.Text = "平均房价(不含钟点房)"
                                Case 15
                                    listItem.Text = "出租率统计∑"
                                Case 16
                                    listItem.Text = "出租率(不含免费房)"
                                Case 20
                                    listItem.Text = "其他入住统计"
                                Case Else
                                    listItem.Text = "其他统计"
                            End Select
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.BackColor = Color.NavajoWhite
                            ListView1.Items.Add(listItem)
                            listItem = New ListViewItem()
                        End If
                        ' A change of TempID means the previous group has ended, so its total row
                        ' is written before the current row is processed.
                        If (TempIDPre <> TempID) Then '加入统计项内容
                            listItem.Text = "合计:"

                            ' Groups 5, 6 and 7 hold weighted sums, so each total is divided by
                            ' the sum of its weights to give a weighted average. For example, rows
                            ' of 200 with weight 10 and 300 with weight 30 give (2000 + 9000) / 40
                            ' = 275. A zero weight sum sets that total to 0 instead of dividing.
                            If (TempIDPre = 5 Or TempIDPre = 6 Or TempIDPre = 7) Then
                                If (dblSumRoomScoreDay = 0) Then
                                    dblSumDayMingxika = 0
                                Else
                                    dblSumDayMingxika = Math.Round(dblSumDayMingxika / dblSumRoomScoreDay, 2)
                                End If
                                If (dblSumRoomCountDay = 0) Then
                                    dblSumLastMonthDay = 0
                                Else
                                    dblSumLastMonthDay = Math.Round(dblSumLastMonthDay / dblSumRoomCountDay, 2)
                                End If
                                If (dblSumRoomCountMonth = 0) Then
                                    dblSumMonthAddCount = 0
                                Else
                                    dblSumMonthAddCount = Math.Round(dblSumMonthAddCount / dblSumRoomCountMonth, 2)
                                End If
                                If (dblSumRoomCountYear = 0) Then
                                    dblSumYearAddCount = 0
                                Else
                                    dblSumYearAddCount = Math.Round(dblSumYearAddCount / dblSumRoomCountYear, 2)
                                End If
                            End If

                            listItem.SubItems.Add(Trim(dblSumDayMingxika.ToString))
                            listItem.SubItems.Add(Trim(dblSumLastMonthDay.ToString))
                            listItem.SubItems.Add(Trim(dblSumMonthAddCount.ToString))
                            listItem.SubItems.Add(Trim(dblSumYearAddCount.ToString))
                            ' Appends the weight sums in brackets after the totals, with a percent
                            ' sign added for groups 15 and 16. Other groups show only the plain
                            ' sums.
                            If (TempIDPre = 5 Or TempIDPre = 6 Or TempIDPre = 7) Then
                                listItem.SubItems(1).Text = listItem.SubItems(1).Text + " [" + FormatStrLength(dblSumRoomScoreDay.ToString, 3, False) + "]"
                                listItem.SubItems(2).Text = listItem.SubItems(2).Text + " [" + FormatStrLength(dblSumRoomCountDay.ToString, 3, False) + "]"
                                listItem.SubItems(3).Text = listItem.SubItems(3).Text + " [" + FormatStrLength(dblSumRoomCountMonth.ToString, 3, False) + "]"
                                listItem.SubItems(4).Text = listItem.SubItems(4).Text + " [" + FormatStrLength(dblSumRoomCountYear.ToString, 3, False) + "]"
                            ElseIf (TempIDPre = 15 Or TempIDPre = 16) Then
                                listItem.SubItems(1).Text = listItem.SubItems(1).Text + "% [" + FormatStrLength(dblSumRoomScoreDay.ToString, 3, False) + "]"
                                listItem.SubItems(2).Text = listItem.SubItems(2).Text + "% [" + FormatStrLength(dblSumRoomCountDay.ToString, 3, False) + "]"
                                listItem.SubItems(3).Text = listItem.SubItems(3).Text + "% [" + FormatStrLength(dblSumRoomCountMonth.ToString, 3, False) + "]"
                                listItem.SubItems(4).Text = listItem.SubItems(4).Text + "% [" + FormatStrLength(dblSumRoomCountYear.ToString, 3, False) + "]"
                            End If

                            ' The total's growth compares the month total with the last-year
                            ' total, as the detail rows do. Month 120 against last year 100 gives
                            ' (120 - 100) * 100 / 100 = 20%. A last-year total of 0 is shown as
                            ' 100%.
                            dblTongqi = dblSumLastMonthDay - dblSumYearAddCount
                            If (dblSumYearAddCount = 0) Then
                                dblTongqi = 100 '上年同月为0时按100%计
                            Else
                                dblTongqi = Math.Round(dblTongqi * 100 / dblSumYearAddCount, 2)
                            End If
                            listItem.SubItems.Add(Trim(dblTongqi.ToString) + "%")
                            ListView1.Items.Add(listItem)
                            ' On the extra pass after the last row there is no next group, so the
                            ' loop ends right after the final total.
                            If (lngRow > lngR) Then Exit For

                            ' A blank spacer row separates the finished group from the header of
                            ' the next one.
                            listItem = New ListViewItem()
                            listItem.Text = " "
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            ListView1.Items.Add(listItem)

                            listItem = New ListViewItem()
                            Select Case TempID
                                Case 1
                                    listItem.Text = "客源类型统计"
                                Case 2
                                    listItem.Text = "房费营业统计"
                                Case 3
                                    listItem.Text = "营业收入统计"
                                Case 4
                                    listItem.Text = "总台收款统计"
                                Case 5
                                    listItem.Text = "平均房价统计∑"
                                Case 6
                                    listItem.Text = "平均房价(不含免费房)"
                                Case 7
                                    listItem.Text = "平均房价(不含钟点房)"
                                Case 15
                                    listItem.Text = "出租率统计∑"
                                Case 16
                                    listItem.Text = "出租率(不含免费房)"
                                Case 20
                                    listItem.Text = "其他入住统计"
                                Case Else
                                    listItem.Text = "其他统计"
                            End Select
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.SubItems.Add(" ")
                            listItem.BackColor = Color.NavajoWhite
                            ListView1.Items.Add(listItem)  '加入统计项内容

                            ' Resets all eight accumulators and moves TempIDPre to the new group,
                            ' so the current row starts the new group's sums.
                            dblSumDayMingxika = 0
                            dblSumLastMonthDay = 0
                            dblSumMonthAddCount = 0
                            dblSumYearAddCount = 0

                            dblSumRoomScoreDay = 0
                            dblSumRoomCountDay = 0
                            dblSumRoomCountMonth = 0
                            dblSumRoomCountYear = 0
                            TempIDPre = TempID
                            listItem = New ListViewItem()
                        End If

                        ' Detail row: the name and the four values are shown as returned, and any
                        ' NULL value is shown and counted as 0.
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempName")) = False) Then
                            listItem.Text = Trim(mds.Tables(0).Rows(lngRow).Item("TempName").ToString)
                        Else
                            listItem.Text = " "
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempDayVal")) = False) Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("TempDayVal").ToString))
                            dblDayMingxika = CDbl(mds.Tables(0).Rows(lngRow).Item("TempDayVal"))
                        Else
                            listItem.SubItems.Add("0")
                            dblDayMingxika = 0
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempMonthVal")) = False) Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("TempMonthVal").ToString))
                            dblMonthAddCount = CDbl(mds.Tables(0).Rows(lngRow).Item("TempMonthVal"))
                        Else
                            listItem.SubItems.Add("0")
                            dblMonthAddCount = 0
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempYearVal")) = False) Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("TempYearVal").ToString))
                            dblYearAddCount = CDbl(mds.Tables(0).Rows(lngRow).Item("TempYearVal"))
                        Else
                            listItem.SubItems.Add("0")
                            dblYearAddCount = 0
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("TempLastYVal")) = False) Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("TempLastYVal").ToString))
                            dblLastYear = CDbl(mds.Tables(0).Rows(lngRow).Item("TempLastYVal"))
                        Else
                            listItem.SubItems.Add("0")
                            dblLastYear = 0
                        End If

                        ' Row growth in percent is (month - last year) * 100 / last year, rounded
                        ' to two places: 150 against 120 gives 25. A last-year value of 0 is
                        ' reported as 100%.
                        dblTongqi = dblMonthAddCount - dblLastYear
                        If (dblLastYear = 0) Then
                            dblTongqi = 100 '上年同月为0时按100%计
                        Else
                            dblTongqi = Math.Round(dblTongqi * 100 / dblLastYear, 2)
                        End If
                        listItem.SubItems.Add(Trim(dblTongqi.ToString) + "%")
                        ' In the average-price groups, each value is weighted by its matching
                        ' Other* column, which is shown in brackets beside it. Both the weighted
                        ' value and the weight are added to the group sums, so the total row can
                        ' compute the averages.
                        If (TempID = 5 Or TempID = 6 Or TempID = 7) Then
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherDayVal")) = False) Then
                                dblRoomScoreDay = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherDayVal"))
                            Else
                                dblRoomScoreDay = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherMonthVal")) = False) Then
                                dblRoomScoreMonth = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherMonthVal"))
                            Else
                                dblRoomScoreMonth = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherYearVal")) = False) Then
                                dblRoomScoreYear = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherYearVal"))
                            Else
                                dblRoomScoreYear = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherLastYVal")) = False) Then
                                dblRoomScoreLast = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherLastYVal"))
                            Else
                                dblRoomScoreLast = 0
                            End If
                            listItem.SubItems(1).Text = listItem.SubItems(1).Text + " [" + FormatStrLength(dblRoomScoreDay.ToString, 3, False) + "]"
                            listItem.SubItems(2).Text = listItem.SubItems(2).Text + " [" + FormatStrLength(dblRoomScoreMonth.ToString, 3, False) + "]"
                            listItem.SubItems(3).Text = listItem.SubItems(3).Text + " [" + FormatStrLength(dblRoomScoreYear.ToString, 3, False) + "]"
                            listItem.SubItems(4).Text = listItem.SubItems(4).Text + " [" + FormatStrLength(dblRoomScoreLast.ToString, 3, False) + "]"

                            dblSumDayMingxika = dblSumDayMingxika + dblDayMingxika * dblRoomScoreDay
                            dblSumLastMonthDay = dblSumLastMonthDay + dblMonthAddCount * dblRoomScoreMonth
                            dblSumMonthAddCount = dblSumMonthAddCount + dblYearAddCount * dblRoomScoreYear
                            dblSumYearAddCount = dblSumYearAddCount + dblLastYear * dblRoomScoreLast

                            dblSumRoomScoreDay = dblSumRoomScoreDay + dblRoomScoreDay
                            dblSumRoomCountDay = dblSumRoomCountDay + dblRoomScoreMonth
                            dblSumRoomCountMonth = dblSumRoomCountMonth + dblRoomScoreYear
                            dblSumRoomCountYear = dblSumRoomCountYear + dblRoomScoreLast
                        ElseIf (TempID = 15 Or TempID = 16) Then
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherDayVal")) = False) Then
                                dblRoomScoreDay = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherDayVal"))
                            Else
                                dblRoomScoreDay = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherMonthVal")) = False) Then
                                dblRoomScoreMonth = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherMonthVal"))
                            Else
                                dblRoomScoreMonth = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherYearVal")) = False) Then
                                dblRoomScoreYear = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherYearVal"))
                            Else
                                dblRoomScoreYear = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("OtherLastYVal")) = False) Then
                                dblRoomScoreLast = CDbl(mds.Tables(0).Rows(lngRow).Item("OtherLastYVal"))
                            Else
                                dblRoomScoreLast = 0
                            End If
                            listItem.SubItems(1).Text = listItem.SubItems(1).Text + "% [" + FormatStrLength(dblRoomScoreDay.ToString, 3, False) + "]"
                            listItem.SubItems(2).Text = listItem.SubItems(2).Text + "% [" + FormatStrLength(dblRoomScoreMonth.ToString, 3, False) + "]"
                            listItem.SubItems(3).Text = listItem.SubItems(3).Text + "% [" + FormatStrLength(dblRoomScoreYear.ToString, 3, False) + "]"
                            listItem.SubItems(4).Text = listItem.SubItems(4).Text + "% [" + FormatStrLength(dblRoomScoreLast.ToString, 3, False) + "]"

                            dblSumDayMingxika = dblSumDayMingxika + dblDayMingxika
                            dblSumLastMonthDay = dblSumLastMonthDay + dblMonthAddCount
                            dblSumMonthAddCount = dblSumMonthAddCount + dblYearAddCount
                            dblSumYearAddCount = dblSumYearAddCount + dblLastYear

                            dblSumRoomScoreDay = dblSumRoomScoreDay + dblRoomScoreDay
                            dblSumRoomCountDay = dblSumRoomCountDay + dblRoomScoreMonth
                            dblSumRoomCountMonth = dblSumRoomCountMonth + dblRoomScoreYear
                            dblSumRoomCountYear = dblSumRoomCountYear + dblRoomScoreLast
                        Else
                            dblSumDayMingxika = dblSumDayMingxika + dblDayMingxika
                            dblSumLastMonthDay = dblSumLastMonthDay + dblMonthAddCount
                            dblSumMonthAddCount = dblSumMonthAddCount + dblYearAddCount
                            dblSumYearAddCount = dblSumYearAddCount + dblLastYear

                        End If
                        ' The detail row is added after any total and header written above, so it
                        ' lands under its own group header.
                        ListView1.Items.Add(listItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' A spacer and a coloured header always follow the day report, even when the day query
        ' returned no rows or no recharges exist.
        listItem = New ListViewItem()
        listItem.Text = " "
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        ListView1.Items.Add(listItem)

        Dim dblSumPayment As Double
        Dim dblSumDeposit As Double
        listItem = New ListViewItem()
        listItem.Text = "会员充值统计汇总"
        listItem.SubItems.Add("充值金额")
        listItem.SubItems.Add("赠送金额")
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        listItem.SubItems.Add(" ")
        listItem.BackColor = Color.NavajoWhite
        ListView1.Items.Add(listItem)
        dblSumPayment = 0
        dblSumDeposit = 0
        ' Sums the paid and free amounts per chain and payment type for the selected day, joined
        ' to Chain_Infor. Rows where both amounts are zero are left out, and the chain filter
        ' applies only when a chain other than '<所有>' is selected.
        sqlstr = "Select a.Chain_No,b.Chain_Name,a.PayMent_Type,Sum(a.PayFor_Val)As SumPayFor,Sum(a.PayFree_Val)As SumPayFree"
        sqlstr = sqlstr & " From VIP_Consume_List a,Chain_Infor b Where a.Chain_No=b.Chain_No"
        If (strChainNo <> "<所有>") Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " And a.Trade_Date>='" & strPreTDate & "' And Trade_Date<='" & strPreTDate & " 23:59:59'"
        sqlstr = sqlstr & " And (a.PayFor_Val <> 0 Or a.PayFree_Val <> 0)"
        sqlstr = sqlstr & " Group By a.Chain_No,b.Chain_Name,a.PayMent_Type"
        sqlstr = sqlstr & " Order By a.Chain_No ASC,a.PayMent_Type ASC"
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngR = mds.Tables(0).Rows.Count()
                If (lngR > 0) Then
                    lngR = lngR - 1
                    For lngRow = 0 To lngR Step 1
                        listItem = New ListViewItem()
                        ' Each recharge row shows only the payment type and its two sums. The
                        ' chain number and name are read but not displayed, so rows of different
                        ' chains with the same type appear as separate lines.
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("PayMent_Type")) = False) Then
                            listItem.Text = mds.Tables(0).Rows(lngRow).Item("PayMent_Type").ToString
                        Else
                            listItem.Text = ""
                        End If
                        ' NULL sums are shown as 0 and are left out of the totals.
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumPayFor")) = False) Then
                            listItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("SumPayFor").ToString)
                            dblSumPayment = dblSumPayment + mds.Tables(0).Rows(lngRow).Item("SumPayFor")
                        Else
                            listItem.SubItems.Add("0")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumPayFree")) = False) Then
                            listItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("SumPayFree").ToString)
                            dblSumDeposit = dblSumDeposit + mds.Tables(0).Rows(lngRow).Item("SumPayFree")
                        Else
                            listItem.SubItems.Add("0")
                        End If
                        ListView1.Items.Add(listItem)
                    Next
                    ' The total row is added only when at least one recharge row exists, with both
                    ' totals fixed to two decimals.
                    listItem = New ListViewItem()
                    listItem.Text = "合计:"
                    listItem.SubItems.Add(Trim(dblSumPayment.ToString("F2")))
                    listItem.SubItems.Add(Trim(dblSumDeposit.ToString("F2")))
                    listItem.SubItems.Add(" ")
                    listItem.SubItems.Add(" ")
                    listItem.SubItems.Add(" ")
                    ListView1.Items.Add(listItem)
                End If
            End If
            mds.Clear()
        End If

        ' Selects the remembered row again only when the rebuilt list is long enough. The index
        ' refers to the new list, so if the groups changed, the selection may fall on a different
        ' line.
        If (ListView1.Items.Count > lngSelectIndex) Then
            ListView1.Items(lngSelectIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

End Class
