''' <summary>
''' Builds a per-branch summary of hotel room accounts in ListView1 for the date range in the two
''' pickers, optionally narrowed to one branch chosen in ComboBox1. On load, InitBasic fills
''' ComboBox1 with "number|name" entries from Chain_Infor, then RefreshReport runs two queries. The
''' first gives each branch's counted report days and room count. The second gives per-branch sums
''' keyed by TempID, which RefreshReport walks in order to emit one row per branch and then a total
''' row. Button1 reruns the report, Button2 passes the filled list to a print dialog, and Buttons 4
''' and 5 open related report windows inside frmMain.
''' </summary>
Public Class frmGPReportHotelReportAll

    ''' <summary>
    ''' The end date is the date part of GetServerDate(True) and the start date is ten days earlier;
    ''' both ends fall inside the query bounds, so the default span covers eleven days. InitBasic
    ''' must run before RefreshReport because RefreshReport reads the branch filter from
    ''' ComboBox1.Text, and InitBasic sets that text to "&lt;所有&gt;", which means no filter.
    ''' </summary>
    Private Sub frmGPReportHotelReportAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker2.Value = GetServerDate(True).Date
        DateTimePicker1.Value = DateTimePicker2.Value.AddDays(-10)
        InitBasic()

        RefreshReport()
    End Sub
    ''' <summary>
    ''' GroupBox2 and ListView1 are sized from the form's current size with fixed offsets, so the
    ''' list follows the window; GroupBox2's height also depends on its Top, so moving it in the
    ''' designer changes the list height.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmGPReportHotelReportAll_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" followed by one "Chain_No|Chain_Name" entry per
    ''' Chain_Infor row. RefreshReport keeps only the text before the first "|", so the number must
    ''' come first. A null number or name becomes an empty part, e.g. a null name gives "12|". Any
    ''' runtime error jumps to L0, which closes the wait indicator and discards the error, keeping
    ''' whatever entries were already added.
    ''' </summary>
    Private Sub InitBasic()
        Dim i, RowIndex As Long, RowText As String
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For RowIndex = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(RowIndex).Item("ItemNo")) Then
                            RowText = Trim(mds.Tables(0).Rows(RowIndex).Item("ItemNo").ToString)
                        Else
                            RowText = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(RowIndex).Item("ItemText")) Then
                            RowText = RowText & "|" & Trim(mds.Tables(0).Rows(RowIndex).Item("ItemText").ToString)
                        Else
                            RowText = RowText & "|"
                        End If
                        ComboBox1.Items.Add(RowText)
                    Next
                End If
            End If
            ' Empties the DataSet's tables once their values have been copied into the combo.
            mds.Clear()
        End If
        ' Selecting the no-filter entry here makes the first report on load cover all branches.
        ComboBox1.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands the live ListView1 to frmListViewPrintSet with a fixed title and a subtitle built from
    ''' both picker dates in yyyy-MM-dd form and the combo text. The rows come from the last
    ''' refresh, while the subtitle reads the pickers and combo at click time. A form shown with
    ''' ShowDialog is not disposed when it closes, which is why Dispose is called explicitly.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmListViewPrintSet
        frm.m_objListView = ListView1
        frm.m_strReportTitle = "分店住房账目统计表"
        frm.m_strReportSubTitle = "营业日期:" & _
            DateTimePicker1.Value.ToString("yyyy-MM-dd") & " 至 " & DateTimePicker2.Value.ToString("yyyy-MM-dd") _
            & ", 消费点:" & _
            Trim(ComboBox1.Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the database using the current date range, branch filter,
    ''' CheckBox1 and radio buttons.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        RefreshReport()
    End Sub
    Private m_blnFristRefresh As Boolean
    ''' <summary>
    ''' RefreshReport declares locals named intRoomAllSumCount, m_fltSumRoomScoreDay and
    ''' m_fltSumRoomScoreMonth, so its assignments go to those locals and leave these fields
    ''' unchanged.
    ''' </summary>
    Private intRoomAllSumCount As Integer
    Private m_fltSumRoomScoreDay, m_fltSumRoomScoreMonth, m_fltSumRoomScoreYear, m_fltSumRoomScoreLast As Double
    Private m_intSumRoomSitedCount As Integer
    Private m_intSumRoomCountDay, m_intSumRoomCountMonth, m_intSumRoomCountYear, m_intSumRoomCountLast As Long

    ''' <summary>
    ''' Saves the selected row index, clears the list and derives the branch filter. It then loads
    ''' per-branch day and room counts into Chain, and per-branch, per-TempID sums into mds, which
    ''' it walks as a control break on Chain_No. Each change of branch emits a row for the finished
    ''' branch and adds that row's values to the running totals. After the loop it emits the last
    ''' branch and a "合计:" row. Any runtime error jumps to L1, which closes the wait indicator and
    ''' frees Chain, leaving the rows added so far in place.
    ''' </summary>
    Private Sub RefreshReport()
        Dim Ra, TotalRoomNum, TotalRoomCount, TotalMoneyGrid, TotalSaleMoney, TotalHasChkCount2, dblRate As Double
        Dim def_Room_money, def_Room_day_money, def_Room_month_money, def_Room_year_money, def_Room_Last_money As Double
        Dim m_fltSumRoomScoreDay, m_fltSumRoomScoreMonth As Double
        Dim dblAvg, CgDiscountMoney, Cg2, ChkRoomMoney2, Cg As Double
        Dim intRoomAllSumCount, j, m, k, n As Integer
        Dim oneList As ListViewItem
        Dim Row, i As Long
        Dim Chain_No, ItemText, RoomChainNo, strCon As String
        Dim Chain As DataSet
        On Error GoTo L1
        Dim TotalRoomCount2 As Double = 0
        Dim TotalMoneyGrid2 As Double = 0
        Dim MoneyFree2 As Double = 0
        Dim MoneyFree As Double = 0
        Dim DiscountMoney2 As Double = 0
        Dim TotalMoney2 As Double = 0
        Dim CardMoney2 As Double = 0
        Dim TotalSaleMoney2 As Double = 0
        Dim CgDiscountMoney2 As Double = 0
        Dim CardMoney4 As Double = 0
        Chain = New DataSet
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ' m keeps the selected row's position so the same position can be reselected after the
        ' rebuild; it defaults to 0, so the first row is selected when nothing was selected
        ' before.
        m = 0
        If ListView1.SelectedItems.Count > 0 Then
            m = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' strCon first holds the branch filter: the text before the first "|" of the combo text,
        ' or empty for "<所有>" or for typed text without "|". Empty means every branch. Row is
        ' borrowed here for the separator's position, and strCon is later reused as the branch
        ' currently being accumulated.
        strCon = Trim(ComboBox1.Text)
        If strCon <> "<所有>" Then
            Row = InStr(strCon, "|")
            If Row > 0 Then
                strCon = Mid(strCon, 1, Row - 1)
            Else
                strCon = ""
            End If
        Else
            strCon = ""
        End If
        intRoomAllSumCount = 0
        ' Per branch, SDayCount is the number of distinct HotelDay values in the range, from the
        ' inner DISTINCT, and SRoomCount is the number of rooms listed in QUAVOTIX_Room_Inform.
        ' The UNION yields each count in its own row with 0 in the other column, and the outer Sum
        ' merges them. The join with Chain_Infor supplies the name and drops branches not listed
        ' there.
        sqlstr = "Select x.Chain_No,w.Chain_Name,Sum(DayCount)As SDayCount,Sum(RoomCount)As SRoomCount" & _
            " From(Select t.Chain_No,Count(t.HotelDay) As DayCount,0 As RoomCount"
        sqlstr = sqlstr & " From(Select DISTINCT Chain_No,HotelDay" & _
            " From QUAVOTIX_QUAVOTIX_HotelDayReport Where HotelDay>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "'"
        If strCon.Length > 0 Then
            ' Single quotes in the branch number are doubled so the value stays within the SQL
            ' string literal.
            sqlstr = sqlstr & " And Chain_No='" & strCon.Replace("'", "''") & "'"
        End If

        ' Appending " 23:59" to the end date keeps HotelDay values later on that day inside the
        ' range.
        sqlstr = sqlstr & " And HotelDay<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59') As t"

        sqlstr = sqlstr & " Group By t.Chain_No" & _
            " UNION Select Chain_No,0 As DayCount,Count(Room_No)As RoomCount" & _
            " From QUAVOTIX_Room_Inform Group By Chain_No) As x,Chain_Infor w Where x.Chain_No=w.Chain_No" & _
            " Group By x.Chain_No,w.Chain_Name"

        Chain = GetDateSet(sqlstr, True)

        If Not Chain Is Nothing Then
            If Chain.Tables.Count > 0 Then
                ' intRoomAllSumCount bounds the branch lookups below. It stays 0 when the query
                ' returns nothing, and every branch row then shows an empty name, zero rooms and
                ' zero ratios.
                intRoomAllSumCount = Chain.Tables(0).Rows.Count
            End If
        End If

        ' Returns one row per (Chain_No, TempID) pair, with SDayVal as the summed SumDayVal and
        ' SDayCount as the summed SumOtherDayVal. Ordering by Chain_No keeps each branch's rows
        ' together, which the control break below depends on.
        sqlstr = "Select Chain_No,TempID,Sum(SumDayVal)As SDayVal,Sum(SumOtherDayVal)As SDayCount From TV_GPReportTJ Where"
        sqlstr = sqlstr & " HotelDay>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "'" & _
                    " And HotelDay<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If strCon.Length > 0 Then
            sqlstr = sqlstr & " And Chain_No='" & strCon.Replace("'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By Chain_No,TempID Order By Chain_No,TempID ASC"
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Row = mds.Tables(0).Rows.Count
                If Row > 0 Then
                    ' The first row seeds the current branch in strCon before the loop, so the
                    ' loop's first row matches it and is stored instead of producing an empty
                    ' branch row.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TempID")) Then
                        n = mds.Tables(0).Rows(0).Item("TempID")
                    Else
                        n = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        Chain_No = mds.Tables(0).Rows(0).Item("Chain_No")
                    Else
                        Chain_No = ""
                    End If
                    strCon = Chain_No
                    k = n
                    For i = 0 To Row - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TempID")) Then
                            n = mds.Tables(0).Rows(i).Item("TempID")
                        Else
                            n = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            Chain_No = mds.Tables(0).Rows(i).Item("Chain_No")
                        Else
                            Chain_No = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SDayVal")) Then
                            TotalSaleMoney = mds.Tables(0).Rows(i).Item("SDayVal")
                        Else
                            TotalSaleMoney = 0
                        End If
                        ' This SDayCount is the summed SumOtherDayVal and is used only as the
                        ' divisor for TempIDs 5 to 7; it is unrelated to the SDayCount column of
                        ' Chain.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SDayCount")) Then
                            TotalHasChkCount2 = mds.Tables(0).Rows(i).Item("SDayCount")
                        Else
                            TotalHasChkCount2 = 0
                        End If
                        ' A row of the current branch stores its value under its TempID; TempIDs
                        ' not listed in the cases are ignored. After the Group By, each (Chain_No,
                        ' TempID) pair occurs once, so each case is set at most once per branch.
                        If Chain_No = strCon Then
                            Select Case n
                                Case 1
                                    def_Room_money = TotalSaleMoney
                                Case 51
                                    def_Room_day_money = TotalSaleMoney
                                Case 52
                                    def_Room_month_money = TotalSaleMoney
                                Case 53
                                    def_Room_year_money = TotalSaleMoney
                                Case 54
                                    def_Room_Last_money = TotalSaleMoney
                                Case 15
                                    m_fltSumRoomScoreDay = TotalSaleMoney
                                Case 16
                                    m_fltSumRoomScoreMonth = TotalSaleMoney
                                ' TempIDs 5, 6 and 7 are kept as averages: SDayVal divided by
                                ' SDayCount and rounded to two places, or 0 when the count is 0.
                                ' For example, a sum of 900 over a count of 4 gives 225.00.
                                Case 5
                                    If TotalHasChkCount2 = 0 Then
                                        TotalSaleMoney = 0
                                    Else
                                        TotalSaleMoney = Math.Round(TotalSaleMoney / TotalHasChkCount2, 2)
                                    End If
                                    dblAvg = TotalSaleMoney
                                Case 6
                                    If TotalHasChkCount2 = 0 Then
                                        TotalSaleMoney = 0
                                    Else
                                        TotalSaleMoney = Math.Round(TotalSaleMoney / TotalHasChkCount2, 2)
                                    End If
                                    CgDiscountMoney = TotalSaleMoney
                                Case 7
                                    If TotalHasChkCount2 = 0 Then
                                        TotalSaleMoney = 0
                                    Else
                                        TotalSaleMoney = Math.Round(TotalSaleMoney / TotalHasChkCount2, 2)
                                    End If
                                    Cg2 = TotalSaleMoney
                                Case 2
                                    ChkRoomMoney2 = TotalSaleMoney
                                Case 3
                                    Cg = TotalSaleMoney
                            End Select
                        Else
                            ' A different Chain_No means the previous branch is complete. Its row
                            ' is built from the values stored so far, then the totals are updated
                            ' and the stored values reset for the new branch.
                            oneList = New ListViewItem
                            TotalRoomNum = 0
                            Ra = 0
                            ItemText = ""
                            ' Looks up the finished branch in Chain by trimmed Chain_No to get its
                            ' name, day count Ra and room count. If no row matches, the name stays
                            ' empty and both counts stay 0.
                            For j = 0 To intRoomAllSumCount - 1
                                If Not IsDBNull(Chain.Tables(0).Rows(j).Item("Chain_No")) Then
                                    RoomChainNo = Trim(Chain.Tables(0).Rows(j).Item("Chain_No"))
                                Else
                                    RoomChainNo = ""
                                End If
                                If RoomChainNo = strCon Then
                                    If Not IsDBNull(Chain.Tables(0).Rows(j).Item("SDayCount")) Then
                                        Ra = Chain.Tables(0).Rows(j).Item("SDayCount")
                                    End If
                                    If Not IsDBNull(Chain.Tables(0).Rows(j).Item("SRoomCount")) Then
                                        TotalRoomNum = Chain.Tables(0).Rows(j).Item("SRoomCount")
                                    End If
                                    If Not IsDBNull(Chain.Tables(0).Rows(j).Item("Chain_Name")) Then
                                        ItemText = Chain.Tables(0).Rows(j).Item("Chain_Name")
                                    End If
                                End If
                            Next

                            ' The first column repeats the combo format: branch number, "|",
                            ' branch name.
                            oneList.Text = strCon & "|" & ItemText
                            oneList.SubItems.Add(TotalRoomNum.ToString)
                            ' TotalRoomCount is days times rooms; for example, 10 counted days and
                            ' 20 rooms give 200. It is the denominator for the percentage column
                            ' and the first ratio column.
                            TotalRoomCount = Ra * TotalRoomNum
                            ' TotalMoneyGrid is the TempID 1 sum minus the TempID 51 and 52 sums,
                            ' e.g. 5000 - 800 - 1200 = 3000.
                            TotalMoneyGrid = def_Room_money - def_Room_day_money - def_Room_month_money
                            oneList.SubItems.Add(Trim(def_Room_money.ToString))
                            oneList.SubItems.Add(Trim(TotalMoneyGrid.ToString))
                            oneList.SubItems.Add(Trim(def_Room_day_money.ToString))
                            oneList.SubItems.Add(Trim(def_Room_month_money.ToString))
                            oneList.SubItems.Add(Trim(def_Room_year_money.ToString))
                            oneList.SubItems.Add(Trim(def_Room_Last_money.ToString))
                            ' The percentage is the TempID 1 sum times 100 over TotalRoomCount;
                            ' with CheckBox1 checked, the TempID 52 sum is subtracted first. With
                            ' 150, 30 and 200 room-days, unchecked gives 150*100/200 = 75.00 and
                            ' checked gives 120*100/200 = 60.00. A zero TotalRoomCount shows "0"
                            ' instead.
                            If CheckBox1.Checked Then
                                If TotalRoomCount = 0 Then
                                    oneList.SubItems.Add("0")
                                Else
                                    oneList.SubItems.Add(Trim(Math.Round((def_Room_money - def_Room_month_money) * 100.0# / TotalRoomCount, 2).ToString("F2")))
                                End If
                            Else
                                If TotalRoomCount = 0 Then
                                    oneList.SubItems.Add("0")
                                Else
                                    oneList.SubItems.Add(Trim(Math.Round(def_Room_money * 100.0# / TotalRoomCount, 2).ToString("F2")))
                                End If
                            End If

                            ' Only one of the three averages is shown, chosen by the radio
                            ' buttons; with none checked, no sub-item is added here.
                            If Radio1.Checked Then
                                oneList.SubItems.Add(Trim(dblAvg.ToString("F2")))
                            ElseIf Radio2.Checked Then
                                oneList.SubItems.Add(Trim(CgDiscountMoney.ToString("F2")))
                            ElseIf Radio3.Checked Then
                                oneList.SubItems.Add(Trim(Cg2.ToString("F2")))
                            End If

                            oneList.SubItems.Add(Trim(ChkRoomMoney2.ToString("F2")))
                            oneList.SubItems.Add(Trim(Cg.ToString("F2")))
                            ' Two ratios of the TempID 2 sum follow: one per room-day, and one
                            ' against the TempID 1 sum. Each is 0 when its denominator is not
                            ' positive. For example, 600 over 200 room-days gives 3.00, and 600
                            ' against 1500 gives 0.40.
                            If TotalRoomCount > 0 Then
                                dblRate = Math.Round(ChkRoomMoney2 / TotalRoomCount, 2)
                            Else
                                dblRate = 0
                            End If
                            oneList.SubItems.Add(Trim(dblRate.ToString("F2")))

                            If def_Room_money > 0 Then
                                dblRate = Math.Round(ChkRoomMoney2 / def_Room_money, 2)
                            Else
                                dblRate = 0
                            End If
                            oneList.SubItems.Add(Trim(dblRate.ToString("F2")))
                            ListView1.Items.Add(oneList)

                            ' TotalMoneyGrid2 accumulates room counts, and the total row shows it
                            ' in the room column.
                            TotalRoomCount2 = TotalRoomCount2 + TotalRoomCount
                            TotalMoneyGrid2 = TotalMoneyGrid2 + TotalRoomNum
                            MoneyFree2 = MoneyFree2 + def_Room_money
                            MoneyFree = MoneyFree + TotalMoneyGrid
                            DiscountMoney2 = DiscountMoney2 + def_Room_day_money
                            TotalMoney2 = TotalMoney2 + def_Room_month_money
                            CardMoney2 = CardMoney2 + def_Room_year_money
                            TotalSaleMoney2 = TotalSaleMoney2 + def_Room_Last_money
                            CgDiscountMoney2 = CgDiscountMoney2 + ChkRoomMoney2
                            CardMoney4 = CardMoney4 + Cg
                            ' The current row belongs to the new branch and was not stored by the
                            ' Select Case, so its SDayVal is carried into def_Room_money and every
                            ' other stored value restarts at 0.
                            strCon = Chain_No
                            def_Room_money = TotalSaleMoney
                            TotalMoneyGrid = 0
                            def_Room_day_money = 0
                            def_Room_month_money = 0
                            def_Room_year_money = 0
                            def_Room_Last_money = 0
                            m_fltSumRoomScoreDay = 0
                            m_fltSumRoomScoreMonth = 0
                            dblAvg = 0
                            CgDiscountMoney = 0
                            Cg2 = 0
                            ChkRoomMoney2 = 0
                            Cg = 0
                        End If
                    Next
                    ' A branch row is only emitted on a change of Chain_No, so the last branch is
                    ' still pending after the loop; this block builds its row and adds it to the
                    ' totals in the same way.
                    oneList = New ListViewItem
                    TotalRoomNum = 0
                    Ra = 0
                    ItemText = ""
                    For j = 0 To intRoomAllSumCount - 1
                        If Not IsDBNull(Chain.Tables(0).Rows(j).Item("Chain_No")) Then
                            RoomChainNo = Trim(Chain.Tables(0).Rows(j).Item("Chain_No"))
                        Else
                            RoomChainNo = ""
                        End If
                        If RoomChainNo = strCon Then
                            If Not IsDBNull(Chain.Tables(0).Rows(j).Item("SDayCount")) Then
                                Ra = Chain.Tables(0).Rows(j).Item("SDayCount")
                            End If
                            If Not IsDBNull(Chain.Tables(0).Rows(j).Item("SRoomCount")) Then
                                TotalRoomNum = Chain.Tables(0).Rows(j).Item("SRoomCount")
                            End If
                            If Not IsDBNull(Chain.Tables(0).Rows(j).Item("Chain_Name")) Then
                                ItemText = Chain.Tables(0).Rows(j).Item("Chain_Name")
                            End If
                        End If
                    Next

                    oneList.Text = strCon & "|" & ItemText
                    oneList.SubItems.Add(TotalRoomNum.ToString)
                    TotalRoomCount = Ra * TotalRoomNum
                    TotalMoneyGrid = def_Room_money - def_Room_day_money - def_Room_month_money
                    oneList.SubItems.Add(Trim(def_Room_money.ToString))
                    oneList.SubItems.Add(Trim(TotalMoneyGrid.ToString))
                    oneList.SubItems.Add(Trim(def_Room_day_money.ToString))
                    oneList.SubItems.Add(Trim(def_Room_month_money.ToString))
                    oneList.SubItems.Add(Trim(def_Room_year_money.ToString))
                    oneList.SubItems.Add(Trim(def_Room_Last_money.ToString))
                    If CheckBox1.Checked Then
                        If TotalRoomCount = 0 Then
                            oneList.SubItems.Add("0")
                        Else
                            oneList.SubItems.Add(Trim(Math.Round((def_Room_money - def_Room_month_money) * 100.0# / TotalRoomCount, 2).ToString("F2")))
                        End If
                    Else
                        If TotalRoomCount = 0 Then
                            oneList.SubItems.Add("0")
                        Else
                            oneList.SubItems.Add(Trim(Math.Round(def_Room_money * 100.0# / TotalRoomCount, 2).ToString("F2")))
                        End If
                    End If

                    If Radio1.Checked Then
                        oneList.SubItems.Add(Trim(dblAvg.ToString("F2")))
                    ElseIf Radio2.Checked Then
                        oneList.SubItems.Add(Trim(CgDiscountMoney.ToString("F2")))
                    ElseIf Radio3.Checked Then
                        oneList.SubItems.Add(Trim(Cg2.ToString("F2")))
                    End If

                    oneList.SubItems.Add(Trim(ChkRoomMoney2.ToString("F2")))
                    oneList.SubItems.Add(Trim(Cg.ToString("F2")))
                    If TotalRoomCount > 0 Then
                        dblRate = Math.Round(ChkRoomMoney2 / TotalRoomCount, 2)
                    Else
                        dblRate = 0
                    End If
                    oneList.SubItems.Add(Trim(dblRate.ToString("F2")))

                    If def_Room_money > 0 Then
                        dblRate = Math.Round(ChkRoomMoney2 / def_Room_money, 2)
                    Else
                        dblRate = 0
                    End If
                    oneList.SubItems.Add(Trim(dblRate.ToString("F2")))
                    ListView1.Items.Add(oneList)

                    TotalRoomCount2 = TotalRoomCount2 + TotalRoomCount
                    TotalMoneyGrid2 = TotalMoneyGrid2 + TotalRoomNum
                    MoneyFree2 = MoneyFree2 + def_Room_money
                    MoneyFree = MoneyFree + TotalMoneyGrid
                    DiscountMoney2 = DiscountMoney2 + def_Room_day_money
                    TotalMoney2 = TotalMoney2 + def_Room_month_money
                    CardMoney2 = CardMoney2 + def_Room_year_money
                    TotalSaleMoney2 = TotalSaleMoney2 + def_Room_Last_money
                    CgDiscountMoney2 = CgDiscountMoney2 + ChkRoomMoney2
                    CardMoney4 = CardMoney4 + Cg

                    ' The total row recomputes the percentage and both ratios from the summed
                    ' values rather than averaging the branch rows. For example, branches with 150
                    ' over 200 and 90 over 100 room-days give 240*100/300 = 80.00.
                    oneList = New ListViewItem
                    oneList.Text = "合计:"
                    oneList.SubItems.Add(TotalMoneyGrid2.ToString)
                    oneList.SubItems.Add(Trim(MoneyFree2.ToString))
                    oneList.SubItems.Add(Trim(MoneyFree.ToString))
                    oneList.SubItems.Add(Trim(DiscountMoney2.ToString))
                    oneList.SubItems.Add(Trim(TotalMoney2.ToString))
                    oneList.SubItems.Add(Trim(CardMoney2.ToString))
                    oneList.SubItems.Add(Trim(TotalSaleMoney2.ToString))

                    If CheckBox1.Checked Then
                        If TotalRoomCount2 = 0 Then
                            oneList.SubItems.Add("0")
                        Else
                            oneList.SubItems.Add(Trim(Math.Round((MoneyFree2 - TotalMoney2) * 100.0# / TotalRoomCount2, 2).ToString("F2")))
                        End If
                    Else
                        If TotalRoomCount2 = 0 Then
                            oneList.SubItems.Add("0")
                        Else
                            oneList.SubItems.Add(Trim(Math.Round(MoneyFree2 * 100.0# / TotalRoomCount2, 2).ToString("F2")))
                        End If
                    End If

                    ' A blank sub-item keeps the total row aligned with branch rows, which hold
                    ' the chosen average in this column.
                    oneList.SubItems.Add(" ")
                    oneList.SubItems.Add(Trim(CgDiscountMoney2.ToString("F2")))
                    oneList.SubItems.Add(Trim(CardMoney4.ToString("F2")))

                    If TotalRoomCount2 > 0 Then
                        dblRate = Math.Round(CgDiscountMoney2 / TotalRoomCount2, 2)
                    Else
                        dblRate = 0
                    End If
                    oneList.SubItems.Add(Trim(dblRate.ToString("F2")))

                    If MoneyFree2 > 0 Then
                        dblRate = Math.Round(CgDiscountMoney2 / MoneyFree2, 2)
                    Else
                        dblRate = 0
                    End If
                    oneList.SubItems.Add(Trim(dblRate.ToString("F2")))

                    ListView1.Items.Add(oneList)
                End If
            End If
            ' Empties the tables once their values are in the list.
            mds.Clear()
        End If
        ' The saved position is reselected only if the rebuilt list still has that many rows;
        ' otherwise nothing is selected.
        If ListView1.Items.Count > m Then
            ListView1.Items(m).Selected = True
        End If
        ' Chain is released here on success and again on the error path at L1.
        If Not Chain Is Nothing Then
            Chain.Clear()
            Chain.Dispose()
            Chain = Nothing
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L1:
        UcWaiterFor1.CloseWaitFor()
        If Not Chain Is Nothing Then
            Chain.Clear()
            Chain.Dispose()
            Chain = Nothing
        End If
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Any error while searching or opening the window is discarded at L0.
        On Error GoTo L0
        Dim stChild As Form
        ' If a day report window is already among frmMain's MdiChildren, it is brought forward and
        ' maximized instead of opening a second one.
        For Each stChild In frmMain.MdiChildren
            If TypeOf stChild Is frmGPReportHotelDay Then
                stChild.Activate()
                stChild.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        ' The new window becomes an MDI child of frmMain before Show, so it opens inside the main
        ' window; it is maximized after it is shown.
        stChild = New frmGPReportHotelDay
        stChild.MdiParent = frmMain
        stChild.Show()
        stChild.WindowState = FormWindowState.Maximized
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies the same single-instance handling to frmGPReportSitedList: an open one is activated
    ''' and maximized, otherwise a new child of frmMain is created. Errors are discarded at L0.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L0
        Dim form As Form
        For Each form In frmMain.MdiChildren
            If TypeOf form Is frmGPReportSitedList Then
                form.Activate()
                form.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        form = New frmGPReportSitedList
        form.MdiParent = frmMain
        form.Show()
        form.WindowState = FormWindowState.Maximized
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
