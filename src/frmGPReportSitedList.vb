''' <summary>
''' Builds a one-day branch room accounting report in ListView1 from QUAVOTIX_HotelDaySitedReport,
''' for the date in DateTimePicker1 and the branch chosen in ComboBox1. Load fills the branch list
''' through InitBasic and, for data source type 0, runs RefreshReport at once; Button1 reruns the
''' report and Button2 passes the finished ListView to frmListViewPrintSet for printing.
''' RefreshReport runs four queries in a fixed order: occupied rooms, checked-out and
''' temporary-account rows, a totals row, a room-price breakdown and a room-charge breakdown. The
''' last two breakdowns share rows by position. Both data methods reuse the shared sqlstr and mds
''' variables and show UcWaiterFor1 while they work.
''' </summary>
Public Class frmGPReportSitedList
    '分店住房账目统计表
    Private Sub frmGPReportSitedList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        InitBasic()
        ' The branch selector is enabled only when both m_blnIsAllChain and m_blnReportCanSelChain
        ' are True. In the other three combinations the user stays on the preselected chain that
        ' InitBasic put into ComboBox1.Text.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        '根据数据来源显示
        Select Case main_ParamList.m_intDataSourceType
            Case 0
                RefreshReport()
        End Select

    End Sub

    ''' <summary>
    ''' Stretches the two group boxes and the list to the form size and keeps GroupBox2's bottom a
    ''' fixed distance above the form's bottom edge. For a form 800 wide, GroupBox1 and GroupBox2
    ''' become 793 wide and ListView1 becomes 789. Heights are derived from GroupBox2.Top, so moving
    ''' that box in the designer changes the list height.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    ''' <summary>
    ''' Recomputes the layout whenever the form is resized, so the list keeps filling the lower
    ''' group box.
    ''' </summary>
    Private Sub frmReportConsumeTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with branch choices in the form number|name. RefreshReport later splits that
    ''' text at the first | to get the branch number, so every item must keep this shape. Any
    ''' runtime error jumps to L0, which only hides the wait indicator and keeps whatever items were
    ''' already added.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim lngS As Long
        Dim lngI As Long
        Dim strText As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' The list starts with the all-branches entry and then the current chain. The current
        ' chain is therefore always the second item, even though the query below leaves it out.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)
        '---------------------------------------------
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current chain is excluded here because it was already added above. Doubling single
        ' quotes keeps the chain number inside the SQL string literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        ' mds and sqlstr are not declared in this method, so this replaces the dataset held by a
        ' variable shared with RefreshReport. If the result is Nothing or has no tables, no
        ' further branches are added and the combo keeps its first two items.
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngS = mds.Tables(0).Rows.Count
                If lngS > 0 Then
                    lngS = lngS - 1
                    For lngI = 0 To lngS
                        ' A null number or name becomes an empty part, but the | is always kept. A
                        ' row with a null number therefore yields an item like |Name, which
                        ' RefreshReport reads as an empty branch number, so it applies no branch
                        ' filter.
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemNo")) = False Then
                            strText = Trim(mds.Tables(0).Rows(lngI).Item("ItemNo").ToString)
                        Else
                            strText = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemText")) = False Then
                            strText = strText & "|" & Trim(mds.Tables(0).Rows(lngI).Item("ItemText").ToString)
                        Else
                            strText = strText & "|"
                        End If
                        ComboBox1.Items.Add(strText)
                    Next
                End If
            End If
            ' Empties the dataset's tables once their rows have been copied into the combo box.
            mds.Clear()
        End If
        ' The text is rebuilt exactly as the second item was, so the combo shows the current chain
        ' and the first report is filtered to it.
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strText
        '---------------------------------------------
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 in five parts: let rooms, marker rows, one totals row, a room-price count
    ''' table, and a room-charge count table placed in the same rows. Every row has 17 columns (the
    ''' item text plus 16 subitems), so the print form sees a regular grid. The sums and counters
    ''' start at zero on each call. Any runtime error jumps to L0, which hides the wait indicator
    ''' and keeps the rows already added.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        '刷新报表
        Dim dblValue As Double
        Dim intSelIndex As Integer
        Dim intValues As Integer
        Dim objItem As ListViewItem
        Dim lngS As Long
        Dim lngI As Long
        Dim strChainNo As String
        ' There is one accumulator per amount column. Each one adds the non-null values from both
        ' detail queries, so the totals row also includes checked-out and temporary-account rows.
        Dim dblRoomScore As Double = 0.0#
        Dim dblTel As Double = 0.0#
        Dim dblSW As Double = 0.0#
        Dim dblFB As Double = 0.0#
        Dim dblPC As Double = 0.0#
        Dim dblOT As Double = 0.0#
        Dim dblXY As Double = 0.0#
        Dim dblVIP As Double = 0.0#
        Dim dblSPR As Double = 0.0#
        Dim dblTB As Double = 0.0#

        ' lng_RoomSum numbers the let rooms and ends as their count. lng_RoomSumTB counts rows
        ' whose source type is 钟点, and lng_RoomSumMF counts rows whose source type is 免费; both
        ' count rows from both detail queries.
        Dim lng_RoomSum As Long = 0
        Dim lng_RoomSumTB As Long = 0
        Dim lng_RoomSumMF As Long = 0

        Dim strShowText As String
        Dim strTemp As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected index is saved before the list is cleared and restored at the end if the
        ' new list is long enough, so a refresh keeps the user near the same row. It defaults to
        ' the first row.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        '--------------------获取消费点------------------------
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            lngI = InStr(strChainNo, "|")
            If lngI > 0 Then
                strChainNo = Mid(strChainNo, 1, lngI - 1)
            Else
                strChainNo = ""
            End If
        End If
        '使用日期来判断
        strShowText = Trim(DateTimePicker1.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker1.Value.Month.ToString("00")) & "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))

        ' First detail query: every row for the date except those whose room number is one of the
        ' marker values 已退房 or 临时帐. Those marker rows are listed separately by the second query.
        sqlstr = "Select * From QUAVOTIX_HotelDaySitedReport Where HotelDate='" & strShowText & "' And Room_No<>'已退房'"
        sqlstr = sqlstr & " And Room_No<>'临时帐'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If

        ' The previous dataset is emptied before the variable is replaced by this query's result.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngS = mds.Tables(0).Rows.Count
                If lngS > 0 Then
                    lngS = lngS - 1
                    For lngI = 0 To lngS
                        ' Each row gets a running sequence number as its item text. Subitems are
                        ' added strictly in column order because later lines read them back by
                        ' index: 1 for the room number and 5 for the source type.
                        objItem = New ListViewItem
                        lng_RoomSum = lng_RoomSum + 1
                        objItem.Text = Trim(lng_RoomSum.ToString)
                        '房号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' Rows carrying a marker room number get a blank sequence number and are
                        ' taken back out of the let-room count.
                        If Trim(objItem.SubItems(1).Text) = "已退房" Or Trim(objItem.SubItems(1).Text) = "临时帐" Then
                            objItem.Text = " "
                            lng_RoomSum = lng_RoomSum - 1
                        End If
                        '开房号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Order_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Order_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '开房账号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("SelectRoomTime")) = False Then
                            ' Open and cancel times are shown to the minute. Null values become a
                            ' single space so that every column still has a subitem.
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngI).Item("SelectRoomTime"), "yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '退房账号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Cancel_Date")) = False Then
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngI).Item("Cancel_Date"), "yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '客源
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("SitedType")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("SitedType").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' The source type in subitem 5 drives the hourly and free room counters
                        ' shown in the totals row.
                        If Trim(objItem.SubItems(5).Text) = "钟点" Then
                            lng_RoomSumTB = lng_RoomSumTB + 1
                        ElseIf Trim(objItem.SubItems(5).Text) = "免费" Then
                            lng_RoomSumMF = lng_RoomSumMF + 1
                        End If
                        '房价
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_Price")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_Price").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '房费
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore")) = False Then
                            ' CDbl converts each non-null amount. A value that cannot be converted
                            ' raises an error, which ends the refresh at L0 with the list partly
                            ' filled.
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblRoomScore = dblRoomScore + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '电话费
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_TelScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_TelScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblTel = dblTel + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '商品
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_SPScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_SPScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblSPR = dblSPR + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '房吧
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_FBScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_FBScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblFB = dblFB + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '赔偿
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_PCScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_PCScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblPC = dblPC + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '商务
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_SWScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_SWScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblSW = dblSW + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '洗衣
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_XYScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_XYScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblXY = dblXY + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '会员卡
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_VIPScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_VIPScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblVIP = dblVIP + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '杂项
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_Other")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_Other"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblOT = dblOT + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '合计
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_Totle")) = False Then
                            ' TJ_Totle is summed like the other amounts rather than computed from
                            ' them. The last column of the totals row is therefore the sum of the
                            ' stored per-row totals.
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_Totle"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblTB = dblTB + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If


        ' Second detail query: only the marker rows for the same date and branch. They are ordered
        ' by OrderList so they appear in a stable order after the let rooms.
        sqlstr = "Select * From QUAVOTIX_HotelDaySitedReport Where (Room_No='已退房' Or Room_No='临时帐')"
        sqlstr = sqlstr & " And HotelDate='" & strShowText & "'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By OrderList ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngS = mds.Tables(0).Rows.Count
                If lngS > 0 Then
                    lngS = lngS - 1
                    For lngI = 0 To lngS
                        objItem = New ListViewItem
                        ' These are the same row-building steps as the first query. Here the
                        ' marker check always matches, so each row gets a blank number and
                        ' lng_RoomSum returns to its previous value. The row's amounts and
                        ' source-type counts still go into the totals.
                        lng_RoomSum = lng_RoomSum + 1
                        objItem.Text = Trim(lng_RoomSum.ToString)
                        '房号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Trim(objItem.SubItems(1).Text) = "已退房" Or Trim(objItem.SubItems(1).Text) = "临时帐" Then
                            objItem.Text = " "
                            lng_RoomSum = lng_RoomSum - 1
                        End If
                        '开房号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Order_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Order_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '开房账号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("SelectRoomTime")) = False Then
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngI).Item("SelectRoomTime"), "yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '退房账号
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Cancel_Date")) = False Then
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngI).Item("Cancel_Date"), "yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '客源
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("SitedType")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("SitedType").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Trim(objItem.SubItems(5).Text) = "钟点" Then
                            lng_RoomSumTB = lng_RoomSumTB + 1
                        ElseIf Trim(objItem.SubItems(5).Text) = "免费" Then
                            lng_RoomSumMF = lng_RoomSumMF + 1
                        End If
                        '房价
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_Price")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_Price").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '房费
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblRoomScore = dblRoomScore + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '电话费
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_TelScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_TelScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblTel = dblTel + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '商品
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_SPScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_SPScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblSPR = dblSPR + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '房吧
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_FBScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_FBScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblFB = dblFB + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '赔偿
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_PCScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_PCScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblPC = dblPC + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '商务
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_SWScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_SWScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblSW = dblSW + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '洗衣
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_XYScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_XYScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblXY = dblXY + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '会员卡
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_VIPScore")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_VIPScore"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblVIP = dblVIP + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '杂项
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_Other")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_Other"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblOT = dblOT + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '合计
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_Totle")) = False Then
                            dblValue = CDbl(mds.Tables(0).Rows(lngI).Item("TJ_Totle"))
                            objItem.SubItems.Add(Trim(dblValue.ToString))
                            dblTB = dblTB + dblValue
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        '---------------------------------------------------------------------


        If ListView1.Items.Count > 0 Then
            objItem = New ListViewItem
            objItem.Text = " "
            objItem.SubItems.Add("合计:")
            objItem.SubItems.Add("免费数:" & Trim(lng_RoomSumMF.ToString))
            objItem.SubItems.Add("钟点房:" & Trim(lng_RoomSumTB.ToString))
            objItem.SubItems.Add("出租数:" & Trim(lng_RoomSum.ToString))
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(Trim(dblRoomScore.ToString))
            objItem.SubItems.Add(Trim(dblTel.ToString))
            objItem.SubItems.Add(Trim(dblSPR.ToString))
            objItem.SubItems.Add(Trim(dblFB.ToString))
            objItem.SubItems.Add(Trim(dblPC.ToString))
            objItem.SubItems.Add(Trim(dblSW.ToString))
            objItem.SubItems.Add(Trim(dblXY.ToString))
            objItem.SubItems.Add(Trim(dblVIP.ToString))
            objItem.SubItems.Add(Trim(dblOT.ToString))
            objItem.SubItems.Add(Trim(dblTB.ToString))
            ListView1.Items.Add(objItem)
        End If

        '新增合计内容
        intValues = ListView1.Items.Count
        ' Room-price breakdown: the number of non-marker rows at each Room_Price for the date and
        ' branch. OrderList is what gets counted, so rows with a null OrderList are not included
        ' in the count.
        sqlstr = "Select Room_Price,Count(OrderList)As CountSum From QUAVOTIX_HotelDaySitedReport Where HotelDate="
        sqlstr = sqlstr & "'" & strShowText & "'"
        sqlstr = sqlstr & " And Room_No<>'已退房'"
        sqlstr = sqlstr & " And Room_No<>'临时帐'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By Room_Price"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngS = mds.Tables(0).Rows.Count
                If lngS > 0 Then
                    ' A blank spacer row at index intValues and a header row at intValues + 1 are
                    ' added only when the grouping returned rows. The room-charge section below
                    ' checks for exactly these two positions before adding its own spacer and
                    ' header.
                    objItem = New ListViewItem
                    objItem.Text = " "
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    ListView1.Items.Add(objItem)

                    objItem = New ListViewItem
                    objItem.Text = " "
                    ' Columns 1 and 2 head the price table. Columns 3 and 4 are labelled for the
                    ' room-charge table, which the next query writes into these same rows.
                    objItem.SubItems.Add("房价")
                    objItem.SubItems.Add("房间数")
                    objItem.SubItems.Add("房费方式")
                    objItem.SubItems.Add("房间数")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    ListView1.Items.Add(objItem)

                    lngS = lngS - 1
                    For lngI = 0 To lngS
                        objItem = New ListViewItem
                        objItem.Text = " "
                        ' A null price prints as 0 and a null count as '0 间'. Each price row fills
                        ' only columns 1 and 2 and leaves 3 and 4 blank for the room-charge
                        ' values.
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_Price")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_Price").ToString))
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("CountSum")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("CountSum").ToString) & "间")
                        Else
                            objItem.SubItems.Add("0 间")
                        End If
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")

                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Room-charge breakdown as one UNION. Non-marker rows are grouped by TJ_RoomScore and
        ' labelled 房费, and one summary row is added for each of 已退房 and 临时帐. Those two summary
        ' parts aggregate without GROUP BY, so each returns a row even when nothing matches. As a
        ' result, the result set is never empty when the query succeeds.
        sqlstr = "Select '房费'As ItemName,TJ_RoomScore,Count(OrderList)As CountSum From QUAVOTIX_HotelDaySitedReport"
        sqlstr = sqlstr & " Where HotelDate="
        sqlstr = sqlstr & "'" & strShowText & "'"
        sqlstr = sqlstr & " And Room_No<>'已退房'"
        sqlstr = sqlstr & " And Room_No<>'临时帐'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By TJ_RoomScore Union"
        sqlstr = sqlstr & " Select '已退房' As ItemName,Sum(TJ_RoomScore)As TJ_RoomScore,Count(OrderList)As CountSum From QUAVOTIX_HotelDaySitedReport"
        sqlstr = sqlstr & " Where HotelDate="
        sqlstr = sqlstr & "'" & strShowText & "'"
        sqlstr = sqlstr & " And Room_No='已退房'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " UNION Select '临时帐' As ItemName,Sum(TJ_RoomScore)As TJ_RoomScore,Count(OrderList)As CountSum From QUAVOTIX_HotelDaySitedReport"
        sqlstr = sqlstr & " Where HotelDate="
        sqlstr = sqlstr & "'" & strShowText & "'"
        sqlstr = sqlstr & " And Room_No='临时帐'"
        If Trim(strChainNo) <> "" And Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngS = mds.Tables(0).Rows.Count
                If lngS > 0 Then
                    ' If the price section added nothing, the list still ends at intValues, so the
                    ' spacer row is added here. The next check then sees intValues + 1 and adds a
                    ' header labelled 房费统计. If the price section did run, neither check matches
                    ' and its header, labelled 房费方式, is reused.
                    If ListView1.Items.Count = intValues Then
                        objItem = New ListViewItem
                        objItem.Text = " "
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        ListView1.Items.Add(objItem)
                    End If
                    If ListView1.Items.Count = intValues + 1 Then
                        objItem = New ListViewItem
                        objItem.Text = " "
                        objItem.SubItems.Add("房价")
                        objItem.SubItems.Add("房间数")
                        objItem.SubItems.Add("房费统计")
                        objItem.SubItems.Add("房间数")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        ListView1.Items.Add(objItem)
                    End If
                    ' intValues now points at the first data row after the spacer and header.
                    ' Example: with 5 rows before this point and two price rows, rows 7 and 8
                    ' already exist. The first two 房费 groups are written into their columns 3 and
                    ' 4, and a third group gets a new row 9.
                    intValues = intValues + 2
                    lngS = lngS - 1
                    For lngI = 0 To lngS
                        ' A blank row is appended only when the write position has reached the end
                        ' of the list. A 已退房 or 临时帐 row can trigger this too. Because such a row
                        ' writes nothing and does not advance intValues, the appended row is used
                        ' by the next 房费 group or stays blank.
                        If intValues >= ListView1.Items.Count Then
                            objItem = New ListViewItem
                            objItem.Text = " "
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            ListView1.Items.Add(objItem)
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemName")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(lngI).Item("ItemName").ToString)
                        Else
                            strTemp = ""
                        End If
                        ' Only 房费 rows are written: the charge amount goes in column 3 and the
                        ' count followed by 间 goes in column 4. The checked-out and
                        ' temporary-account summary rows are read but not shown.
                        If strTemp = "房费" Then
                            If IsDBNull(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore")) = False Then
                                ListView1.Items(intValues).SubItems(3).Text = Trim(mds.Tables(0).Rows(lngI).Item("TJ_RoomScore").ToString)
                            Else
                                ListView1.Items(intValues).SubItems(3).Text = " "
                            End If
                            If IsDBNull(mds.Tables(0).Rows(lngI).Item("CountSum")) = False Then
                                ListView1.Items(intValues).SubItems(4).Text = Trim(mds.Tables(0).Rows(lngI).Item("CountSum").ToString & " 间")
                            Else
                                ListView1.Items(intValues).SubItems(4).Text = "0 间"
                            End If
                            intValues = intValues + 1
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Restores the earlier selection only when that index still exists. Otherwise no row is
        ' selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    ''' <summary>
    ''' The list is passed as it stands after the last refresh. The subtitle is built from the
    ''' picker and combo values at the moment of the click and prints the picker value including its
    ''' time of day.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印
        Dim objForm As New frmListViewPrintSet
        objForm.m_objListView = ListView1
        objForm.m_strReportTitle = "分店住房账目统计表"
        objForm.m_strReportSubTitle = "营业日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & ", 消费点:" & Trim(ComboBox1.Text)
        objForm.ShowDialog()
        ' Dispose runs only after the modal dialog has closed, so the print form uses the list
        ' only while ShowDialog is running.
        objForm.Dispose()
        objForm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '关闭
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the report for the current date and branch. The picker and combo have no change
    ''' handlers here, so their changes take effect only through this button or when the form is
    ''' loaded again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '查询
        RefreshReport()
    End Sub
End Class
