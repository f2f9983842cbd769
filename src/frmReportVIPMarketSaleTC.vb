''' <summary>
''' Lists commission report headers from VIP_Market_Report for a date range and for one chain or all
''' chains, adds a totals row, and lets the user print, create, open or delete a header. Load sets
''' the default range to the current month, decides whether the chain combo may change, fills it
''' through InitBasic, and then calls RefreshReport when the data source type is 0. Combo entries
''' use the "No|Name" form, which RefreshReport and Button4 split at the first "|". Each data row
''' keeps its ListNo in SubItems(1).Tag and its chain number in Tag, which the delete and detail
''' handlers read back. The "合计:" totals row is skipped by those handlers.
''' </summary>
Public Class frmReportVIPMarketSaleTC

    '初始化该窗体所使用的控件
    Private Sub frmReportVIPMarketSaleTC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        ' Keeps the "yyyy-MM" part of today and appends "-01", so any day in a month gives the
        ' first of that month at midnight.
        DateTimePicker1.Value = CDate(Mid(Today.ToString("yyyy-MM-dd"), 1, 7) & "-01")
        ' Adding one month and subtracting one second gives the last second of the month.
        ' RefreshReport uses only the date part and appends 23:59:59 itself.
        DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(1).AddSeconds(-1)
        ' The chain combo is editable only when both the all-chain flag and the report
        ' chain-select flag are set.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' This must run after ComboBox1.Enabled is decided, because InitBasic skips the chain
        ' query when the combo is locked.
        Call InitBasic()
        ' For other data source types the list stays empty until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshReport()
    End Sub

    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportVIPMarketSaleTC_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0
        ' Every exit path closes the wait indicator, including the error label.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ' "<所有>" is always the first entry, and both parsers treat it as "all chains".
        ComboBox1.Items.Add("<所有>")
        Dim lngTemp As Long, i As Long
        Dim strTemp As String
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        ' A locked combo holds only "<所有>" and the current chain. The current chain is selected
        ' and no query runs.
        If Not ComboBox1.Enabled Then
            ComboBox1.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' The current chain is left out because it was already added as the second entry. Single
        ' quotes in the number are doubled.
        sqlstr = "Select Chain_Name,Chain_No From Chain_Infor Where Chain_No<>'" & _
            Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    ' Turns the row count into the last index for the inclusive For loop. An empty
                    ' table never reaches the loop.
                    lngTemp -= 1
                    For i = 0 To lngTemp
                        ' A null number or name becomes empty, so an entry can read "|Name" or
                        ' "No|".
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("Chain_No").ToString)
                        Else
                            strTemp = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) Then
                            strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i).Item("Chain_Name").ToString)
                        Else
                            strTemp = strTemp & "|"
                        End If
                        ComboBox1.Items.Add(strTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Setting Text after the list is filled selects the current chain by default.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strTemp
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:     UcWaiterFor1.CloseWaitFor()
        ' Failures are swallowed silently, and the combo keeps whatever entries were added before
        ' the error.
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        Dim lngTemp As Long, i As Long, strChainNo As String, strChainName As String
        Dim strSQL As String, dblTemp As Double, dtTemp As Date
        ' dblSum(0) to dblSum(2) accumulate RetValA, RetValB and RetValC, and dblSum(3)
        ' accumulates the per-row totals.
        Dim liSub As ListViewItem, dblValue As Double, dblSum(3) As Double
        dblSum(0) = 0
        dblSum(1) = 0
        dblSum(2) = 0
        dblSum(3) = 0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The delete button follows the "men_bar416" permission and is re-evaluated on every
        ' refresh.
        If GetUserLimits("men_bar416") Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        Dim intSelCount As Integer = 0
        ' The selection is remembered by position, not by ListNo, so after a delete or a reorder a
        ' different report may end up selected.
        If ListView1.SelectedItems.Count > 0 Then
            intSelCount = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Takes the text before the first "|": "12|Name" gives "12". Text without a "|" gives an
        ' empty string, which the branch below treats as all chains.
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            lngTemp = InStr(strChainNo, "|")
            If lngTemp > 0 Then
                strChainNo = Mid(strChainNo, 1, lngTemp - 1)
            Else
                strChainNo = ""
            End If
        End If
        If strChainNo = "<所有>" Then strChainNo = ""
        If strChainNo.Length > 0 Then
            ' TradeTime is compared against string bounds from the start date to the end date at
            ' 23:59:59. The time parts of the pickers are ignored.
            sqlstr = "SELECT * FROM VIP_Market_Report WHERE Chain_No='" & _
                strChainNo.Replace("'", "''") & "' AND TradeTime>='" & _
                DateTimePicker1.Value.ToString("yyyy-MM-dd") & _
                "' AND TradeTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        Else
            sqlstr = "SELECT * FROM VIP_Market_Report WHERE TradeTime>='" & _
                DateTimePicker1.Value.ToString("yyyy-MM-dd") & _
                "' AND TradeTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        End If
        ' The newest ListNo comes first.
        sqlstr = sqlstr & " Order By ListNo DESC"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    lngTemp -= 1
                    For i = 0 To lngTemp
                        liSub = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            strChainNo = Trim(mds.Tables(0).Rows(i).Item("Chain_No"))
                        Else
                            strChainNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) Then
                            strChainName = Trim(mds.Tables(0).Rows(i).Item("Chain_Name"))
                        Else
                            strChainName = ""
                        End If
                        ' The first column shows "No|Name", or only the number when the name is
                        ' empty.
                        If strChainName.Length > 0 Then
                            strChainName = strChainNo & "|" & strChainName
                        Else
                            strChainName = strChainNo
                        End If
                        liSub.Text = strChainName
                        liSub.Tag = Trim(strChainNo)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("StartDay")) Then
                            dtTemp = mds.Tables(0).Rows(i).Item("StartDay")
                            liSub.SubItems.Add(dtTemp.ToString("yyyy-MM-dd"))
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("EndDay")) Then
                            dtTemp = mds.Tables(0).Rows(i).Item("EndDay")
                            liSub.SubItems.Add(dtTemp.ToString("yyyy-MM-dd"))
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            dtTemp = mds.Tables(0).Rows(i).Item("TradeTime")
                            liSub.SubItems.Add(dtTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("UserName")) Then
                            liSub.SubItems.Add(mds.Tables(0).Rows(i).Item("UserName"))
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            liSub.SubItems.Add(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        ' strChainName is reused here as the refund-status text placed in column
                        ' 6.
                        strChainName = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SendFlag")) Then
                            ' Any SendFlag above zero marks the header as refunded, and Button5
                            ' reads that text to block deletion.
                            If mds.Tables(0).Rows(i).Item("SendFlag") > 0 Then strChainName = "已返款"
                        End If
                        liSub.SubItems.Add(strChainName)
                        ' SendTime is shown only for refunded rows. Otherwise the column is blank
                        ' even when a time is stored.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SendTime")) Then
                            If strChainName = "已返款" Then
                                dtTemp = mds.Tables(0).Rows(i).Item("SendTime")
                                liSub.SubItems.Add(dtTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                liSub.SubItems.Add(" ")
                            End If
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        ' dblTemp sums only the non-null amounts. A null amount shows as blank but
                        ' counts as zero, so A=10, B null, C=5 gives a row total of 15 and adds
                        ' 10, 0, 5 and 15 to the sums.
                        dblTemp = 0
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RetValA")) Then
                            dblValue = mds.Tables(0).Rows(i).Item("RetValA")
                            liSub.SubItems.Add(Trim(dblValue.ToString))
                            dblTemp += dblValue
                            dblSum(0) += dblValue
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RetValB")) Then
                            dblValue = mds.Tables(0).Rows(i).Item("RetValB")
                            liSub.SubItems.Add(Trim(dblValue.ToString))
                            dblTemp += dblValue
                            dblSum(1) += dblValue
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RetValC")) Then
                            dblValue = mds.Tables(0).Rows(i).Item("RetValC")
                            liSub.SubItems.Add(Trim(dblValue.ToString))
                            dblTemp += dblValue
                            dblSum(2) += dblValue
                        Else
                            liSub.SubItems.Add(" ")
                        End If
                        dblSum(3) += dblTemp
                        liSub.SubItems.Add(Trim(dblTemp.ToString))
                        ' ListNo is stored on the StartDay sub-item's Tag, which is where Button5
                        ' and Button6 look for it.
                        liSub.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        ListView1.Items.Add(liSub)
                    Next
                    ' The totals row is added only when at least one row came back. Its seven
                    ' blank sub-items line the sums up under the RetValA to total columns.
                    liSub = New ListViewItem
                    liSub.Text = "合计:"
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(" ")
                    liSub.SubItems.Add(Trim(dblSum(0).ToString()))
                    liSub.SubItems.Add(Trim(dblSum(1).ToString()))
                    liSub.SubItems.Add(Trim(dblSum(2).ToString()))
                    liSub.SubItems.Add(Trim(dblSum(3).ToString()))
                    liSub.BackColor = Color.Linen
                    liSub.UseItemStyleForSubItems = True
                    ListView1.Items.Add(liSub)
                End If
            End If
            mds.Clear()
        End If
        ' Restores the remembered position if the new list is long enough. Otherwise nothing is
        ' selected.
        If ListView1.Items.Count > intSelCount Then ListView1.Items(intSelCount).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors are reported, and whatever rows were added before the failure stay in the list.
L0:     UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print dialog receives the live ListView, including the totals row, with a subtitle
        ' built from the picker dates and the combo text.
        Dim objPrintV As New frmListViewPrintSet
        With objPrintV
            .m_objListView = ListView1
            .m_strReportTitle = "会员分销提成表"
            .m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" & _
                DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59:59, 营业酒店:" & _
                Trim(ComboBox1.Text)
            .ShowDialog()
            .Dispose()
        End With
        objPrintV = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L0
        ' Nothing happens without a selected data row, and the totals row is excluded.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        Dim strTemp As String
        strTemp = ListView1.SelectedItems(0).SubItems(1).Tag
        ' Column 6 holds the refund status written by RefreshReport.
        If Trim(ListView1.SelectedItems(0).SubItems(6).Text) = "已返款" Then
            MsgBox("该提成表已返款，不能删除！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' ListNo must be numeric because it is concatenated unquoted into the DELETE statement.
        If Not IsNumeric(strTemp) Then Exit Sub
        Dim intTemp As Integer
        intTemp = MsgBox("确实要删除选择的提成主表吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示")
        If intTemp = vbNo Then Exit Sub
        ' The SendFlag condition also keeps a refunded header from being deleted when the
        ' displayed status is out of date.
        sqlstr = "DELETE FROM VIP_Market_Report WHERE ListNo=" & strTemp & " AND (SendFlag=0 OR SendFlag IS NULL)"
        Call RunCommSql(sqlstr, True, False)
        ' The log reads the selected item before RefreshReport clears the list, so the chain text
        ' and date columns are still available.
        WriteUsedInform(False, "删除会员分销提成主表:" & Trim(ListView1.SelectedItems(0).Text) & ",日期:" & _
            ListView1.SelectedItems(0).SubItems(1).Text & "至" & ListView1.SelectedItems(0).SubItems(2).Text)
        Call RefreshReport()
        Exit Sub
' Errors from the delete or the log are ignored without a message.
L0:     Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        Dim lngTemp As Integer
        Dim strChainNo As String, strChainName As String
        ' Parses the combo like RefreshReport, but also keeps the text after "|" as the chain
        ' name: "12|Name" gives "12" and "Name".
        strChainNo = Trim(ComboBox1.Text)
        strChainName = ""
        If strChainNo <> "<所有>" Then
            lngTemp = InStr(strChainNo, "|")
            If lngTemp > 0 Then
                strChainName = Mid(strChainNo, lngTemp + 1)
                strChainNo = Mid(strChainNo, 1, lngTemp - 1)
            Else
                strChainNo = ""
            End If
        End If
        If strChainNo = "<所有>" Then strChainNo = ""
        ' A new commission report needs one specific chain, so "<所有>" or an entry without a number
        ' is rejected.
        If strChainNo.Length < 1 Then
            MsgBox("请先选择要创建分销提成表的分店！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim objReport As New frmReportVIPMarketNew
        objReport.m_strChainNo = strChainNo
        objReport.m_strChainName = strChainName
        objReport.ShowDialog()
        ' The list reloads only when the child form reports a change.
        If objReport.m_blnUpdateFlag Then Call RefreshReport()
        objReport.Dispose()
        objReport = Nothing
        Exit Sub
L0:     Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        Dim strListNo As String
        ' An empty Tag is mapped to "0" and then rejected, so only rows carrying a ListNo open the
        ' detail form.
        strListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
        If strListNo = "" Then strListNo = "0"
        If strListNo = "0" Then Exit Sub
        Dim objReport As New frmReportVIPMarketList
        objReport.m_strBListNo = strListNo
        objReport.ShowDialog()
        ' As with creation, the list reloads only when the detail form flags an update.
        If objReport.m_blnUpdateFlag Then Call RefreshReport()
        objReport.Dispose()
        objReport = Nothing
        Exit Sub
L0:     Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click behaves exactly like Button6 and opens the selected report's details.
        Call Button6_Click(sender, e)
    End Sub
End Class
