''' <summary>
''' Shows a commission report of settled bills for the selected chain, filtered by outlet, by
''' salesperson and by a settle-time range. On load, the chain combo is fixed to the selected chain,
''' the outlet and salesperson combos are filled from the database, and then RefreshReport runs; the
''' Refresh button reruns it. RefreshReport reads the combo texts, which have the form "No|Name",
''' through GetSelChainNo. It builds SQL into the shared sqlstr, loads the result into the shared
''' mds, and fills ListView1 with an optional per-bill section and an optional per-salesperson
''' summary section. Each bill row's Tag carries its List_No, which the double-click/Button6 path
''' hands to frmBillReck; the report refreshes afterwards when that form reports a change.
''' </summary>
Public Class frmPosSalerReport

#Region "函数过程--窗体加载"
    ''' <summary>
    ''' The combos must be filled before RefreshReport runs, because it reads their texts.
    ''' InitSalerList leaves ComboBox3 on "&lt;所有&gt;", so the first report has no salesperson
    ''' filter, and InitBasic leaves ComboBox2 on the local outlet.
    ''' </summary>
    Private Sub frmPosSalerReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Today carries a 00:00:00 time, so the range starts at midnight.
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s. The queries format times to whole seconds, so the
        ' upper bound sent is 23:59:59 of the same day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999) '更新显示到(2004,10-15 23:59:59)
        ' The single entry uses the same "No|Name" form that GetSelChainNo splits. The combo is
        ' disabled, so the chain filter is always the selected chain.
        ComboBox1.Items.Add(Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName))
        ComboBox1.Text = Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName)
        ComboBox1.Enabled = False
        InitSalerList()
        InitBasic()
        RefreshReport()
    End Sub

    '重新设置窗体大小
    Private Sub ReSizeForm()
        ' The group boxes follow the form's width, and GroupBox2 takes the height from its Top
        ' down to the bottom edge. ListView1 is inset inside GroupBox2 by fixed offsets.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosSalerReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Re-lays out the controls whenever the form size changes.
        Call ReSizeForm()
    End Sub

    '显示销售人员列表
    Private Sub InitSalerList()
        ' Any error jumps to L0, which only clears Err, so a failed query leaves the list holding
        ' "<所有>" plus any names added so far, and no message is shown.
        On Error GoTo L0

        ComboBox3.Items.Clear()
        ' RefreshReport compares the combo text against this exact "<所有>" string to decide whether
        ' to skip the ReturnMan filter.
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Text = "<所有>"

        ' Pos_No is selected only for ordering; just the name is added. A name listed under
        ' several Pos_No values therefore appears once per row.
        sqlstr = "Select Pos_No,Saler_Name From Pos_Saler"
        ' Doubling apostrophes keeps a quote in the chain number inside the SQL string literal.
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Pos_No ASC,Saler_Name ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim lngRowCount As Long = 0
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    Dim i As Long
                    Dim strText As String
                    ' For is inclusive, so the bound is count minus one: with 3 rows, i runs 0, 1,
                    ' 2.
                    lngRowCount = lngRowCount - 1
                    For i = 0 To lngRowCount
                        ' Rows with a Null name are skipped rather than added as blanks.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Saler_Name")) = False Then
                            strText = Trim$(mds.Tables(0).Rows(i).Item("Saler_Name"))
                            ComboBox3.Items.Add(strText)
                        End If
                    Next i
                End If
            End If
            ' Clearing the shared dataset empties its tables before the next query reuses it.
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub InitBasic()
        ' Fills the outlet combo with "<所有>" first, then the local outlet, then the chain's other
        ' outlets. Errors jump to L0 and are discarded, which leaves whatever entries were already
        ' added.
        On Error GoTo L0

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")

        Dim strText As String = ""
        strText = Trim$(main_ParamList.m_strLocalPosNo) & "|" & Trim$(main_ParamList.m_strLocalPosName)
        ComboBox2.Items.Add(strText)

        ' IdTemp and Basic_Type are constants, so every row takes the "营业点" branch below. The local
        ' outlet is added above, so the query returns the chain's other outlets.
        sqlstr = "Select 1 As IdTemp,'营业点' As Basic_Type,Pos_Name As ItemText,Pos_No As ItemNo From Pos_Infor"
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Pos_No<>'" & Replace(Trim$(main_ParamList.m_strLocalPosNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim lngRowCount As Long = 0
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    Dim i As Long
                    Dim strType As String
                    lngRowCount = lngRowCount - 1
                    For i = 0 To lngRowCount
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) = False Then
                            strType = Trim$(mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        Select Case strType
                            Case "营业点"
                                ' Builds "No|Name". A Null number gives "|Name", for which
                                ' GetSelChainNo returns an empty string, meaning no outlet filter.
                                ' A Null name gives "No|", which still filters by that number.
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                                    strText = Trim$(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    strText = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False Then
                                    strText = strText & "|" & Trim$(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strText = strText & "|"
                                End If
                                ComboBox2.Items.Add(strText)
                        End Select
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' The default selection is set after the loop, so the report starts limited to the local
        ' outlet whatever the query returned.
        strText = Trim$(main_ParamList.m_strLocalPosNo) & "|" & Trim$(main_ParamList.m_strLocalPosName)
        ComboBox2.Text = strText
        Exit Sub
L0:
        Err.Clear()
    End Sub
#End Region

#Region "函数过程--业务相关函数"
    '获取门店编号
    Private Function GetSelChainNo(ByVal p_blnIsChain As Boolean) As String
        On Error GoTo L0
        Dim strChainNo As String = ""
        Dim lngIndex As Long = 0
        Dim strText As String = ""
        ' True reads the chain combo and False reads the outlet combo; both hold "No|Name" text or
        ' the "<所有>" entry.
        If p_blnIsChain = True Then
            strText = Trim$(ComboBox1.Text)
        Else
            strText = Trim$(ComboBox2.Text)
        End If
        ' "<所有>" maps to an empty string, which RefreshReport treats as "add no filter".
        If Trim$(strText) = "<所有>" Then
            strText = ""
        Else
            ' Takes the text before the first "|". For "001|Central", InStr gives 4 and Mid(…,1,3)
            ' gives "001". Text without a "|" yields "", which also means no filter.
            lngIndex = InStr(strText, "|")
            If lngIndex > 0 Then
                strText = Mid(strText, 1, lngIndex - 1)
            Else
                strText = ""
            End If
        End If
        Return strText
        Exit Function
L0:
        ' On any error the function returns an empty string, so the report falls back to no filter
        ' for that combo.
        Err.Clear()
        Return strChainNo
    End Function
    '刷新显示
    Private Sub RefreshReport()
        On Error GoTo L0
        ' The wait indicator opens before any query and is closed on both the normal and the error
        ' exit.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim dtmReckTime As Date
        Dim m_dblRetRate As Double

        Dim m_dblRecCount As Double

        Dim dblBillValue As Double = 0

        Dim i As Long
        Dim lngRowCount As Long = 0
        Dim LvtmX As ListViewItem

        Dim strChainCtlNo As String
        Dim strPosCtlNo As String
        Dim intSelLoc As Integer = 0

        Dim dblSumCount As Double = 0
        Dim dblSumValue As Double = 0
        Dim dblSumRateVal As Double = 0
        Dim dblSumAllBillValue As Double = 0
        Dim dblSumPayFor As Double = 0
        Dim dblSumRetValue As Double = 0

        Dim strThisPosText As String = ""

        strChainCtlNo = Me.GetSelChainNo(True) '集团门店编号
        strPosCtlNo = Me.GetSelChainNo(False) '门店编号

        ' The selected row index is saved before clearing and reapplied by position at the end.
        ' After the data changes, a different bill may end up selected.
        intSelLoc = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelLoc = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' CheckBox1 turns on the per-bill section. It starts the shared accumulators from zero so
        ' that its total row covers only these rows.
        If CheckBox1.Checked = True Then
            dblSumCount = 0
            dblSumValue = 0
            dblSumRateVal = 0
            dblSumAllBillValue = 0
            dblSumPayFor = 0
            dblSumRetValue = 0
            ' Columns 0 and 1 hold the bill number and time, which only detail rows fill. They are
            ' shown here and collapsed to width 0 when the detail section is off.
            ListView1.Columns(0).Width = 95
            ListView1.Columns(1).Width = 109
            '组织所要查询的SQL指令-------------------------------------------------------------
            sqlstr = "Select a.List_No,a.Bill_No,a.Reck_Time,a.Custom_Count,a.Item_Count,a.Item_Value,a.Item_RateVal,a.AllBillValue,"
            sqlstr = sqlstr & "a.Item_FactPay,a.PrintTemp,a.Pos_No,a.Pos_Name,a.Reck_Man,a.ReturnMan,b.Pos_RetRate From Bill_Main a,"
            ' Only bills with Bill_State '已结' are read. The inner join on Pos_No also drops any
            ' bill whose Pos_No has no Pos_Infor row, because Pos_RetRate comes from that table.
            sqlstr = sqlstr & " Pos_Infor b Where a.Pos_No=b.Pos_No And a.Bill_State='已结'"
            ' Both bounds are inclusive string literals in yyyy-MM-dd HH:mm:ss form, taken from
            ' the two pickers.
            sqlstr = sqlstr & " And a.Reck_Time>='" & Trim$(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr & " And a.Reck_Time<='" & Trim$(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            If Trim$(strChainCtlNo) <> "" Then
                sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim$(strChainCtlNo), "'", "''") & "'"
            End If
            If Trim$(strPosCtlNo) <> "" Then
                sqlstr = sqlstr & " And a.Pos_No='" & Replace(Trim$(strPosCtlNo), "'", "''") & "'"
            End If
            ' The salesperson filter is applied to the ReturnMan column, not to Reck_Man.
            If Trim$(ComboBox3.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And a.ReturnMan='" & Replace(Trim$(ComboBox3.Text), "'", "''") & "'"
            End If
            sqlstr = sqlstr & " Order By a.List_No ASC"
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    lngRowCount = mds.Tables(0).Rows.Count
                    If lngRowCount > 0 Then
                        lngRowCount = lngRowCount - 1
                        For i = 0 To lngRowCount
                            ' Sub-items must be added in column order: time, ReturnMan, rate %,
                            ' commission, outlet, count, value, discounted value, AllBillValue,
                            ' FactPay, Reck_Man, PrintTemp. Total, spacer and header rows add the
                            ' same count.
                            LvtmX = New ListViewItem
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                                LvtmX.Text = mds.Tables(0).Rows(i).Item("Bill_No").ToString
                            Else
                                LvtmX.Text = " "
                            End If

                            '结帐时间
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Reck_Time")) = False Then
                                dtmReckTime = mds.Tables(0).Rows(i).Item("Reck_Time")
                                LvtmX.SubItems.Add(Trim$(dtmReckTime.ToString("yyyy-MM-dd HH:mm")))
                            Else
                                LvtmX.SubItems.Add(" ")
                            End If

                            If IsDBNull(mds.Tables(0).Rows(i).Item("ReturnMan")) = False Then
                                LvtmX.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("ReturnMan")))
                            Else
                                LvtmX.SubItems.Add(" ")
                            End If
                            ' The commission base is Item_RateVal; a Null value gives a commission
                            ' of 0.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_RateVal")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("Item_RateVal"))
                                m_dblRecCount = dblBillValue
                            Else
                                m_dblRecCount = 0
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_RetRate")) = False Then
                                m_dblRetRate = CDbl(mds.Tables(0).Rows(i).Item("Pos_RetRate"))
                            Else
                                m_dblRetRate = 0
                            End If

                            LvtmX.SubItems.Add(Trim$(m_dblRetRate.ToString) & "%")
                            ' Commission is the rate as a percentage of the discounted value,
                            ' rounded per bill to two decimals. For example, a rate of 3 and a
                            ' value of 123.45 give 3.7035, which rounds to 3.7. The summary query
                            ' mirrors this per-bill rounding before summing.
                            m_dblRecCount = System.Math.Round(m_dblRetRate * 0.01 * m_dblRecCount, 2)
                            LvtmX.SubItems.Add(Trim$(m_dblRecCount.ToString))
                            dblSumRetValue = dblSumRetValue + m_dblRecCount

                            ' The outlet is shown as "No|Name". A Null name leaves the number
                            ' alone, and a Null number shows as " " followed by "|Name".
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_No")) = False Then
                                strThisPosText = Trim$(mds.Tables(0).Rows(i).Item("Pos_No"))
                            Else
                                strThisPosText = " "
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_Name")) = False Then
                                strThisPosText = strThisPosText & "|" & Trim$(mds.Tables(0).Rows(i).Item("Pos_Name"))
                            End If
                            LvtmX.SubItems.Add(strThisPosText)

                            ' A Null amount shows "0" and adds nothing to the running total.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Count")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("Item_Count"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumCount = dblSumCount + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("Item_Value"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumValue = dblSumValue + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_RateVal")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("Item_RateVal"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumRateVal = dblSumRateVal + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("AllBillValue")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("AllBillValue"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumAllBillValue = dblSumAllBillValue + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_FactPay")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("Item_FactPay"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumPayFor = dblSumPayFor + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If

                            If IsDBNull(mds.Tables(0).Rows(i).Item("Reck_Man")) = False Then
                                LvtmX.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Reck_Man")))
                            Else
                                LvtmX.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("PrintTemp")) = False Then
                                LvtmX.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("PrintTemp")))
                            Else
                                LvtmX.SubItems.Add(" ")
                            End If

                            ' The Tag holds List_No, which Button6 passes to frmBillReck to open
                            ' this bill.
                            LvtmX.Tag = Trim$(mds.Tables(0).Rows(i).Item("List_No").ToString)
                            ListView1.Items.Add(LvtmX)
                        Next i
                        ' The total row is added only when at least one bill was found.
                        ' lngRowCount was decremented before the loop, so 5 rows give 4 + 1 = "5".
                        LvtmX = New ListViewItem
                        LvtmX.Text = "合计: " & Trim$((lngRowCount + 1).ToString) & "份"
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(Trim$(dblSumRetValue.ToString)) '提成金额
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(Trim$(dblSumCount.ToString)) '数量
                        LvtmX.SubItems.Add(Trim$(dblSumValue.ToString)) '金额
                        LvtmX.SubItems.Add(Trim$(dblSumRateVal.ToString)) '折后额
                        LvtmX.SubItems.Add(Trim$(dblSumAllBillValue.ToString)) '抹零
                        LvtmX.SubItems.Add(Trim$(dblSumPayFor.ToString)) '实收
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(" ")
                        ' Tag "0" marks non-bill rows so that Button6 ignores them; red text sets
                        ' the totals apart.
                        LvtmX.Tag = "0"
                        LvtmX.ForeColor = System.Drawing.Color.Red

                        ListView1.Items.Add(LvtmX)
                    End If
                End If
                mds.Clear()
            End If
        Else
            ListView1.Columns(0).Width = 0
            ListView1.Columns(1).Width = 0
        End If
        ' CheckBox2 turns on the per-salesperson summary. The accumulators are reset because the
        ' detail section used the same variables.
        If CheckBox2.Checked = True Then
            dblSumCount = 0
            dblSumValue = 0
            dblSumRateVal = 0
            dblSumAllBillValue = 0
            dblSumPayFor = 0
            dblSumRetValue = 0
            If CheckBox1.Checked = True Then
                ' When both sections are shown, a blank spacer row goes first. Then comes a red
                ' row that copies the captions of columns 2–10 into the same positions, labelling
                ' the summary block below the bills.
                LvtmX = New ListViewItem
                LvtmX.Text = " "
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.Tag = "0"
                ListView1.Items.Add(LvtmX)

                LvtmX = New ListViewItem
                LvtmX.Text = " "
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(ListView1.Columns(2).Text)
                LvtmX.SubItems.Add(ListView1.Columns(3).Text)
                LvtmX.SubItems.Add(ListView1.Columns(4).Text)
                LvtmX.SubItems.Add(ListView1.Columns(5).Text)
                LvtmX.SubItems.Add(ListView1.Columns(6).Text)
                LvtmX.SubItems.Add(ListView1.Columns(7).Text)
                LvtmX.SubItems.Add(ListView1.Columns(8).Text)
                LvtmX.SubItems.Add(ListView1.Columns(9).Text)
                LvtmX.SubItems.Add(ListView1.Columns(10).Text)
                LvtmX.SubItems.Add(" ")
                LvtmX.SubItems.Add(" ")
                LvtmX.Tag = "0"
                LvtmX.ForeColor = System.Drawing.Color.Red
                ListView1.Items.Add(LvtmX)
            End If
            ' Grouping by ReturnMan, Pos_No, Pos_Name and Pos_RetRate gives one row per
            ' salesperson per outlet and rate. SumRetValue rounds each bill before summing,
            ' mirroring the calculation in the detail section.
            sqlstr = "Select a.ReturnMan,a.Pos_No,a.Pos_Name,b.Pos_RetRate,Sum(a.Item_Count)As SumCount,Sum(a.Item_Value)As SumVlaue,"
            sqlstr = sqlstr & " Sum(a.Item_RateVal)As SumRateVal,Sum(a.AllBillValue)As SumAllBillValue,Sum(a.Item_FactPay)As SumPayFor,"
            sqlstr = sqlstr & " Sum(Round(a.Item_RateVal * 0.01 * b.Pos_RetRate,2))As SumRetValue"
            ' These filters repeat the detail query's filters so that both sections cover the same
            ' bills; a change to one set needs the same change in the other.
            sqlstr = sqlstr & " From Bill_Main a,Pos_Infor b Where a.Pos_No=b.Pos_No And a.Bill_State='已结'"
            sqlstr = sqlstr & " And a.Reck_Time>='" & Trim$(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr & " And a.Reck_Time<='" & Trim$(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            If Trim$(strChainCtlNo) <> "" Then
                sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim$(strChainCtlNo), "'", "''") & "'"
            End If
            If Trim$(strPosCtlNo) <> "" Then
                sqlstr = sqlstr & " And a.Pos_No='" & Replace(Trim$(strPosCtlNo), "'", "''") & "'"
            End If
            If Trim$(ComboBox3.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And a.ReturnMan='" & Replace(Trim$(ComboBox3.Text), "'", "''") & "'"
            End If
            sqlstr = sqlstr & " Group By a.ReturnMan,a.Pos_No,a.Pos_Name,b.Pos_RetRate"
            sqlstr = sqlstr & " Order By a.ReturnMan ASC,a.Pos_No ASC,a.Pos_Name ASC"
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    lngRowCount = mds.Tables(0).Rows.Count
                    If lngRowCount > 0 Then
                        lngRowCount = lngRowCount - 1
                        For i = 0 To lngRowCount
                            LvtmX = New ListViewItem
                            ' Summary rows leave the bill-number and time columns blank.
                            LvtmX.Text = " "
                            LvtmX.SubItems.Add(" ")
                            If IsDBNull(mds.Tables(0).Rows(i).Item("ReturnMan")) = False Then
                                LvtmX.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("ReturnMan")))
                            Else
                                LvtmX.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_RetRate")) = False Then
                                m_dblRetRate = CDbl(mds.Tables(0).Rows(i).Item("Pos_RetRate"))
                            Else
                                m_dblRetRate = 0
                            End If
                            LvtmX.SubItems.Add(Trim$(m_dblRetRate.ToString) & "%")

                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumRetValue")) = False Then
                                m_dblRecCount = CDbl(mds.Tables(0).Rows(i).Item("SumRetValue"))
                            Else
                                m_dblRecCount = 0
                            End If

                            LvtmX.SubItems.Add(Trim$(m_dblRecCount.ToString))
                            dblSumRetValue = dblSumRetValue + m_dblRecCount

                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_No")) = False Then
                                strThisPosText = Trim$(mds.Tables(0).Rows(i).Item("Pos_No"))
                            Else
                                strThisPosText = " "
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Pos_Name")) = False Then
                                strThisPosText = strThisPosText & "|" & Trim$(mds.Tables(0).Rows(i).Item("Pos_Name"))
                            End If
                            LvtmX.SubItems.Add(strThisPosText)

                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("SumCount"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumCount = dblSumCount + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            ' The name read here must match the SumVlaue alias spelled in the
                            ' SELECT above.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumVlaue")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("SumVlaue"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumValue = dblSumValue + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumRateVal")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("SumRateVal"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumRateVal = dblSumRateVal + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumAllBillValue")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("SumAllBillValue"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumAllBillValue = dblSumAllBillValue + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) = False Then
                                dblBillValue = CDbl(mds.Tables(0).Rows(i).Item("SumPayFor"))
                                LvtmX.SubItems.Add(Trim$(dblBillValue.ToString))
                                dblSumPayFor = dblSumPayFor + dblBillValue
                            Else
                                LvtmX.SubItems.Add("0")
                            End If
                            LvtmX.SubItems.Add(" ")
                            LvtmX.SubItems.Add(" ")
                            LvtmX.Tag = "0"
                            ListView1.Items.Add(LvtmX)
                        Next i
                        ' The summary total puts its label in the salesperson column, because
                        ' columns 0 and 1 may be hidden. Unlike the detail total, it shows no
                        ' count.
                        LvtmX = New ListViewItem
                        LvtmX.Text = " "
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add("合计:")
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(Trim$(dblSumRetValue.ToString)) '提成金额
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(Trim$(dblSumCount.ToString)) '数量
                        LvtmX.SubItems.Add(Trim$(dblSumValue.ToString)) '金额
                        LvtmX.SubItems.Add(Trim$(dblSumRateVal.ToString)) '折后额
                        LvtmX.SubItems.Add(Trim$(dblSumAllBillValue.ToString)) '抹零
                        LvtmX.SubItems.Add(Trim$(dblSumPayFor.ToString)) '实收
                        LvtmX.SubItems.Add(" ")
                        LvtmX.SubItems.Add(" ")
                        LvtmX.Tag = "0"
                        LvtmX.ForeColor = System.Drawing.Color.Red
                        ListView1.Items.Add(LvtmX)
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' The saved index is reselected only if the new list is long enough; otherwise nothing is
        ' selected.
        If ListView1.Items.Count > intSelLoc Then
            ListView1.Items.Item(intSelLoc).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' The error path closes the wait indicator and discards the error, so the list may keep
        ' rows added before the failure.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


#End Region

#Region "函数过程--按钮事件"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print-setup dialog receives a reference to ListView1, so it works on exactly the
        ' rows currently shown, including the total, spacer and header rows.
        Dim frmX As New frmListViewPrintSet
        With frmX
            .m_objListView = ListView1
            .m_strReportTitle = "营销员销售提成表"
            ' The subtitle uses the raw combo texts and the pickers' full default date-time
            ' strings.
            .m_strReportSubTitle = "交易地:" & Trim$(ComboBox1.Text) & ", 营业点:" & Trim$(ComboBox2.Text) & ", 营业时间:" & DateTimePicker1.Value.ToString & "-" & DateTimePicker2.Value.ToString
            .m_blnPageVerTypeFlg = True
            .ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            .Dispose()
        End With
        frmX = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking goes through Button6's handler, so disabling Button6 also blocks opening
        ' a bill by double-click.
        Button6_Click(sender, e)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Button6.Enabled = False Then Exit Sub
        If ListView1.SelectedItems.Count > 0 Then
            ' Total, spacer and header rows carry Tag "0" and are ignored.
            If Trim$(CStr(ListView1.SelectedItems(0).Tag)) = "0" Then Exit Sub
            Dim oFrm As New frmBillReck
            oFrm.m_strListNo = Trim$(CStr(ListView1.SelectedItems(0).Tag))
            oFrm.ShowDialog()
            ' The report is re-queried only when the bill form sets its update flag, which keeps
            ' any changes visible.
            If oFrm.m_blnUpdateFlag = True Then RefreshReport()
            oFrm.Dispose()
            oFrm = Nothing
        End If
    End Sub


#End Region
End Class
