''' <summary>
''' Shows a per-member consumption report for a date range, grouped by the chain where the spending
''' happened and by member and card number. It filters by the member's home chain, the consuming
''' chain, the member type and a member or card number. On load, the form sets default dates,
''' decides whether the home-chain combo may be used, and fills both combos through InitBasic. It
''' may then run RefreshReport, which the Query button, the Enter key in the number box and a chain
''' pick also trigger. Both routines share the module-level sqlstr and mds, and show a wait box that
''' is closed on success and on error. The list can be passed to a print-setup form.
''' </summary>
Public Class frmReportConsumeChainListA
    Private Sub frmReportConsumeChainListA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        TextBox1.Text = ""
        DateTimePicker1.Value = Today
        ' 23.9999 hours is about 23:59:59.64, so the default range covers the whole of today. The
        ' query formats times to whole seconds, so the upper bound becomes 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        '为兼容老版本
        If main_ParamList.m_blnIsAllChain = True Then
            ' The home-chain combo is usable only when both flags are true. InitBasic runs after
            ' this decision because it reads ComboBox1.Enabled to choose whether to load other
            ' chains.
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()
        ' The report is only filled automatically when m_intDataSourceType is 0. Otherwise the
        ' user must press the query button.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' Sizes follow the form. For example, a form 800 wide gives GroupBox1 and GroupBox2 a
        ' width of 793 and the list a width of 789. The list height stays 10 less than GroupBox2.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportConsumeTypeList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with chain entries in "No|Name" form and ComboBox2 with member type names.
    ''' Each combo starts with "&lt;所有&gt;". Both default to the current chain and to all types.
    ''' </summary>
    Private Sub InitBasic()
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strBasicType As String
        Dim strValue As String
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        '添加当前分店
        strValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The current chain is added before the query, which is why the chain query below excludes
        ' it.
        ComboBox1.Items.Add(strValue)
        sqlstr = ""

        If ComboBox1.Enabled = True Then
            ' Both parts of the UNION return the same four columns. The constant IdTemp (1 for
            ' chains, 2 for types) makes the Order By place all chains before all types. Without
            ' this part, the statement starts at the type query.
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(lngLoop)("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        ' Rows are routed by the Basic_Type label set in the SQL above, so these
                        ' strings must match it exactly. A null ItemNo or ItemText still yields an
                        ' entry such as "|Name" or "001|".
                        Select Case strBasicType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemNo")) Then
                                    strValue = Trim(mds.Tables(0).Rows(lngLoop)("ItemNo").ToString)
                                Else
                                    strValue = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemText")) Then
                                    strValue = strValue & "|" & Trim(mds.Tables(0).Rows(lngLoop)("ItemText").ToString)
                                Else
                                    strValue = strValue & "|"
                                End If
                                ComboBox1.Items.Add(strValue)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemText")) Then
                                    ' Type rows with a null name are skipped rather than added as
                                    ' blanks.
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngLoop)("ItemText").ToString)
                                End If
                        End Select

                    Next
                End If
            End If
            mds.Clear()
        End If
        '默认为当前分店
        strValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The text is set even when this chain entry is absent from the list. RefreshReport only
        ' parses the text, not the selected index.
        ComboBox1.Text = strValue
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any failure closes the wait box and is reported. The combo boxes keep whatever items were added
' before the error, and the default texts are still set.
L0:
        Dim strInitErr As String = Err.Description
        UcWaiterFor1.CloseWaitFor()
        ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Text = "<所有>"
        MsgBox(strInitErr)
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from VIP_Consume_List rows in the chosen time range that have any
    ''' non-zero score, card-value, cash or other amount. The rows are grouped so each list line is
    ''' one consuming chain, member, card and type. A red total line follows whenever there is at
    ''' least one row.
    ''' </summary>
    Private Sub RefreshReport()
        Dim strFilterChainNo As String
        Dim strFilterSendChainNo As String
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim objItem As System.Windows.Forms.ListViewItem
        Dim lngAllVipCount As Long
        Dim dblVipTotalVal As Double
        Dim dblLineTotalVal As Double
        Dim dblAllVipTotalVal As Double
        Dim dblAllCashVal As Double
        Dim dblAllOtherVal As Double
        Dim lngPos As Long
        Dim intLastIndex As Integer

        On Error GoTo L0
        lngAllVipCount = 0
        dblLineTotalVal = 0
        dblAllVipTotalVal = 0
        dblVipTotalVal = 0
        dblAllCashVal = 0
        dblAllOtherVal = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intLastIndex = 0
        ' The selected row index is saved before clearing so the same position can be reselected
        ' after the refresh.
        If ListView1.SelectedItems.Count > 0 Then
            intLastIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        strFilterChainNo = Trim(ComboBox1.Text)
        ' Keeps only the chain number before the first "|". For example, "001|Main" becomes "001".
        ' Text without "|" becomes an empty string, which still adds a filter on an empty chain
        ' number. Only the exact text "<所有>" skips the filter.
        If strFilterChainNo <> "<所有>" Then
            lngPos = InStr(strFilterChainNo, "|")
            If lngPos > 0 Then
                strFilterChainNo = Mid(strFilterChainNo, 1, lngPos - 1)
            Else
                strFilterChainNo = ""
            End If

        End If
        ' TextChain holds either "<所有>" or "No|Name", as written by ButChain_Click, and is parsed
        ' the same way.
        strFilterSendChainNo = Trim(TextChain.Text)
        If strFilterSendChainNo <> "<所有>" Then
            lngPos = InStr(strFilterSendChainNo, "|")
            If lngPos > 0 Then
                strFilterSendChainNo = Mid(strFilterSendChainNo, 1, lngPos - 1)
            Else
                strFilterSendChainNo = ""
            End If

        End If

        '1.2.2.6
        sqlstr = "Select a.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        ' VIPChainNo is the member's home chain from VIP_Main. It differs from a.Chain_No, the
        ' chain where the consumption was recorded.
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal,b.Chain_No As VIPChainNo From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '添加查询条件
        '归属点:B主表的Chain_No, A发生的Chain_No
        If Trim(strFilterChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strFilterChainNo), "'", "''") & "'"
        End If
        If Trim(strFilterSendChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strFilterSendChainNo), "'", "''") & "'"
        End If
        ' An empty member type is treated like "<所有>" and adds no condition.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' One entry matches either the member number or the card number.
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        '指定名称，排序
        sqlstr = sqlstr & " Group By a.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,b.Chain_No Order By a.Chain_No ASC,a.VIP_No ASC,a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For lngLoop = 0 To lngCount
                        objItem = New System.Windows.Forms.ListViewItem
                        '出票地
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("Chain_No")) Then
                            ' strFilterChainNo is reused here only to build the "No|Name" text of
                            ' the first column. The filter value is no longer needed.
                            strFilterChainNo = mds.Tables(0).Rows(lngLoop)("Chain_No").ToString
                        Else
                            strFilterChainNo = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("Chain_Name")) Then
                            strFilterChainNo = strFilterChainNo & "|" & mds.Tables(0).Rows(lngLoop)("Chain_Name").ToString
                        Else
                            strFilterChainNo = strFilterChainNo & "|"
                        End If
                        objItem.Text = strFilterChainNo
                        '会员类型
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("VIP_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("VIP_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '会员帐号
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("VIP_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("VIP_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '会员卡号
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("Sub_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("Sub_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '会员数
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("SumVIPCount")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("SumVIPCount").ToString))
                            ' Adding the cell value to a Long relies on late-bound conversion of
                            ' the DataRow object.
                            lngAllVipCount = lngAllVipCount + mds.Tables(0).Rows(lngLoop)("SumVIPCount")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        dblLineTotalVal = 0
                        '消费总额
                        objItem.SubItems.Add("0")
                        '卡消费额
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("SumVIPVal")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("SumVIPVal").ToString))
                            dblVipTotalVal = dblVipTotalVal + mds.Tables(0).Rows(lngLoop)("SumVIPVal")
                            ' A null amount shows "0" and adds nothing. The line total is the sum
                            ' of the non-null amounts only.
                            dblLineTotalVal = dblLineTotalVal + mds.Tables(0).Rows(lngLoop)("SumVIPVal")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        '现金消费
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("SumCashVal")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("SumCashVal").ToString))
                            dblAllCashVal = dblAllCashVal + mds.Tables(0).Rows(lngLoop)("SumCashVal")
                            dblLineTotalVal = dblLineTotalVal + mds.Tables(0).Rows(lngLoop)("SumCashVal")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        '其他消费
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("SumOtherVal")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("SumOtherVal").ToString))
                            dblAllOtherVal = dblAllOtherVal + mds.Tables(0).Rows(lngLoop)("SumOtherVal")
                            dblLineTotalVal = dblLineTotalVal + mds.Tables(0).Rows(lngLoop)("SumOtherVal")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        dblAllVipTotalVal = dblAllVipTotalVal + dblLineTotalVal
                        ' For example, card 100, cash 20 and other 5 give a line total of 125. The
                        ' same 125 was already added to the grand total.
                        objItem.SubItems.Item(5).Text = Trim(dblLineTotalVal.ToString)
                        '添加会员属于点
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop)("VIPChainNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop)("VIPChainNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(objItem)

                    Next
                    '合计
                    objItem = New System.Windows.Forms.ListViewItem
                    ' The total line has the same ten columns as a data line, so its sums align
                    ' under the member count and the four amount columns.
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(lngAllVipCount.ToString))
                    objItem.SubItems.Add(Trim(dblAllVipTotalVal.ToString))
                    objItem.SubItems.Add(Trim(dblVipTotalVal.ToString))
                    objItem.SubItems.Add(Trim(dblAllCashVal.ToString))
                    objItem.SubItems.Add(Trim(dblAllOtherVal.ToString))
                    objItem.SubItems.Add(" ")
                    objItem.ForeColor = System.Drawing.Color.Red
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' The index counts the total line too. If the new list is shorter than the saved index,
        ' nothing is selected.
        If ListView1.Items.Count > intLastIndex Then
            ListView1.Items.Item(intLastIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' The message is copied before CloseWaitFor runs. Any partial list is cleared so no
        ' incomplete totals remain on screen.
        Dim strReportErr As String = Err.Description
        ListView1.Items.Clear()
        UcWaiterFor1.CloseWaitFor()
        MsgBox(strReportErr)
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print form receives the live ListView and a subtitle built from the current dates,
        ' type and ComboBox1 text. It is disposed once the modal dialog returns.
        Dim frmSet As New frmListViewPrintSet
        frmSet.m_objListView = ListView1
        frmSet.m_strReportTitle = "本地会员消费统计明细表"
        frmSet.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        frmSet.ShowDialog()
        frmSet.Dispose()
        frmSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the member/card number box runs the same query as the button.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Opens the chain picker preselected with the number kept in TextChain.Tag. The report
    ''' refreshes only when the picker reports a change. Errors here are cleared without any
    ''' message.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim frmChainSel As New frmChainListSel
        frmChainSel.m_blnIsChainSel = True
        frmChainSel.m_blnCanSelClear = True
        frmChainSel.m_strSelChainNo = Trim(TextChain.Tag)
        frmChainSel.ShowDialog()
        If frmChainSel.m_blnUpdateFlag Then
            ' An empty pick means all chains. The Tag is cleared so the next picker opens with no
            ' preselection.
            If Trim(frmChainSel.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                ' This writes the same "No|Name" form that RefreshReport splits at "|" to get the
                ' consuming-chain filter.
                TextChain.Text = Trim(frmChainSel.m_strSelChainNo) & "|" & Trim(frmChainSel.m_strSelChainName)
                TextChain.Tag = Trim(frmChainSel.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        frmChainSel.Dispose()
        frmChainSel = Nothing
        Exit Sub
L0:
        Err.Clear()

    End Sub


End Class
