' Shows a per-branch summary of member consumption for a chosen time range. On load, the form sets
' the dates to today, enables the branch selector only when both permission flags allow it, and
' fills the branch and member-type lists through InitBasic. RefreshReport then reads the selectors
' and the home-branch box, runs one grouped query, and rebuilds the list with one row per
' consuming branch plus a red totals row. Both loaders use the shared sqlstr and mds variables.
' The buttons refresh, print the list, close the form, or pick a member home branch and refresh.
Imports System.Data.SqlClient
Imports VipApp.mdlDataBase
Imports VipApp.mdlPublic


Public Class frmReportConsumeChain
    '-------------------------------------------------------------------------------------------
    Private Sub frmReportConsumeChain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗体图标
        Call SetFormIcon(Me)
        '初始化时间
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 23h 59m 59.64s, so the range ends just before midnight today. The query
        ' formats it to whole seconds, giving 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        '设置可设置权限
        If main_ParamList.m_blnIsAllChain = True Then
            ' The branch selector is enabled only when both m_blnIsAllChain and
            ' m_blnReportCanSelChain are True; in every other case the report stays fixed to the
            ' current branch.
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        '加载
        Call InitBasic()

        '如果是集中查询,则刷新列表
        If main_ParamList.m_intDataSourceType = 0 Then
            ' Only data source type 0 gets an automatic report on open; for any other type the
            ' user has to press the refresh button.
            Call RefreshReport()
        End If

    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub ReSizeForm()
        ' The constants are fixed margins for the form border, so the group boxes and the list
        ' track the form size. GroupBox1 keeps its height.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    '-----------------------------------------------------------------------------------------
    Private Sub frmReportConsumeChain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub InitBasic()
        '-加载列表
        '---------------------------------------------------------------------
        On Error GoTo errProc

        Dim lngCount As Long
        Dim lngCurrentIndex As Long
        Dim strBasicType As String
        '载入提示信息
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' The lists are rebuilt from scratch, so calling this again does not duplicate entries.
        ' Each list starts with the "<所有>" entry, which later means no filter.
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        '分店
        Dim strTempValue As String
        strTempValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The current branch is always listed, as "No|Name", even when the selector is disabled
        ' and nothing else is loaded.
        ComboBox1.Items.Add(strTempValue)
        '读取数据
        sqlstr = ""
        If ComboBox1.Enabled = True Then
            ' The current branch is excluded here because it was already added above. The UNION
            ' joins the branch rows with the member-type rows in one round trip.
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If

        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"

        ' Ordering by IdTemp puts every branch row (1) before every member-type row (2). The
        ' Select Case below sorts the rows into the two lists by Basic_Type either way.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngCurrentIndex = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        Select Case strBasicType
                            '分店名称
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemNo")) Then
                                    ' Branch entries use the same "No|Name" form that
                                    ' RefreshReport splits on the first "|". A null number gives
                                    ' "|Name", which is parsed as an empty branch number.
                                    strTempValue = Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemNo").ToString)
                                Else
                                    strTempValue = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemText")) Then
                                    strTempValue = strTempValue & "|" & Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemText").ToString)
                                Else
                                    strTempValue = strTempValue & "|"
                                End If
                                ComboBox1.Items.Add(strTempValue)
                            Case "会员类型"
                                ' Types with a null name are skipped; the text added is the one
                                ' later compared with VIP_Type.
                                If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngCurrentIndex).Item("ItemText").ToString)
                                End If
                        End Select
                    Next

                End If
            End If
            mds.Clear()
        End If

        strTempValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The default selection is the current branch, so the first report is limited to it rather
        ' than "<所有>".
        ComboBox1.Text = strTempValue
        ComboBox2.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
