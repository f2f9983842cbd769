''' <summary>
''' Lists the settled bills of the selected chain for one outlet and a time range in ListView1, one
''' row per bill followed by a red totals row. Load fills the fixed chain box and the outlet box
''' (local outlet first, then the chain's other outlets via InitBasic) and runs RefreshReport, which
''' queries Bill_Main, adds sub-items in a fixed column order and sums every numeric column. The
''' shared sqlstr and mds are rebuilt and cleared by each query method. Button1 reruns the query,
''' Button2 prints the list, and Button6 or a double-click opens the selected bill in frmBillReck
''' and re-queries if that dialog reports a change.
''' </summary>
Public Class frmBillReckList
    Private Sub frmBillReckList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Today has a midnight time part, so the range starts at the first second of the day.
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 86399.64 seconds, so the end is 23:59:59.64. Formatted to whole seconds
        ' in RefreshReport it becomes 23:59:59, and the default range covers the whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The chain box only ever holds the currently selected chain and is disabled.
        ' RefreshReport filters by main_ParamList directly, so this text is used only in the print
        ' subtitle.
        ComboBox1.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
        ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Enabled = False
        ' The local outlet is added and selected first. InitBasic then appends the other outlets of
        ' the chain.
        ComboBox2.Items.Add(Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName))
        ' Both boxes use the "No|Name" form, and RefreshReport keeps only the part before the
        ' first "|". Setting Text here makes the local outlet the default filter.
        ComboBox2.Text = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ' The first report reads only ComboBox2.Text, which is already set, so it covers the local
        ' outlet whatever InitBasic adds.
        Call InitBasic()
        Call RefreshReport()
    End Sub
    ''' <summary>
    ''' Adds every outlet of the selected chain to ComboBox2 as "No|Name". Each query row carries
    ''' the constant type label, so the Select Case accepts all of them. Any runtime error jumps to
    ''' L0, which leaves the box with whatever was added so far.
    ''' </summary>
    Private Sub InitBasic()
        Dim l As Long, strHead As String, strTemp As String
        On Error GoTo L0
        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = "SELECT 2 AS IDTemp,'营业点' AS Basic_Type,Pos_Name AS ItemText,Pos_No AS ItemNo FROM Pos_Infor Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        ' Every row has IDTemp 2, so this ordering does not sort the outlets among themselves.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l = mds.Tables(0).Rows.Count
                If l > 0 Then
                    ' Turns the row count into the last index for the inclusive For loop, e.g. 3
                    ' rows give indexes 0 to 2.
                    l = l - 1
                    For i As Long = 0 To l
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) Then
                            strHead = Trim(mds.Tables(0).Rows(i)("Basic_Type"))
                        Else
                            strHead = ""
                        End If
                        Select Case strHead
                            Case "营业点"
                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) Then
                                    strTemp = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                Else
                                    ' A null number gives an entry that starts with "|". For such
                                    ' an entry RefreshReport filters on an empty outlet number.
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemText")) Then
                                    ' A null name leaves the entry without "|". RefreshReport then
                                    ' turns that text into an empty outlet number.
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i)("ItemText").ToString)
                                End If
                                ' Contains compares whole strings, so the local outlet added at
                                ' Load is skipped only when its trimmed number and name match
                                ' exactly.
                                If Not ComboBox2.Items.Contains(strTemp) Then ComboBox2.Items.Add(strTemp)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
