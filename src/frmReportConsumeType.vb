''' <summary>
''' Shows a summary of member consumption for a date range, grouped by member type, with filters for
''' the chain where consumption happened (ComboBox1), the member's own chain (TextChain) and the
''' member type (ComboBox2). On load the form sets the range to today and decides whether ComboBox1
''' can be changed. InitBasic then fills the two combo boxes, and the report is built at once only
''' when the data source type is 0. RefreshReport turns the filter controls into one SQL string and
''' fills ListView1 with one row per type plus a red total row. Both query methods reuse the shared
''' sqlstr and mds, and both close the wait indicator on every exit path.
''' </summary>
Public Class frmReportConsumeType

    Private Sub frmReportConsumeType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, which prints as 23:59:59 in the
        ' query, so the default range covers the whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' ComboBox1 is enabled only when both chain flags are True. This must be set before
        ' InitBasic runs, because InitBasic reads ComboBox1.Enabled to decide whether to load the
        ' other chains.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic must run before RefreshReport, because RefreshReport reads the default texts
        ' that InitBasic puts into ComboBox1 and ComboBox2.
        Call InitBasic()

        '非联网
        If main_ParamList.m_intDataSourceType = 0 Then
            ' For any other source type the list stays empty until Button1 or ButChain triggers a
            ' refresh.
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' Fixed pixel offsets make the group boxes and the list fill the form's width and the
        ' height below GroupBox2's top.
        GroupBox1.Width = Me.Width - 7

        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeType_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0
        ' The wait indicator is closed on the success path, on the network failure path and in the
        ' error handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' "<所有>" is always the first entry of both lists, and RefreshReport treats it as "no
        ' filter".
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        Dim lngTotal As Long
        Dim lngCount As Long
        Dim strType As String

        Dim strText As String

        ' The current chain is always added as the second entry, whether or not the list of other
        ' chains is loaded.
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)

        sqlstr = ""
        ' When ComboBox1 is disabled the query holds only the member-type part, and sqlstr then
        ' starts with a space.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' Single quotes in the chain number are doubled so they stay inside the SQL literal.
            ' The current chain is excluded because it is already in the list.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If

        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"

        ' IdTemp puts the chain rows (1) before the type rows (2); within each group no order is
        ' requested.
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)

        ' A local source with no dataset goes on silently and keeps only the default entries. A
        ' network source shows a message and stops.
        If mds Is Nothing Then
            '非联网
            If main_ParamList.m_intDataSourceType = DataSource_Local Then

            ElseIf main_ParamList.m_intDataSourceType = DataSource_NetWork Then
                UcWaiterFor1.CloseWaitFor()
                MsgBox("广播通信失败!请与科技部联系!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, conMsgTitle)
                Exit Sub
            End If
        Else
            If mds.Tables.Count > 0 Then
                lngTotal = mds.Tables(0).Rows.Count
                If lngTotal > 0 Then
                    ' The row count becomes the last index, so the loop runs from 0 to
                    ' Rows.Count-1.
                    lngTotal -= 1
                    For lngCount = 0 To lngTotal
                        If IsDBNull(mds.Tables(0).Rows(lngCount)("Basic_Type")) = False Then
                            strType = Trim(mds.Tables(0).Rows(lngCount)("Basic_Type"))
                        Else
                            strType = ""
                        End If

                        Select Case strType
                            Case "分店名称"
                                If (IsDBNull(mds.Tables(0).Rows(lngCount)("ItemNo"))) = False Then
                                    ' Chain entries use the same "No|Name" form as the fixed
                                    ' entry, so RefreshReport can take the number before the "|".
                                    strText = Trim(mds.Tables(0).Rows(lngCount)("ItemNo").ToString)
                                Else
                                    strText = ""
                                End If

                                If (IsDBNull(mds.Tables(0).Rows(lngCount)("ItemText"))) = False Then
                                    strText = strText & "|" & Trim(mds.Tables(0).Rows(lngCount)("ItemText").ToString)
                                Else
                                    strText = strText & "|"
                                End If

                                ComboBox1.Items.Add(strText)

                            Case "会员类型"
                                If (IsDBNull(mds.Tables(0).Rows(lngCount)("ItemText"))) = False Then
                                    ' Member types with a null name are skipped.
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngCount)("ItemText").ToString)
                                End If

                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The default selection is the current chain, so the first report covers only that chain
        ' unless the user changes it.
        ComboBox1.Text = strText

        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' A runtime error closes the indicator and is swallowed, which can leave the combo boxes
        ' partly filled.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0

        Dim lngSumVIPCount As Long = 0
        Dim dblSumVal As Double = 0
        Dim dblTotalSumVal As Double = 0

        Dim dblSumVipVal As Double = 0
        Dim dblSumCashVal As Double = 0
        Dim dblSumOtherVal As Double = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim intOldSelect As Integer = 0

        ' The selected row index is kept so the same position can be selected again after the list
        ' is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then intOldSelect = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        Dim mItem As ListViewItem
        Dim strTempChainNo As String
        Dim lngTempInStr As Long
        Dim lngTotal As Long
        Dim lngCount As Long

        ' "<所有>" is kept as it is, so the filter is skipped. "001|Main" becomes "001". Text
        ' without a "|" becomes "", which still adds a filter on an empty chain number.
        strTempChainNo = Trim(ComboBox1.Text)

        If strTempChainNo <> "<所有>" Then
            lngTempInStr = InStr(strTempChainNo, "|")
            If lngTempInStr > 0 Then
                strTempChainNo = Mid(strTempChainNo, 1, lngTempInStr - 1)
            Else
                strTempChainNo = ""
            End If
        End If

        Dim strTempChainNo_2 As String
        ' TextChain is parsed from its displayed text in the same way; its Tag is not used here.
        strTempChainNo_2 = Trim(TextChain.Text)

        If strTempChainNo_2 <> "<所有>" Then
            lngTempInStr = InStr(strTempChainNo_2, "|")
            If lngTempInStr > 0 Then
                strTempChainNo_2 = Mid(strTempChainNo_2, 1, lngTempInStr - 1)
            Else
                strTempChainNo_2 = ""
            End If
        End If

        ' Consumption rows are joined to the member's type and to an existing chain. Each group
        ' counts distinct members and sums the three amount columns.
        sqlstr = "Select b.VIP_Type,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Rows where all three amounts are zero are left out, so they neither count a member nor
        ' add to a sum.
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' Both date bounds are inclusive and are compared as formatted text.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Trim(strTempChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strTempChainNo), "'", "''") & "'"
        End If

        If Trim(strTempChainNo_2) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strTempChainNo_2), "'", "''") & "'"
        End If

        ' An empty type text is treated the same as "<所有>".
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " Group By b.VIP_Type Order By b.VIP_Type ASC"

        mds = GetDateSet(sqlstr, True)

        If mds Is Nothing Then
            '非联网
            If main_ParamList.m_intDataSourceType = DataSource_Local Then

            ElseIf main_ParamList.m_intDataSourceType = DataSource_NetWork Then
                UcWaiterFor1.CloseWaitFor()
                MsgBox("广播通信失败!请与科技部联系!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, conMsgTitle)
                Exit Sub
            End If
        Else
            If mds.Tables.Count > 0 Then
                lngTotal = mds.Tables(0).Rows.Count
                If lngTotal > 0 Then
                    lngTotal -= 1
                    For lngCount = 0 To lngTotal
                        mItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngCount)("VIP_Type")) Then
                            strTempChainNo = mds.Tables(0).Rows(lngCount)("VIP_Type").ToString
                        Else
                            strTempChainNo = " "
                        End If
                        mItem.Text = strTempChainNo

                        If Not IsDBNull(mds.Tables(0).Rows(lngCount)("SumVIPCount")) Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngCount)("SumVIPCount").ToString))
                            lngSumVIPCount += mds.Tables(0).Rows(lngCount)("SumVIPCount")
                        Else
                            mItem.SubItems.Add("0")
                        End If

                        dblSumVal = 0
                        ' Column 2 holds the row total and is filled at the end. The columns are
                        ' type, member count, total, score value, cash value and other value.
                        mItem.SubItems.Add("0")

                        If Not IsDBNull(mds.Tables(0).Rows(lngCount)("SumVIPVal")) Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngCount)("SumVIPVal").ToString))
                            dblSumVipVal += mds.Tables(0).Rows(lngCount)("SumVIPVal")

                            dblSumVal += mds.Tables(0).Rows(lngCount)("SumVIPVal")
                        Else
                            ' A null sum shows as "0" and adds nothing to the row total or the
                            ' grand totals.
                            mItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCount)("SumCashVal")) Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngCount)("SumCashVal").ToString))
                            dblSumCashVal += mds.Tables(0).Rows(lngCount)("SumCashVal")
                            dblSumVal += mds.Tables(0).Rows(lngCount)("SumCashVal")
                        Else
                            mItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCount)("SumOtherVal")) Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngCount)("SumOtherVal").ToString))
                            dblSumOtherVal += mds.Tables(0).Rows(lngCount)("SumOtherVal")
                            dblSumVal += mds.Tables(0).Rows(lngCount)("SumOtherVal")
                        Else
                            mItem.SubItems.Add("0")
                        End If

                        dblTotalSumVal += dblSumVal
                        ' Example: score 10, cash 50 and other 5 give a total of 65 in column 2,
                        ' and 65 is also added to dblTotalSumVal.
                        mItem.SubItems(2).Text = Trim(dblSumVal.ToString)

                        ListView1.Items.Add(mItem)
                    Next

                    ' The red total row is added only when at least one type row came back. Its
                    ' columns match the type rows.
                    mItem = New ListViewItem
                    mItem.Text = "合计:"
                    mItem.SubItems.Add(Trim(lngSumVIPCount.ToString))
                    mItem.SubItems.Add(Trim(dblTotalSumVal.ToString))
                    mItem.SubItems.Add(Trim(dblSumVipVal.ToString))
                    mItem.SubItems.Add(Trim(dblSumCashVal.ToString))
                    mItem.SubItems.Add(Trim(dblSumOtherVal.ToString))
                    mItem.ForeColor = Color.Red

                    ListView1.Items.Add(mItem)

                End If
            End If
            mds.Clear()
        End If

        ' The old index is selected again only if it still exists. When nothing was selected
        ' before, index 0 selects the first row of a non-empty list.
        If ListView1.Items.Count > intOldSelect Then ListView1.Items(intOldSelect).Selected = True

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmListViewPrintSet
        ' The print form gets a reference to ListView1 itself. The subtitle lists the date range,
        ' the type and the consumption chain, but not TextChain.
        frm.m_objListView = ListView1
        frm.m_strReportTitle = "类型消费统计汇总"
        frm.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                    ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0

        Dim strSelChainNo As String
        Dim frm As New frmChainListSel
        frm.m_blnIsChainSel = True
        frm.m_blnCanSelClear = True
        ' The chain selector opens with the current chain number from TextChain.Tag, and may
        ' return an empty selection to clear the filter.
        frm.m_strSelChainNo = Trim(TextChain.Tag)
        frm.ShowDialog()

        ' If the dialog is closed without an update, the filter stays as it was and no refresh
        ' runs.
        If frm.m_blnUpdateFlag = True Then
            strSelChainNo = Trim(frm.m_strSelChainNo)
            ' An empty choice resets both text and Tag to "all". Otherwise the text takes the
            ' "No|Name" form that RefreshReport parses, and the Tag keeps the bare number for the
            ' next time the selector opens.
            If strSelChainNo = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frm.m_strSelChainNo) & "|" & Trim(frm.m_strSelChainName)
                TextChain.Tag = Trim(frm.m_strSelChainNo)
            End If

            Call RefreshReport()
        End If

        frm.Dispose()
        frm = Nothing
        Exit Sub
L0:
        ' Errors are swallowed, so the report stays as it was.
        Err.Clear()
    End Sub

End Class