errProc:
        ' Any failure only closes the wait indicator and is cleared without a message, leaving the
        ' lists partly filled.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '---------------------------------------------------------------------------------
    Private Sub RefreshReport()
        '转入报表
        On Error GoTo errProc

        Dim lngCount As Long
        Dim lngCurrentIndex As Long
        Dim lngTempResult As Long
        '定义ITEM
        Dim itemX As ListViewItem
        Dim strTempValue As String
        Dim dblSubPaymentCount As Double
        Dim dblSubTotalVal As Double

        Dim lngSumVIPCount As Long = 0
        Dim dblSumTotalVal As Double
        Dim dblSumCashVal As Double
        Dim dblSumOtherVal As Double

        dblSubPaymentCount = 0
        dblSubTotalVal = 0
        dblSumTotalVal = 0
        dblSumCashVal = 0
        dblSumOtherVal = 0

        '载入提示信息
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is kept so the same position can be reselected after the list is
        ' rebuilt.
        Dim lngListItemSel As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngListItemSel = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        strTempValue = Trim(ComboBox1.Text)
        ' Takes the branch number before the first "|": "001|Main" gives InStr = 4 and Mid(…,1,3)
        ' = "001". Only the exact "<所有>" text is kept as is; text without "|" becomes "".
        If strTempValue <> "<所有>" Then
            lngTempResult = InStr(strTempValue, "|")
            If lngTempResult > 0 Then
                strTempValue = Mid(strTempValue, 1, lngTempResult - 1)
            Else
                strTempValue = ""
            End If
        End If
        Dim strChainNo As String

        ' The same parsing is applied to the home-branch box. Its Text is "<所有>" or "No|Name", as
        ' set by ButChain_Click.
        strChainNo = Trim(TextChain.Text)
        If strChainNo <> "<所有>" Then
            lngTempResult = InStr(strChainNo, "|")
            If lngTempResult > 0 Then
                strChainNo = Mid(strChainNo, 1, lngTempResult - 1)
            Else
                strChainNo = ""
            End If
        End If


        '读取数据
        sqlstr = "Select a.Chain_No,c.Chain_Name,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' A consumption row is kept when any of the three amounts is non-zero. Both date bounds
        ' are inclusive and compared as formatted strings.
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)" '过滤掉0值
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        '根据其他条件过滤
        If Trim(strTempValue) <> "<所有>" Then
            ' a.Chain_No is where the consumption happened. The b.Chain_No filter below uses the
            ' member's home branch, so the two can narrow the report independently.
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strTempValue), "'", "''") & "'"
        End If
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        '如果类型为不限,则过滤
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        ' One result row per consuming branch. SumVIPCount counts distinct members within that
        ' branch only.
        sqlstr = sqlstr & " Group By a.Chain_No,c.Chain_Name Order By a.Chain_No ASC"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For lngCurrentIndex = 0 To lngCount
                        itemX = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("Chain_No")) Then
                            strTempValue = mds.Tables(0).Rows(lngCurrentIndex).Item("Chain_No").ToString
                        Else
                            ' A null branch number is shown as a single space before the "|".
                            strTempValue = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("Chain_Name")) Then
                            strTempValue = strTempValue & "|" & mds.Tables(0).Rows(lngCurrentIndex).Item("Chain_Name").ToString
                        Else
                            strTempValue = strTempValue & "|"
                        End If
                        itemX.Text = strTempValue
                        '会员
                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPCount")) Then
                            itemX.SubItems.Add(Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPCount").ToString))
                            ' The total adds the per-branch distinct counts, so a member who
                            ' consumed at two branches is counted twice in the totals row.
                            lngSumVIPCount = lngSumVIPCount + mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPCount")
                        Else
                            itemX.SubItems.Add("0")
                        End If

                        dblSubPaymentCount = 0

                        '消费金额
                        itemX.SubItems.Add("0") '总计
                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPVal")) Then
                            itemX.SubItems.Add(Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPVal").ToString))
                            dblSumTotalVal = dblSumTotalVal + mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPVal")
                            ' The row total collects card, cash and other amounts; a null amount
                            ' shows "0" and adds nothing.
                            dblSubPaymentCount = dblSubPaymentCount + mds.Tables(0).Rows(lngCurrentIndex).Item("SumVIPVal")
                        Else
                            itemX.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("SumCashVal")) Then
                            itemX.SubItems.Add(Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("SumCashVal").ToString))
                            dblSumCashVal = dblSumCashVal + mds.Tables(0).Rows(lngCurrentIndex).Item("SumCashVal")
                            dblSubPaymentCount = dblSubPaymentCount + mds.Tables(0).Rows(lngCurrentIndex).Item("SumCashVal")
                        Else
                            itemX.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCurrentIndex).Item("SumOtherVal")) Then
                            itemX.SubItems.Add(Trim(mds.Tables(0).Rows(lngCurrentIndex).Item("SumOtherVal").ToString))
                            dblSumOtherVal = dblSumOtherVal + mds.Tables(0).Rows(lngCurrentIndex).Item("SumOtherVal")
                            dblSubPaymentCount = dblSubPaymentCount + mds.Tables(0).Rows(lngCurrentIndex).Item("SumOtherVal")
                        Else
                            itemX.SubItems.Add("0")
                        End If

                        '合计
                        dblSubTotalVal = dblSubTotalVal + dblSubPaymentCount
                        ' Example: card 100, cash 50, other 0 gives a row total of 150. The same
                        ' value is added to dblSubTotalVal for the grand total.
                        itemX.SubItems(2).Text = Trim(dblSubPaymentCount.ToString)

                        ListView1.Items.Add(itemX)
                    Next

                    '合计  
                    itemX = New ListViewItem()
                    ' The totals row is added only when the query returned rows. Its columns
                    ' follow the same order as the branch rows.
                    itemX.Text = "合计:"
                    '消费会员数
                    itemX.SubItems.Add(Trim(lngSumVIPCount.ToString))
                    '消费总额
                    itemX.SubItems.Add(Trim(dblSubTotalVal.ToString))
                    '卡消费
                    itemX.SubItems.Add(Trim(dblSumTotalVal.ToString))
                    '现金消费
                    itemX.SubItems.Add(Trim(dblSumCashVal.ToString))
                    '其他消费
                    itemX.SubItems.Add(Trim(dblSumOtherVal.ToString))

                    itemX.ForeColor = Color.Red
                    ListView1.Items.Add(itemX)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the row at the old index if it still exists. With no earlier selection the
        ' index is 0, so the first row is selected whenever the list is not empty.
        If ListView1.Items.Count > lngListItemSel Then
            ListView1.Items(lngListItemSel).Selected = True
        End If

        '关闭
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
errProc:
        Call UcWaiterFor1.CloseWaitFor()
        ' Unlike InitBasic, a failure here is reported to the user, after the wait indicator is
        ' closed.
        MsgBox("读取报表数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    '--------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmTempSet As New frmListViewPrintSet
        ' The print form gets the live ListView, so it prints exactly what the last refresh
        ' displayed, including the totals row.
        frmTempSet.m_objListView = ListView1
        frmTempSet.m_strReportTitle = "消费点统计汇总"
        ' The subtitle uses the current control values, which may differ from those used for the
        ' last refresh if they changed after it.
        frmTempSet.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & _
                                         DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                               ",  会员类型:" & Trim(ComboBox2.Text) & _
                                               ",  消费点:" & Trim(ComboBox1.Text)
        frmTempSet.ShowDialog()
        ' The dialog is disposed once ShowDialog returns, since a modal form is not disposed when
        ' it closes.
        frmTempSet.Dispose()
        frmTempSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo ErrProc
        '选择归属地
        Dim frmChainListTemp As New frmChainListSel
        frmChainListTemp.m_blnIsChainSel = True
        frmChainListTemp.m_blnCanSelClear = True
        ' The Tag holds the bare home-branch number, so the picker can open on the current choice;
        ' an empty Tag means none is chosen.
        frmChainListTemp.m_strSelChainNo = Trim(TextChain.Tag)
        frmChainListTemp.ShowDialog()
        ' The report is refreshed only when the picker reports a change; cancelling leaves the box
        ' and the list as they were.
        If frmChainListTemp.m_blnUpdateFlag = True Then
            If Trim(frmChainListTemp.m_strSelChainNo) = "" Then
                ' An empty selection clears the filter: the text becomes "<所有>", which
                ' RefreshReport skips, and the Tag is emptied.
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmChainListTemp.m_strSelChainNo) & "|" & Trim(frmChainListTemp.m_strSelChainName)
                TextChain.Tag = Trim(frmChainListTemp.m_strSelChainNo)
            End If
            '是否刷新信息
            '刷新
            Call RefreshReport()
        End If
        frmChainListTemp.Dispose()
        frmChainListTemp = Nothing
        Exit Sub
ErrProc:
        ' Errors are cleared silently; the dialog is not disposed on this path.
        Err.Clear()
    End Sub
End Class