' Errors are dropped silently; the form still opens with the entries added before the failure.
L0:     Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        ' The fixed margins keep the list inside the form on every resize. For example, a form 800
        ' wide gives GroupBox1 793 and ListView1 789.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmBillMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize of this form, including the one during start-up.
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from Bill_Main for the outlet in ComboBox2 and the two pickers, then
    ''' reselects the row at the previously selected position. The wait indicator is closed on both
    ''' the normal and the error exit.
    ''' </summary>
    Private Sub RefreshReport()
        Dim strTemp As String, ListItem As ListViewItem
        Dim dtsreck_Time As Date
        Dim dblTotalCount As Double, dblTotalValue As Double, dblAllBillValue As Double, db_income_credit As Double
        Dim dblTotalFactPay As Double, db_income_cash As Double, db_income_card As Double, db_Income_VipCard As Double
        Dim db_income_sign As Double, db_income_voucher As Double, db_income_exchange As Double, db_income_check As Double
        Dim db_Income_Transfer As Double, db_Income_WX As Double, db_Income_ZFB As Double, db_Income_SM As Double
        Dim dblvalue As Double, l As Long
        Dim MSelectIndex As Integer
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        strTemp = Trim(ComboBox2.Text)
        ' Except for the "<所有>" entry, only the text before the first "|" is kept. For example,
        ' "01|Hall" gives "01", and text with no "|" gives an empty outlet number.
        If strTemp <> "<所有>" Then
            l = InStr(strTemp, "|")
            If l > 0 Then
                strTemp = Mid(strTemp, 1, l - 1)
            Else
                strTemp = ""
            End If
        End If
        ' All running totals restart at zero on each refresh, so repeated clicks never add to the
        ' old sums.
        dblTotalCount = 0 : dblTotalValue = 0 : dblAllBillValue = 0 : dblTotalFactPay = 0
        db_income_cash = 0 : db_income_credit = 0 : db_Income_VipCard = 0 : db_income_sign = 0
        db_income_voucher = 0 : db_income_exchange = 0 : db_income_check = 0 : db_Income_Transfer = 0
        db_Income_WX = 0 : db_Income_ZFB = 0 : db_Income_SM = 0 : db_income_card = 0
        MSelectIndex = 0
        ' The index is captured before Clear, because clearing the list drops the selection.
        If ListView1.SelectedItems.Count > 0 Then MSelectIndex = ListView1.SelectedItems.Item(0).Index
        ListView1.Items.Clear()
        '首先读取主表中的数据.
        sqlstr = "Select List_No,Bill_No,Reck_Time,Custom_Name,Custom_Count,VIP_SubNo,Item_Count,Item_Value,Item_RateVal,AllBillValue,"
        sqlstr = sqlstr & "Item_FactPay,PrintTemp,Pay_Cash,Pay_Credit,Pay_VIP,Pay_Signing,Pay_Voucher,Pay_Exchange,Pay_Transfer,Pay_Check,Pay_WX,Pay_ZFB,Pay_SM"
        ' Only bills whose state is "已结" are read. The chain number is quote-doubled as in
        ' InitBasic.
        sqlstr = sqlstr & " From Bill_Main Where Bill_State='已结' And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Pos_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        ' Both bounds are inclusive and are sent as "yyyy-MM-dd HH:mm:ss" text for the database to
        ' compare with Reck_Time.
        sqlstr = sqlstr & " And Reck_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And Reck_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " Order By List_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l = mds.Tables(0).Rows.Count
                If l > 0 Then
                    l = l - 1
                    For i As Long = 0 To l
                        ' Sub-items must be added in exactly the column order of ListView1, and
                        ' the totals row repeats that order. The wallet columns (WX, ZFB, SM) come
                        ' before Transfer and Check here, unlike the order of the SELECT list.
                        ListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Bill_No")) Then
                            ListItem.Text = mds.Tables(0).Rows(i)("Bill_No").ToString
                        Else
                            ' A space rather than an empty string keeps the cell present and
                            ' visibly blank.
                            ListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Reck_Time")) Then
                            ' The stored time is shown only to the minute, so bills settled within
                            ' the same minute look identical here.
                            dtsreck_Time = mds.Tables(0).Rows(i)("Reck_Time") : ListItem.SubItems.Add(Trim(dtsreck_Time.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_Name")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Custom_Name")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_Count")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Custom_Count") : ListItem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("VIP_SubNo")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("VIP_SubNo")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Count")) Then
                            ' A null numeric field shows "0" and adds nothing to its total. Every
                            ' amount column below follows this pattern.
                            dblvalue = mds.Tables(0).Rows(i)("Item_Count") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : dblTotalCount = dblTotalCount + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Item_Value") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : dblTotalValue = dblTotalValue + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_RateVal")) Then
                            ' Item_RateVal is summed into db_income_card, and the totals row shows
                            ' that sum under the membership-discount column.
                            dblvalue = mds.Tables(0).Rows(i)("Item_RateVal") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_card = db_income_card + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("AllBillValue")) Then
                            dblvalue = mds.Tables(0).Rows(i)("AllBillValue") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : dblAllBillValue = dblAllBillValue + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_FactPay")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Item_FactPay") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : dblTotalFactPay = dblTotalFactPay + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PrintTemp")) Then
                            ' PrintTemp is shown as text with no total; its cell in the totals row
                            ' is blank.
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("PrintTemp")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Cash")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Cash") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_cash = db_income_cash + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Credit")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Credit") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_credit = db_income_credit + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_VIP")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_VIP") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_Income_VipCard = db_Income_VipCard + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Signing")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Signing") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_sign = db_income_sign + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Voucher")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Voucher") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_voucher = db_income_voucher + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Exchange")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Exchange") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_exchange = db_income_exchange + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_WX")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_WX") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_Income_WX = db_Income_WX + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_ZFB")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_ZFB") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_Income_ZFB = db_Income_ZFB + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_SM")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_SM") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_Income_SM = db_Income_SM + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Transfer")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Transfer") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_Income_Transfer = db_Income_Transfer + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pay_Check")) Then
                            dblvalue = mds.Tables(0).Rows(i)("Pay_Check") : ListItem.SubItems.Add(Trim(dblvalue.ToString)) : db_income_check = db_income_check + dblvalue
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        ' The tag holds List_No, which Button6 passes to frmBillReck to open this
                        ' bill.
                        ListItem.Tag = Trim(mds.Tables(0).Rows(i)("List_No").ToString)
                        ListView1.Items.Add(ListItem)

                    Next
                    ' The totals row is added only when at least one bill was read. Its count is
                    ' the last index plus one, e.g. 5 bills give l = 4 and "合计: 5份".
                    ListItem = New ListViewItem
                    ListItem.Text = "合计: " & Trim((l + 1).ToString) & "份"
                    ListItem.SubItems.Add(" ")              '时间
                    ListItem.SubItems.Add(" ")              '客人名称
                    ListItem.SubItems.Add(" ")              '人数
                    ListItem.SubItems.Add(" ")              '卡号
                    ListItem.SubItems.Add(Trim((dblTotalCount).ToString))   '数量合计
                    ListItem.SubItems.Add(Trim((dblTotalValue).ToString))   '金额
                    ListItem.SubItems.Add(Trim((db_income_card).ToString))   '会员卡折扣
                    ListItem.SubItems.Add(Trim((dblAllBillValue).ToString))     '折后額
                    ListItem.SubItems.Add(Trim((dblTotalFactPay).ToString))     '单据实收
                    ListItem.SubItems.Add(" ")              '废帐
                    ListItem.SubItems.Add(Trim((db_income_cash).ToString))       '现金
                    ListItem.SubItems.Add(Trim((db_income_credit).ToString))     '信用卡
                    ListItem.SubItems.Add(Trim((db_Income_VipCard).ToString))    '会员卡
                    ListItem.SubItems.Add(Trim((db_income_sign).ToString))       '签单
                    ListItem.SubItems.Add(Trim((db_income_voucher).ToString))    '抵用券
                    ListItem.SubItems.Add(Trim((db_income_exchange).ToString))   '兑换
                    ListItem.SubItems.Add(Trim((db_Income_WX).ToString))          '微信
                    ListItem.SubItems.Add(Trim((db_Income_ZFB).ToString))          '支付宝
                    ListItem.SubItems.Add(Trim((db_Income_SM).ToString))          '扫码
                    ListItem.SubItems.Add(Trim((db_Income_Transfer).ToString))   '转账
                    ListItem.SubItems.Add(Trim((db_income_check).ToString))      '支票
                    ' Button6 ignores any row tagged "0", which keeps this totals row from opening
                    ' a bill.
                    ListItem.Tag = "0"
                    ListItem.ForeColor = Color.Red
                    ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If
        ' Selection is restored by position, not by bill. If the third row was selected and the
        ' new list has at least three rows, the third row is selected even if it now holds another
        ' bill or the totals row.
        If ListView1.Items.Count > MSelectIndex Then
            ListView1.Items(MSelectIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Closing the indicator here as well keeps a failed query from leaving it on screen.
L0:     UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print form gets the ListView itself, so it prints exactly the rows and totals
        ' currently shown.
        Dim frm As New frmListViewPrintSet()
        frm.m_objListView = Me.ListView1
        frm.m_strReportTitle = "结帐记录查询"
        ' The subtitle shows the chain and the time of printing, not the queried date range.
        frm.m_strReportSubTitle = "交易地:" & Trim(ComboBox1.Text) & ", 营业时间:" & Trim(Now.ToString)
        frm.m_blnPageVerTypeFlg = True
        frm.ShowDialog()
        ' The dialog is disposed only after ShowDialog returns, once the print form has finished
        ' with the list.
        frm.Dispose()
        frm = Nothing
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking goes through Button6_Click, so it obeys the same Enabled guard and
        ' totals-row check.
        Call Button6_Click(sender, e)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The guard matters for the double-click path, because a disabled button never raises its
        ' own Click.
        If Not Me.Button6.Enabled Then Exit Sub
        Dim strListNo As String
        If ListView1.SelectedItems.Count > 0 Then
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
            ' A "0" tag marks the totals row, which has no bill behind it.
            If strListNo = "0" Then Exit Sub
            Dim frm As New frmBillReck
            frm.m_strListNo = strListNo
            frm.ShowDialog()
            ' The list is re-queried only when the bill dialog sets its update flag; otherwise the
            ' rows shown stay as they were.
            If frm.m_blnUpdateFlag Then Call RefreshReport()
            frm.Dispose()
            frm = Nothing
        End If
    End Sub
End Class
