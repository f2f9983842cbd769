''' <summary>
''' Shows VIP consumption records for a date range as a list, filtered by where the sale happened,
''' the VIP's home chain, the VIP type and a card number, and ends the list with a red totals row.
''' Load sets today's range, decides whether the consume-point combo can be changed, fills both
''' combos through InitBasic, and calls RefreshReport only when the data source type is 0. After
''' that, the refresh button, Enter in the card box and a confirmed chain pick each rerun
''' RefreshReport. InitBasic and RefreshReport both build their query in the shared sqlstr, load it
''' into the shared mds through GetDateSet, and clear mds when they finish. Printing passes the
''' filled ListView to a print setup form.
''' </summary>
Public Class frmReportVIPValueTJ

    Private Sub frmReportConsumeDubt_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the range runs from 00:00:00 to 23:59:59 today
        ' once it is formatted to whole seconds for the query.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The consume-point combo is editable only when both flags are set; otherwise the report
        ' stays on the current chain.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' This must run after ComboBox1.Enabled is set, because InitBasic reads that flag to
        ' decide whether to load the other chains.
        InitBasic()

        ' With any other data source type the list stays empty until the user presses the refresh
        ' button.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' Fixed pixel margins: the top group is 7 px narrower than the form, the lower group takes the
    ''' height left under its top edge minus 27, and the list sits inside it with 4 px and 10 px
    ''' insets.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeDubt_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    Private Sub InitBasic()
        ' Any failure closes the wait indicator and clears the error without a message, so the
        ' combos may be left partly filled.
        On Error GoTo L0
        Dim lngTop As Long
        Dim lngId As Long
        Dim strBasicType As String
        Dim strRowTemp As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' Chain entries use the form "No|Name", and RefreshReport splits them at the first bar.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        strRowTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The current chain is always added, even when the combo is disabled, so the default
        ' selection below exists as an item.
        ComboBox1.Items.Add(strRowTemp)

        sqlstr = ""
        ' When the combo is editable, the union adds every other chain, excluding the current one
        ' so it is not listed twice. IdTemp 1 for chains and 2 for types makes Order By place all
        ' chains before the VIP types.
        If ComboBox1.Enabled = True Then

            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' Single quotes are doubled so the chain number stays inside its SQL string literal.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngTop = mds.Tables(0).Rows.Count
                If lngTop > 0 Then
                    ' The loop runs over row indexes 0 to Count-1.
                    lngTop = lngTop - 1
                    For lngId = 0 To lngTop
                        strBasicType = IIf(IsDBNull(mds.Tables(0).Rows(lngId).Item("Basic_Type")) = False, Trim(CStr(mds.Tables(0).Rows(lngId).Item("Basic_Type"))), "")
                        ' Rows are routed by the literal Basic_Type labels set in the query above,
                        ' so the two strings must stay identical.
                        Select Case strBasicType
                            Case "分店名称"
                                strRowTemp = IIf(IsDBNull(mds.Tables(0).Rows(lngId).Item("ItemNo")) = False, Trim(mds.Tables(0).Rows(lngId).Item("ItemNo").ToString), "")
                                strRowTemp = strRowTemp & "|" & IIf(IsDBNull(mds.Tables(0).Rows(lngId).Item("ItemText")) = False, Trim(mds.Tables(0).Rows(lngId).Item("ItemText").ToString), "")
                                ComboBox1.Items.Add(strRowTemp)
                            Case "会员类型"
                                If IsDBNull(mds.Tables(0).Rows(lngId).Item("ItemText")) = False Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngId).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            ' Empties the shared dataset so it holds no rows once the combos are filled.
            mds.Clear()
        End If
        strRowTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Defaults the filters to the current chain and to all VIP types.
        ComboBox1.Text = strRowTemp
        ComboBox2.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Call Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        Dim curTradeDate As Date
        Dim dblScoreCash As Double
        Dim dblScoreOther As Double
        Dim dblIntegVal As Double
        Dim dblTotalPayFor As Double
        Dim dblTotalPayFree As Double
        Dim dblTotalVal As Double = 0

        dblScoreCash = 0
        dblScoreOther = 0
        dblIntegVal = 0
        dblTotalPayFor = 0
        dblTotalPayFree = 0
        Dim lngIdLast As Integer = 0
        Dim lngTop As Long
        Dim lngId As Long
        Dim strItemText As String
        Dim objItem As ListViewItem
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Keeps the selected row index so the same position can be reselected after the reload.
        If ListView1.SelectedItems.Count > 0 Then
            lngIdLast = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' Reduces "No|Name" to the number. For example, "001|Main" has its bar at position 4, so
        ' Mid takes "001". Text with no bar that is not "<所有>" becomes an empty string, and that
        ' empty value is still applied as a filter below.
        strItemText = Trim(ComboBox1.Text)
        If strItemText <> "<所有>" Then
            lngTop = InStr(strItemText, "|")
            If lngTop > 0 Then
                strItemText = Mid(strItemText, 1, lngTop - 1)
            Else
                strItemText = ""
            End If
        End If
        ' TextChain holds the VIP's home chain, set by ButChain_Click to "<所有>" or "No|Name". It
        ' filters on VIP_Main's chain, while ComboBox1 filters on the chain where the record was
        ' made.
        Dim strChainNo As String = Trim(TextChain.Text)
        If strChainNo <> "<所有>" Then
            lngTop = InStr(strChainNo, "|")
            If lngTop > 0 Then
                strChainNo = Mid(strChainNo, 1, lngTop - 1)
            Else
                strChainNo = ""
            End If
        End If
        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
        sqlstr = sqlstr & "a.Score_Val, a.Score_Cash, a.Score_Other, a.Integ_Val, a.LiftSum_Val, a.Remarks, a.OrderNo,"
        sqlstr = sqlstr & "a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"
        ' The joins are inner joins, so a record is listed only when both its VIP and its chain
        ' exist.
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Both bounds are inclusive and are sent as "yyyy-MM-dd HH:mm:ss" text.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Trim(strItemText) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strItemText), "'", "''") & "'"
        End If
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        ' The VIP type filter is skipped when the combo shows "<所有>" or is blank.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' One entered number matches either the main card number or the sub number.
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngTop = mds.Tables(0).Rows.Count
                If lngTop > 0 Then
                    lngTop = lngTop - 1
                    For lngId = 0 To lngTop
                        ' Cell order is date, VIP no, sub no, type, chain, place, item, payment
                        ' type, PayFor, PayFree, Score_Val, Score_Cash, Score_Other, Integ_Val,
                        ' LiftSum, user, order no, VIP chain, remarks. That is 19 cells, and the
                        ' totals row below depends on this order.
                        objItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Trade_Date")) = False Then
                            curTradeDate = CDate(mds.Tables(0).Rows(lngId).Item("Trade_Date"))
                            objItem.Text = curTradeDate.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' Null text cells show a single space, and null amounts show "0" and
                            ' add nothing to the totals.
                            objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("VIP_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("VIP_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Sub_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Sub_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("VIP_Type")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("VIP_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Chain_No")) = False Then
                            ' strItemText is reused here for the "No|Name" chain cell, because the
                            ' filter value is not needed once the query is built.
                            strItemText = mds.Tables(0).Rows(lngId).Item("Chain_No").ToString
                        Else
                            strItemText = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Chain_Name")) = False Then
                            strItemText = strItemText & "|" & mds.Tables(0).Rows(lngId).Item("Chain_Name").ToString
                        Else
                            strItemText = strItemText & "|"
                        End If
                        objItem.SubItems.Add(strItemText)

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Take_Place")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Take_Place").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Score_Item")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Score_Item").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("PayMent_Type")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("PayMent_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("PayFor_Val")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("PayFor_Val").ToString))
                            ' The field's value is added to the Double through Visual Basic's
                            ' late-bound conversion, and a null skips the sum.
                            dblTotalPayFor = dblTotalPayFor + mds.Tables(0).Rows(lngId).Item("PayFor_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("PayFree_Val")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("PayFree_Val").ToString))
                            dblTotalPayFree = dblTotalPayFree + mds.Tables(0).Rows(lngId).Item("PayFree_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Score_Val")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Score_Val").ToString))
                            dblTotalVal = dblTotalVal + mds.Tables(0).Rows(lngId).Item("Score_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Score_Cash")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Score_Cash").ToString))
                            dblScoreCash = dblScoreCash + mds.Tables(0).Rows(lngId).Item("Score_Cash")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Score_Other")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Score_Other").ToString))
                            dblScoreOther = dblScoreOther + mds.Tables(0).Rows(lngId).Item("Score_Other")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Integ_Val")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Integ_Val").ToString))
                            dblIntegVal = dblIntegVal + mds.Tables(0).Rows(lngId).Item("Integ_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        ' LiftSum_Val is shown but not totalled, so its cell in the totals row is
                        ' blank.
                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("LiftSum_Val")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("LiftSum_Val").ToString))
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("User_Name")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("User_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("OrderNo")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("OrderNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("VIPChainNo")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("VIPChainNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngId).Item("Remarks")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngId).Item("Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        ListView1.Items.Add(objItem)
                    Next
                End If
                ' The totals row is added whenever a table comes back, even with no rows, and then
                ' shows zeros. Its seven blank cells after the label put the six totals under the
                ' PayFor through Integ_Val columns.
                objItem = New ListViewItem
                objItem.Text = "合计:"
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(Trim(dblTotalPayFor.ToString))
                objItem.SubItems.Add(Trim(dblTotalPayFree.ToString))
                objItem.SubItems.Add(Trim(dblTotalVal.ToString))
                objItem.SubItems.Add(Trim(dblScoreCash.ToString))
                objItem.SubItems.Add(Trim(dblScoreOther.ToString))
                objItem.SubItems.Add(Trim(dblIntegVal.ToString))

                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                ' Red sets the totals row apart from the data rows.
                objItem.ForeColor = Color.Red
                ListView1.Items.Add(objItem)
            End If
            mds.Clear()
        End If
        ' Reselects the earlier index only if it still exists. For example, if index 5 was
        ' selected and only 3 items now remain, nothing is selected. The totals row can be the one
        ' reselected.
        If ListView1.Items.Count > lngIdLast Then ListView1.Items(lngIdLast).Selected = True
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' A failure part way through keeps the rows added so far, with no totals row, and the error
' message is shown to the user.
L0:
        ' The wait indicator is closed before the message box so it does not stay over the dialog.
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Call Err.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The print form gets the live ListView itself, and the subtitle repeats the date range,
        ' VIP type and consume-point filters as they are displayed.
        Dim objPrint As New frmListViewPrintSet
        objPrint.m_objListView = Me.ListView1
        objPrint.m_strReportTitle = "会员往来账目明细表"
        objPrint.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        objPrint.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
        ' modal dialog returns.
        objPrint.Dispose()
        objPrint = Nothing
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the card box runs the query at once without the button.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ButChain_Click(sender As Object, e As EventArgs) Handles ButChain.Click
        ' Errors here are cleared without a message.
        On Error GoTo L0
        Dim objSelChain As New frmChainListSel
        objSelChain.m_blnIsChainSel = True
        ' Lets the picker return an empty selection, which is treated below as "<所有>".
        objSelChain.m_blnCanSelClear = True
        ' The Tag holds the bare chain number and is passed in as the preselected chain.
        objSelChain.m_strSelChainNo = Trim(CStr(TextChain.Tag))
        objSelChain.ShowDialog()
        ' The text, tag and list change only when the picker reports a confirmed choice; if it is
        ' cancelled, everything stays as it was.
        If objSelChain.m_blnUpdateFlag Then
            If Trim(objSelChain.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                ' Clearing the Tag keeps it consistent with "<所有>", so the next picker call starts
                ' with no chain preselected.
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(objSelChain.m_strSelChainNo) & "|" & Trim(objSelChain.m_strSelChainName)
                TextChain.Tag = Trim(objSelChain.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        objSelChain.Dispose()
        objSelChain = Nothing
        Exit Sub
L0:
        Call Err.Clear()
    End Sub
End Class
