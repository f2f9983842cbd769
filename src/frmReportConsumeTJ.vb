''' <summary>
''' Builds a member consumption summary report. On load it fills the chain and member-type filter
''' lists from the database, and for data source type 0 it runs the report at once. RefreshReport
''' turns the filter controls and date range into one grouped SQL query. It fills ListView1 with a
''' row per member type and chain plus a red totals row, and it keeps the previously selected row
''' index. Button1 and a new chain choice from ButChain rerun it, Button2 passes the list to the
''' print dialog, and Button3 closes the form. InitBasic and RefreshReport share the sqlstr and mds
''' variables and both show the wait panel while they query.
''' </summary>
Public Class frmReportConsumeTJ

    Private Sub frmReportConsumeTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' Today is midnight, and adding 23.9999 hours gives about 23:59:59.64, so the default
        ' range covers the whole current day when formatted to seconds.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The chain combo is enabled only when both flags are true. This must be settled before
        ' InitBasic runs, because InitBasic loads the other chains only into an enabled combo.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()
        ' For any other data source type the list stays empty until Button1 is clicked.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If

    End Sub

    ''' <summary>
    ''' Stretches the group boxes and list with the form. The fixed offsets leave room for the form
    ''' border and the group box frame.
    ''' </summary>
    Private Sub ReSizeForm()

        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        ' GroupBox2 keeps its top position and takes the remaining height, so the filter area
        ' above it keeps its size.
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportConsumeTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Call ReSizeForm()

    End Sub

    Private Sub InitBasic()

        On Error GoTo L0

        ' From here until L0 the wait panel stays open. Both the normal path and the error path
        ' close it.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        Dim lngRow As Long, lngCount As Long
        Dim strType As String, strItem As String
        ' The current chain is added as "number|name", the same format RefreshReport later splits
        ' at the first "|".
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strItem)
        '取得本地基础信息表中的信息项目内容
        sqlstr = ""
        ' Chains other than the current one are queried only when the combo can be changed.
        ' Otherwise the SQL holds just the member-type select, and the combo keeps only "<所有>" and
        ' the current chain.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current chain is excluded because it was already added above, so it does not
            ' appear twice.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"

        ' IdTemp is 1 for chains and 2 for member types, so ordering by it lists all chain rows
        ' before all type rows.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngRow = 0 To lngCount
                        ' Rows are routed by the Basic_Type label set in the query, and a null
                        ' label matches neither case and is skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Basic_Type")) Then
                            strType = Trim(mds.Tables(0).Rows(lngRow).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        Select Case strType
                            Case "分店名称"
                                '分店
                                If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemNo")) = True Then
                                    strItem = Trim(mds.Tables(0).Rows(lngRow).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemText")) = True Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(lngRow).Item("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                ' A null chain number or name still yields an entry, for example
                                ' "|Main" or "001|".
                                ComboBox1.Items.Add(strItem)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemText")) = True Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngRow).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If

            End If
            ' Clearing the shared data set frees the rows before RefreshReport reuses mds.
            mds.Clear()

        End If
        ' Rebuilding the same text selects the current chain as the default filter, while the
        ' member type defaults to all.
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strItem
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub        '退出

L0:
        Dim strErrMsg As String = Err.Description
        UcWaiterFor1.CloseWaitFor()
        MsgBox("获取信息失败:" & strErrMsg, MsgBoxStyle.Exclamation)
        Err.Clear()


    End Sub

    Private Sub RefreshReport()

        ' Any failure closes the wait panel and shows the error message, and the list may be left
        ' empty or partly filled.
        On Error GoTo L0

        Dim lngRow As Long, lngCount As Long
        Dim SumVIPCount As Long = 0
        Dim SumAllVal As Double = 0
        Dim SumVipVal As Double = 0    '中卡积分
        Dim SumVipTotal As Double = 0
        Dim SumCashVal As Double = 0    '流水积分
        Dim SumOtherVal As Double = 0
        Dim intItemSel As Integer
        Dim Rstitem As ListViewItem
        Dim lngTemp As Long
        Dim strTemp As String
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intItemSel = 0
        If ListView1.SelectedItems.Count > 0 Then
            ' Only the index is kept, not the item, so after a refresh the row at the same
            ' position is selected even if its content changed.
            intItemSel = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        strTemp = Trim(ComboBox1.Text)
        If strTemp <> "<所有>" Then
            lngTemp = InStr(strTemp, "|")
            If lngTemp > 0 Then
                ' For example "001|Main" becomes "001". Text with no "|" becomes an empty chain
                ' number.
                strTemp = Mid(strTemp, 1, lngTemp - 1)
            Else
                strTemp = ""
            End If
        End If

        Dim strChainVIPType As String
        ' TextChain holds the member's home chain chosen in ButChain and filters b.Chain_No.
        ' ComboBox1 filters the chain where the consumption happened, a.Chain_No.
        strChainVIPType = Trim(TextChain.Text)
        If strChainVIPType <> "<所有>" Then
            lngTemp = InStr(strChainVIPType, "|")
            If lngTemp > 0 Then
                strChainVIPType = Mid(strChainVIPType, 1, lngTemp - 1)
            Else
                strChainVIPType = ""
            End If
        End If


        ' One result row per member type and consumption chain. The member count is distinct
        ' within each group, so a member who consumed at two chains is counted in both rows.
        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        '积分、现金、其他三项可能有一项为0，不能全部判断
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' Both bounds are inclusive and compared as text in the yyyy-MM-dd HH:mm:ss form. This
        ' relies on the database reading that form as a date.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strTemp) <> "<所有>" Then
            ' Quotes in the value are doubled so a chain number containing ' stays inside the
            ' string literal.
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        End If

        If Trim(strChainVIPType) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainVIPType), "'", "''") & "'"
        End If

        '处理会员类型
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        ' The sort order groups rows by member type first, which matches the first column of the
        ' list.
        sqlstr = sqlstr & " Group By b.VIP_Type,a.Chain_No,c.Chain_Name Order By b.VIP_Type ASC,a.Chain_No ASC"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngRow = 0 To lngCount
                        Rstitem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("VIP_Type")) Then
                            Rstitem.Text = mds.Tables(0).Rows(lngRow).Item("VIP_Type").ToString
                        Else
                            Rstitem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Chain_No")) Then
                            strTemp = mds.Tables(0).Rows(lngRow).Item("Chain_No").ToString
                        Else
                            strTemp = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Chain_Name")) Then
                            strTemp = strTemp & "|" & mds.Tables(0).Rows(lngRow).Item("Chain_Name").ToString
                        Else
                            strTemp = strTemp & "|"
                        End If
                        Rstitem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumVIPCount")) Then
                            Rstitem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("SumVIPCount").ToString))
                            ' The count is taken before the total row is built. The total sums the
                            ' per-group counts, so it can exceed the number of distinct members.
                            SumVIPCount = SumVIPCount + mds.Tables(0).Rows(lngRow).Item("SumVIPCount")
                        Else
                            Rstitem.SubItems.Add("0")
                        End If

                        ' SumVipTotal is reset for each row and holds only that row's total. The
                        ' report-wide sums use separate variables.
                        SumVipTotal = 0
                        ' This placeholder fills column 3, which is overwritten below with the row
                        ' total once all three values are known.
                        Rstitem.SubItems.Add("0")   '不再显示中卡现金的积分
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumVIPVal")) Then
                            Rstitem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("SumVIPVal").ToString))
                            SumVipVal = SumVipVal + mds.Tables(0).Rows(lngRow).Item("SumVIPVal")
                            SumVipTotal = SumVipTotal + mds.Tables(0).Rows(lngRow).Item("SumVIPVal")
                        Else
                            Rstitem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumCashVal")) Then
                            Rstitem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("SumCashVal").ToString))
                            SumCashVal = SumCashVal + mds.Tables(0).Rows(lngRow).Item("SumCashVal")
                            SumVipTotal = SumVipTotal + mds.Tables(0).Rows(lngRow).Item("SumCashVal")
                        Else
                            Rstitem.SubItems.Add("0")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("SumOtherVal")) Then
                            Rstitem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("SumOtherVal").ToString))
                            SumOtherVal = SumOtherVal + mds.Tables(0).Rows(lngRow).Item("SumOtherVal")
                            SumVipTotal = SumVipTotal + mds.Tables(0).Rows(lngRow).Item("SumOtherVal")
                        Else
                            Rstitem.SubItems.Add("0")
                        End If

                        SumAllVal = SumAllVal + SumVipTotal
                        ' Column 3 gets the row total. For example, values 10, 5 and null give 15,
                        ' and the null one shows as "0".
                        Rstitem.SubItems(3).Text = Trim(SumVipTotal.ToString)
                        ListView1.Items.Add(Rstitem)


                    Next
                    '2006.10.13开始都要加个合计行
                    Rstitem = New ListViewItem()
                    ' The total row is added only when the query returned at least one row, so an
                    ' empty result leaves the list empty. Its columns line up with the data rows,
                    ' and the summed total sits in column 3.
                    Rstitem.Text = "合计:"
                    Rstitem.SubItems.Add(" ")
                    Rstitem.SubItems.Add(Trim(SumVIPCount.ToString))
                    Rstitem.SubItems.Add(Trim(SumAllVal.ToString))
                    Rstitem.SubItems.Add(Trim(SumVipVal.ToString))
                    Rstitem.SubItems.Add(Trim(SumCashVal.ToString))
                    Rstitem.SubItems.Add(Trim(SumOtherVal.ToString))
                    Rstitem.ForeColor = Color.Red
                    ListView1.Items.Add(Rstitem)
                End If

            End If
            mds.Clear()

        End If

        ' If the new list is shorter than the saved index, nothing is selected. If nothing was
        ' selected before, the index is 0 and the first row is selected.
        If ListView1.Items.Count > intItemSel Then
            ListView1.Items(intItemSel).Selected = True      '保持上一次刷新时的选择
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Dim strErrMsg As String = Err.Description
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox("查询报表失败:" & strErrMsg, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fPrintSetDialog As New frmListViewPrintSet
        ' The print dialog reads the list control directly, so it prints whatever the last refresh
        ' left in it.
        fPrintSetDialog.m_objListView = Me.ListView1
        fPrintSetDialog.m_strReportTitle = "会员消费统计"
        ' The subtitle records the date range and the two combo filters as shown, so the printout
        ' states its filters. The TextChain filter is not included.
        fPrintSetDialog.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        fPrintSetDialog.ShowDialog()
        ' The dialog is disposed only after ShowDialog returns.
        fPrintSetDialog.Dispose()
        fPrintSetDialog = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call RefreshReport()

    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0

        Dim fListSel As New frmChainListSel
        fListSel.m_blnIsChainSel = True
        fListSel.m_blnCanSelClear = True        ' true 可以选择 "所有"
        ' The Tag holds only the chain number and is passed back so the picker can preselect it.
        ' An empty Tag stands for all chains.
        fListSel.m_strSelChainNo = Trim(TextChain.Tag)
        fListSel.ShowDialog()
        ' The report reruns only when the picker reports a change. A cancelled picker leaves the
        ' filter and list as they were.
        If fListSel.m_blnUpdateFlag = True Then
            If Trim(fListSel.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(fListSel.m_strSelChainNo) & "|" & Trim(fListSel.m_strSelChainName)
                TextChain.Tag = Trim(fListSel.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        fListSel.Dispose()
        fListSel = Nothing
        Exit Sub
L0:
        ' Any error in the picker is cleared without showing a message.
        Err.Clear()
    End Sub

End Class
