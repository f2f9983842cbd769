''' <summary>
''' Shows settled bill items per salesperson for one chain, filtered by outlet, salesperson and a
''' settle-time range. Loading fills the three filter combo boxes first and only then builds the
''' report; Button1, and a bill dialog that reports an update, rebuild it later. RefreshReport reads
''' the combo boxes through GetSelChainNo and ComboBox3.Text, then adds an item-level detail
''' section, a per-salesperson, per-item-type summary section, or both to ListView1, each closed by
''' a red total row when rows exist. Detail rows carry the bill's List_No in Tag and every other row
''' carries "0", which is how the open-bill handler tells bill rows from layout rows. All queries
''' share sqlstr and mds, and each reader clears mds after use.
''' </summary>
Public Class frmPosSalerReportList
    Private Sub frmPosSalerReportList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The range runs from midnight today to today plus 23.9999 hours, which is 23:59:59.64;
        ' the queries format times to whole seconds, so the upper bound is sent as 23:59:59 and,
        ' with the inclusive comparison, covers the whole day.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The chain combo holds only the chain already selected in main_ParamList, as "No|Name",
        ' and is disabled, so GetSelChainNo(True) returns that chain number on every refresh.
        ComboBox1.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
        ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Enabled = False
        ' The filter lists must be filled before RefreshReport reads their text: if it ran first,
        ' ComboBox3.Text would be empty, which is not "<所有>", so the query would restrict to bills
        ' whose ReturnMan is the empty string.
        Call InitSalerList()
        Call InitBasic()
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the form width and gives GroupBox2 and ListView1 the height
    ''' below GroupBox2's top, keeping fixed margins of 7, 27, 4 and 10 pixels.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosSalerReportList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the group boxes and list sized to the form whenever it is resized.
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the salesperson filter with "&lt;所有&gt;" followed by every non-null Saler_Name in
    ''' Pos_Saler for the selected chain, ordered by outlet and then name. Only the name is listed,
    ''' so a name used at two outlets shows twice, and RefreshReport matches the chosen text against
    ''' Bill_Main.ReturnMan.
    ''' </summary>
    Private Sub InitSalerList()
        ' A failed query or row read jumps to L0 and is discarded; items added before it stay, and
        ' "<所有>" remains selected, so the report is then not filtered by salesperson.
        On Error GoTo L0
        Dim i As Long, k As Long
        Dim strTemp As String
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Text = "<所有>"
        sqlstr = "Select Pos_No,Saler_Name From Pos_Saler"
        ' Single quotes in the chain number are doubled so the value stays one SQL string literal;
        ' every filter value in this form is escaped the same way.
        sqlstr = sqlstr + " Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr + " Order By Pos_No ASC,Saler_Name ASC"
        mds = GetDateSet(sqlstr, True)
        ' A missing dataset or one without tables leaves only "<所有>" in the list.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    ' k becomes the last row index so the loop walks rows 0 to Count - 1.
                    k = k - 1
                    For i = 0 To k
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Saler_Name")) Then
                            strTemp = Trim(mds.Tables(0).Rows(i)("Saler_Name"))
                            ComboBox3.Items.Add(strTemp)
                        End If
                    Next
                End If
            End If
            ' Clearing mds empties its tables before the next query reuses the same variable.
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the outlet filter with "&lt;所有&gt;", the local outlet from the parameters, and the
    ''' chain's other outlets from Pos_Infor, each as "No|Name".
    ''' </summary>
    Private Sub InitBasic()
        ' On failure the jump to L0 skips the default selection at the end, so ComboBox2.Text
        ' stays empty; GetSelChainNo(False) then returns "" and the report is not filtered by
        ' outlet.
        On Error GoTo L0
        Dim i As Long, k As Long
        Dim strStyleType As String
        Dim strStyleInfor As String
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        ' The local outlet comes from main_ParamList, and the query below excludes its Pos_No, so
        ' it is listed once and always second, right after "<所有>".
        strStyleInfor = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Items.Add(strStyleInfor)
        ' Basic_Type is a literal in the select list, so it is never null and every row takes the
        ' "营业点" branch below; ordering by the constant IdTemp sets no particular order among
        ' outlets.
        sqlstr = "Select 1 As IdTemp,'营业点' As Basic_Type,Pos_Name As ItemText,Pos_No As ItemNo From Pos_Infor"
        sqlstr = sqlstr + " Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr + " And Pos_No<>'" & Replace(Trim(main_ParamList.m_strLocalPosNo), "'", "''") & "'"
        sqlstr = sqlstr + " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) Then
                            strStyleType = Trim(mds.Tables(0).Rows(i)("Basic_Type"))
                        Else
                            strStyleType = ""
                        End If
                        Select Case strStyleType
                            Case "营业点"
                                ' A null ItemNo yields an entry such as "|Name", whose number part
                                ' is empty, so choosing it applies no outlet filter.
                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) Then
                                    strStyleInfor = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                Else
                                    strStyleInfor = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemText")) Then
                                    strStyleInfor = strStyleInfor & "|" & Trim(mds.Tables(0).Rows(i)("ItemText").ToString)
                                Else
                                    strStyleInfor = strStyleInfor & "|"
                                End If
                                ComboBox2.Items.Add(strStyleInfor)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The local outlet is selected by default, so the first report after loading covers only
        ' that outlet.
        strStyleInfor = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Text = strStyleInfor
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the number part of the chain combo (True) or the outlet combo (False): "012|Main"
    ''' gives "012", while "&lt;所有&gt;", text without "|", or text starting with "|" give "".
    ''' Callers treat "" as no filter.
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_blnIsChain As Boolean) As String
        On Error GoTo L0
        Dim strSelect As String
        Dim i As Long

        ' Preset to "" so the error path at L0 also returns an empty number.
        GetSelChainNo = ""
        If p_blnIsChain = True Then
            strSelect = Trim(ComboBox1.Text)
        Else
            strSelect = Trim(ComboBox2.Text)
        End If
        If Trim(strSelect) = "<所有>" Then
            strSelect = ""
        Else
            i = InStr(strSelect, "|")
            If i > 0 Then
                strSelect = Mid(strSelect, 1, i - 1)
            Else
                strSelect = ""
            End If
        End If
        ' Returning here leaves before L0, so the error handler runs only after a failure.
        Return strSelect
L0:
        Err.Clear()
        Return GetSelChainNo
    End Function

    ''' <summary>
    ''' Rebuilds ListView1 from scratch: with CheckBox1 checked it adds one row per settled bill
    ''' item and a red total; with CheckBox2 checked it adds a header row, one row per salesperson,
    ''' outlet and item type, and a red total. Both sections use the same time, chain, outlet and
    ''' salesperson filters, and each total row appears only when its query returned rows.
    ''' </summary>
    Private Sub RefreshReport()
        ' Any failure jumps to L0, which closes the wait indicator and discards the error, leaving
        ' whatever rows were already added.
        On Error GoTo L0
        Dim ListViewItem_Temp As ListViewItem
        Dim i As Long, k As Long
        Dim strPosNo As String, strSelChainNo As String, strSelPosNo As String
        Dim dtmTemp As Date
        Dim dblItemCount As Double, dblItemValue As Double, dblSumValue As Double, dblSumValueTemp As Double
        Dim dblSumRetValue As Double, dblRateVal As Double, dblSumPerValue As Double, dblPerVal As Double
        Dim nPreSelectedIndex As Integer

        ' The wait indicator is closed on both the normal and the error exit, so every way out of
        ' this method must pass through CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        strSelChainNo = GetSelChainNo(True)
        strSelPosNo = GetSelChainNo(False)
        ' The selected row's index is kept across the rebuild; it defaults to 0, so after a
        ' refresh the first row is selected whenever the list has any row.
        nPreSelectedIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            nPreSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Columns 0 and 1 hold the bill number and settle time, which only the detail section
        ' fills; they are shown at 95 and 109 pixels here and collapsed to width 0 when the
        ' section is off.
        If CheckBox1.Checked = True Then
            dblItemValue = 0
            dblSumValue = 0
            dblSumValueTemp = 0
            dblSumRetValue = 0
            dblSumPerValue = 0
            dblPerVal = 0
            ListView1.Columns(0).Width = 95
            ListView1.Columns(1).Width = 109
            sqlstr = "Select a.List_No,a.Bill_No,a.Reck_Time,a.Pos_No,a.Pos_Name,a.ReturnMan,b.Item_No,b.Item_Name,b.Item_TypeName,"
            sqlstr = sqlstr + "b.Item_Unite,b.Item_Price,b.Item_Count,b.Item_Rate,b.Item_Value,"
            ' ItemRateVal is the commission per item: Item_Rate percent of Item_Value rounded to
            ' cents, e.g. a rate of 15 on a value of 200 gives 30.00.
            sqlstr = sqlstr + "Round(b.Item_Rate * 0.01 * b.Item_Value,2)As ItemRateVal,b.ReturnVal,b.ReturnPer"
            ' Only bills whose Bill_State is "已结" and that have at least one Bill_Item row are
            ' reported; the comma join pairs each bill with each of its items.
            sqlstr = sqlstr + " From Bill_Main a,Bill_Item b Where b.BListNo=a.List_No And a.Bill_State='已结'"
            ' Both bounds are inclusive and are sent as text in "yyyy-MM-dd HH:mm:ss" form, so
            ' fractions of a second in the picker values are dropped.
            sqlstr = sqlstr + " And a.Reck_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr + " And a.Reck_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            ' An empty number from GetSelChainNo omits the condition, so "<所有>" means every chain
            ' or outlet.
            If Trim(strSelChainNo) <> "" Then
                sqlstr = sqlstr + " And a.Chain_No='" & Replace(Trim(strSelChainNo), "'", "''") & "'"
            End If
            If Trim(strSelPosNo) <> "" Then
                sqlstr = sqlstr + " And a.Pos_No='" & Replace(Trim(strSelPosNo), "'", "''") & "'"
            End If
            If Trim(ComboBox3.Text) <> "<所有>" Then
                sqlstr = sqlstr + " And a.ReturnMan='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
            End If
            ' Rows come sorted by bill and then by item number, so each bill's items sit together.
            sqlstr = sqlstr + " Order By a.List_No ASC,b.Item_No ASC"
            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    k = mds.Tables(0).Rows.Count
                    If k > 0 Then
                        k = k - 1
                        For i = 0 To k
                            ' Each row fills 14 columns in a fixed order that the total row below
                            ' mirrors; a null field shows as a space, or as 0 in numeric columns,
                            ' and adds nothing to its total.
                            ListViewItem_Temp = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Bill_No")) Then
                                ListViewItem_Temp.Text = mds.Tables(0).Rows(i)("Bill_No").ToString
                            Else
                                ListViewItem_Temp.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Reck_Time")) Then
                                ' Reck_Time is shown only to the minute, so the seconds that the
                                ' filter compares do not appear.
                                dtmTemp = mds.Tables(0).Rows(i)("Reck_Time")
                                ListViewItem_Temp.SubItems.Add(Trim(dtmTemp.ToString("yyyy-MM-dd HH:mm")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ReturnMan")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("ReturnMan")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            ' The outlet cell is "No|Name"; a null number shows as a space, and a
                            ' null name drops the "|Name" part.
                            strPosNo = ""
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_No")) Then
                                strPosNo = Trim(mds.Tables(0).Rows(i)("Pos_No"))
                            Else
                                strPosNo = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_Name")) Then
                                strPosNo = strPosNo & "|" & Trim(mds.Tables(0).Rows(i)("Pos_Name"))
                            End If
                            ListViewItem_Temp.SubItems.Add(strPosNo)
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_No")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_No")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Unite")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Unite")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_TypeName")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_TypeName")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Count")) Then
                                ' dblItemCount is scratch for each numeric field; the running
                                ' totals are dblItemValue for quantity, dblSumValue for
                                ' Item_Value, dblSumValueTemp for commission, dblSumRetValue for
                                ' ReturnVal and dblSumPerValue for the ratio amount.
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("Item_Count"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblItemValue = dblItemValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("Item_Value"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumValue = dblSumValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ItemRateVal")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("ItemRateVal"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumValueTemp = dblSumValueTemp + dblItemCount
                                ' dblRateVal keeps this row's commission for the ratio calculation
                                ' below, after which it holds the ratio amount shown in the last
                                ' column.
                                dblRateVal = dblItemCount
                            Else
                                ' Without a commission the ratio amount is 0 even when ReturnPer
                                ' is set.
                                dblRateVal = 0
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ReturnVal")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("ReturnVal"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumRetValue = dblSumRetValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ReturnPer")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("ReturnPer"))
                                ' ReturnPer is shown with a percent sign, e.g. 40 shows as "40%";
                                ' with the 30.00 commission above it gives a ratio amount of 12.
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString) & "%")
                                ' The ratio amount is the rounded rate value times ReturnPer
                                ' percent, rounded again. For example, 6.17 at 50% gives 3.085
                                ' before rounding. Midpoints round away from zero, as the database
                                ' Round does for the same figure in the summary query.
                                dblRateVal = Math.Round(dblRateVal * dblItemCount * 0.01, 2, MidpointRounding.AwayFromZero)
                                dblSumPerValue = dblSumPerValue + dblRateVal
                            Else
                                ' A null ReturnPer makes the ratio amount 0 and shows "0%".
                                dblRateVal = 0
                                ListViewItem_Temp.SubItems.Add("0%")
                            End If
                            ListViewItem_Temp.SubItems.Add(Trim(dblRateVal.ToString))
                            ' Tag holds the bill's List_No so Button6_Click can open that bill;
                            ' every non-detail row uses "0" instead.
                            ListViewItem_Temp.Tag = Trim(mds.Tables(0).Rows(i)("List_No").ToString)
                            ListView1.Items.Add(ListViewItem_Temp)
                        Next
                        ' The total row fills the same 14 columns, with sums under quantity,
                        ' value, commission, ReturnVal and ratio amount and a blank under the
                        ' percentage column; its Tag "0" stops it from opening a bill.
                        ListViewItem_Temp = New ListViewItem
                        ListViewItem_Temp.Text = "合计: "
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(Trim(dblItemValue.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumValue.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumValueTemp.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumRetValue.ToString))
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumPerValue.ToString))
                        ListViewItem_Temp.Tag = "0"
                        ListViewItem_Temp.ForeColor = Color.Red
                        ListView1.Items.Add(ListViewItem_Temp)
                    End If
                End If
                ' Clearing mds before the summary query reuses it.
                mds.Clear()
            End If
        Else
            ' With columns 0 and 1 collapsed, the summary rows, which leave those cells blank,
            ' start visibly at the salesperson column.
            ListView1.Columns(0).Width = 0
            ListView1.Columns(1).Width = 0
        End If
        ' The summary section restarts every total, so its figures do not include anything from
        ' the detail section.
        If CheckBox2.Checked = True Then
            dblItemValue = 0
            dblSumValue = 0
            dblSumValueTemp = 0
            dblSumRetValue = 0
            dblSumPerValue = 0
            dblPerVal = 0
            ' When both sections are shown, a blank row tagged "0" separates them.
            If CheckBox1.Checked = True Then
                ListViewItem_Temp = New ListViewItem
                ListViewItem_Temp.Text = " "
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.SubItems.Add(" ")
                ListViewItem_Temp.Tag = "0"
                ListView1.Items.Add(ListViewItem_Temp)
            End If
            ' The summary rows use the list columns in a different layout, so this red row
            ' relabels them: columns 2 and 3 repeat the list's own headers, and columns 4 to 9 get
            ' the quantity, type and amount captions. It is added even when the summary query
            ' returns no rows.
            ListViewItem_Temp = New ListViewItem
            ListViewItem_Temp.Text = " "
            ListViewItem_Temp.SubItems.Add(" ")
            ListViewItem_Temp.SubItems.Add(ListView1.Columns(2).Text)
            ListViewItem_Temp.SubItems.Add(ListView1.Columns(3).Text)
            ListViewItem_Temp.SubItems.Add("数量")
            ListViewItem_Temp.SubItems.Add("类型")
            ListViewItem_Temp.SubItems.Add("消费额")
            ListViewItem_Temp.SubItems.Add("折后金额")
            ListViewItem_Temp.SubItems.Add("提成额")
            ListViewItem_Temp.SubItems.Add("比率金额")
            ListViewItem_Temp.SubItems.Add(" ")
            ListViewItem_Temp.SubItems.Add(" ")
            ListViewItem_Temp.SubItems.Add(" ")
            ListViewItem_Temp.Tag = "0"
            ListViewItem_Temp.ForeColor = Color.Red
            ListView1.Items.Add(ListViewItem_Temp)
            ' Rows are grouped by salesperson, outlet and item type; SumItemRateVal and
            ' SumRetPerVal apply the same per-item rounding as the detail section before summing,
            ' so each group sums the same rounded per-item figures that the detail rows show.
            sqlstr = "Select a.ReturnMan,a.Pos_No,a.Pos_Name,b.Item_TypeName,Sum(b.Item_Count)As SumItemCount,Sum(b.Item_Value)As SumItemValue,"
            sqlstr = sqlstr + " Sum(Round(b.Item_Rate * 0.01 * b.Item_Value,2))As SumItemRateVal,Sum(b.ReturnVal)As SumRetValue,"
            sqlstr = sqlstr + " Sum(Round(Round(b.Item_Rate * 0.01 * b.Item_Value,2) * b.ReturnPer * 0.01,2))As SumRetPerVal"
            sqlstr = sqlstr + " From Bill_Main a,Bill_Item b Where b.BListNo=a.List_No And a.Bill_State='已结'"
            sqlstr = sqlstr + " And a.Reck_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr + " And a.Reck_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            If Trim(strSelChainNo) <> "" Then
                sqlstr = sqlstr + " And a.Chain_No='" & Replace(Trim(strSelChainNo), "'", "''") & "'"
            End If
            If Trim(strSelPosNo) <> "" Then
                sqlstr = sqlstr + " And a.Pos_No='" & Replace(Trim(strSelPosNo), "'", "''") & "'"
            End If
            If Trim(ComboBox3.Text) <> "<所有>" Then
                sqlstr = sqlstr + " And a.ReturnMan='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
            End If
            ' Group By lists every non-aggregated column of the select list: ReturnMan, Pos_No,
            ' Pos_Name and Item_TypeName.
            sqlstr = sqlstr + " Group By a.ReturnMan,a.Pos_No,a.Pos_Name,b.Item_TypeName"
            sqlstr = sqlstr + " Order By a.ReturnMan ASC,a.Pos_No ASC,a.Pos_Name ASC,b.Item_TypeName ASC"
            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    k = mds.Tables(0).Rows.Count
                    If k > 0 Then
                        k = k - 1
                        For i = 0 To k
                            ' Each summary row starts with two blank cells under the bill-number
                            ' and time columns, then fills columns 2 to 9 in the order of the
                            ' header row above, where quantity comes before the type name.
                            ListViewItem_Temp = New ListViewItem
                            ListViewItem_Temp.Text = " "
                            ListViewItem_Temp.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ReturnMan")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("ReturnMan")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            strPosNo = ""
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_No")) Then
                                strPosNo = Trim(mds.Tables(0).Rows(i)("Pos_No"))
                            Else
                                strPosNo = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_Name")) Then
                                strPosNo = strPosNo & "|" & Trim(mds.Tables(0).Rows(i)("Pos_Name"))
                            End If
                            ListViewItem_Temp.SubItems.Add(strPosNo)
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SumItemCount")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("SumItemCount"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblItemValue = dblItemValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_TypeName")) Then
                                ListViewItem_Temp.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_TypeName")))
                            Else
                                ListViewItem_Temp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SumItemValue")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("SumItemValue"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumValue = dblSumValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SumItemRateVal")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("SumItemRateVal"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumValueTemp = dblSumValueTemp + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SumRetValue")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("SumRetValue"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumRetValue = dblSumRetValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SumRetPerVal")) Then
                                dblItemCount = CDbl(mds.Tables(0).Rows(i)("SumRetPerVal"))
                                ListViewItem_Temp.SubItems.Add(Trim(dblItemCount.ToString))
                                dblSumPerValue = dblSumPerValue + dblItemCount
                            Else
                                ListViewItem_Temp.SubItems.Add("0")
                            End If
                            ListViewItem_Temp.SubItems.Add(" ")
                            ListViewItem_Temp.SubItems.Add(" ")
                            ListViewItem_Temp.Tag = "0"
                            ListView1.Items.Add(ListViewItem_Temp)
                        Next
                        ' The summary total puts its label under the salesperson column and sums
                        ' quantity, value, commission, ReturnVal and ratio amount; like the header
                        ' row, it is red and tagged "0".
                        ListViewItem_Temp = New ListViewItem
                        ListViewItem_Temp.Text = " "
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add("合计:")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(Trim(dblItemValue.ToString))
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumValue.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumValueTemp.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumRetValue.ToString))
                        ListViewItem_Temp.SubItems.Add(Trim(dblSumPerValue.ToString))
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.SubItems.Add(" ")
                        ListViewItem_Temp.Tag = "0"
                        ListViewItem_Temp.ForeColor = Color.Red
                        ListView1.Items.Add(ListViewItem_Temp)
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Reselects the row at the remembered index only if the rebuilt list still has that many
        ' rows; e.g. index 5 in a list of 4 rows selects nothing.
        If ListView1.Items.Count > nPreSelectedIndex Then
            ListView1.Items(nPreSelectedIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands ListView1 to the print-setup dialog with a title and a subtitle built from the chain
    ''' and outlet combo text and both picker values in the current-culture date format; the dialog
    ''' is modal and is disposed once it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pfrmP As New frmListViewPrintSet
        pfrmP.m_objListView = ListView1
        pfrmP.m_strReportTitle = "销售员项目提成表"
        pfrmP.m_strReportSubTitle = "交易地:" & Trim(ComboBox1.Text) & ", 营业点:" & Trim(ComboBox2.Text) & ", 营业时间:" & DateTimePicker1.Value.ToString & "-" & DateTimePicker2.Value.ToString
        pfrmP.m_blnPageVerTypeFlg = True
        pfrmP.ShowDialog()
        pfrmP.Dispose()
        pfrmP = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Double-clicking a row goes through Button6_Click, so disabling Button6 also stops opening a
    ''' bill by double-click.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button6_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens frmBillReck for the selected detail row's List_No; rows tagged "0" are ignored. After
    ''' the modal dialog closes, a set m_blnUpdateFlag triggers RefreshReport, which reselects the
    ''' same row position.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Button6.Enabled = False Then Exit Sub
        If ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Tag) = "0" Then Exit Sub
            Dim pfrmbc As New frmBillReck
            pfrmbc.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            pfrmbc.ShowDialog()
            If pfrmbc.m_blnUpdateFlag = True Then
                Call RefreshReport()
            End If
            pfrmbc.Dispose()
            pfrmbc = Nothing
        End If
    End Sub
End Class
