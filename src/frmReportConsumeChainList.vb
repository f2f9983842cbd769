''' <summary>
''' Builds a member consumption report per chain, member, sub number, member type and operator for a
''' chosen time range. On load it sets the range to today and decides whether the chain filter can
''' be changed from the global parameter flags. It then fills the filter combos from the database
''' and, when the data source type is 0, runs the report at once. RefreshReport turns the filters
''' into one grouped query and fills ListView1, followed by a red total row. Every query goes
''' through the shared sqlstr and mds variables. ComboBox1.Enabled must be set before InitBasic and
''' InitUserNameList run, because both read it to choose their SQL.
''' </summary>
Public Class frmReportConsumeChainList
    Private Sub frmReportConsumeChainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        TextBox1.Text = ""
        DateTimePicker1.Value = Today()
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the default range runs from today 00:00:00 to
        ' just before midnight; RefreshReport formats it to whole seconds, giving 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The chain combo is unlocked only when both flags are true; otherwise the report stays
        ' fixed to the currently selected chain.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' Must follow the Enabled assignments above, since InitBasic and InitUserNameList widen
        ' their queries to every chain only when ComboBox1 is enabled.
        Call InitBasic()
        Call InitUserNameList()

        ' For any other data source type nothing is queried until Button1 is clicked or Enter is
        ' pressed in TextBox1.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' The fixed offsets keep the group boxes and the list filling the form as it is resized.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportConsumeTypeList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with the &lt;所有&gt; entry, the current chain and, when enabled, every other
    ''' chain, and fills ComboBox2 with member types. A single UNION query tags each row by source,
    ''' and IdTemp sorts the chain rows before the type rows.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0

        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strBasicType As String
        Dim strTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The current chain is added first in "No|Name" form and excluded from the query through
        ' Chain_No<>, so it appears exactly once.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)

        sqlstr = ""
        ' When the combo is locked, only the member-type half of the query is sent, and ComboBox1
        ' keeps just <所有> and the current chain.
        If ComboBox1.Enabled = True Then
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
                        ' A null Basic_Type becomes empty and matches neither case, so that row is
                        ' skipped.
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Basic_Type")) = False Then
                            strBasicType = Trim(mds.Tables(0).Rows(lngLoop).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        Select Case strBasicType
                            Case "分店名称"
                                ' Chain entries are stored as "No|Name", for example "001|North".
                                ' RefreshReport later cuts at the first "|" to recover "001" for
                                ' the filter.
                                If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemNo")) = False Then
                                    strTemp = Trim(mds.Tables(0).Rows(lngLoop).Item("ItemNo").ToString())
                                Else
                                    strTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) = False Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString())
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                            Case "会员类型"
                                If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) = False Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString())
                                End If
                        End Select
                    Next
                End If
            End If
            ' Clearing the dataset leaves mds empty for the next query that reuses it.
            mds.Clear()
        End If

        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The combos default to the current chain and to all member types.
        ComboBox1.Text = strTemp
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait indicator is closed and the error discarded; items already added before
' the failure stay in the combos.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists the distinct operator names in ComboBox3, across all chains when the chain combo is
    ''' enabled and only for the selected chain otherwise.
    ''' </summary>
    Private Sub InitUserNameList()
        On Error GoTo L0
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        If ComboBox1.Enabled = True Then
            sqlstr = "SELECT DISTINCT User_Name FROM VIP_Consume_List order by User_Name asc"
        Else
            sqlstr = "SELECT DISTINCT User_Name FROM VIP_Consume_List where chain_no='" & Trim(main_ParamList.m_strSelChainNo) & "' order by User_Name asc"
        End If

        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ' Null names are skipped, so the list holds only <所有> and real names.
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("User_Name")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(lngLoop).Item("User_Name"))
                            ComboBox3.Items.Add(strTemp)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox3.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Reads every filter, runs one grouped query and rebuilds ListView1 from it, keeping running
    ''' sums for a total row. The list is cleared before the query, so on error it stays empty,
    ''' apart from the restore step which the error jump skips.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0

        Dim lngCount As Long
        Dim lngLoop As Long
        Dim intSelIndex As Integer
        Dim lngPos As Long
        Dim lngSumVIPCount As Long = 0
        Dim curSumTotalVal, curSumTotalVIPVal, curSumTotalCashVal, curSumTotalOtherVal As Double
        Dim curSumTotalValFirst As Double
        curSumTotalValFirst = 0
        curSumTotalVal = 0
        curSumTotalVIPVal = 0
        curSumTotalCashVal = 0
        curSumTotalOtherVal = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSelIndex = 0
        ' The selected row index is remembered so the same position can be reselected after the
        ' list is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        ' "<所有>" passes through unchanged and adds no chain filter. Text with a "|" keeps only the
        ' part before it, and text without one becomes empty, which then filters on an empty chain
        ' number.
        Dim strChainNo As String = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            lngPos = InStr(strChainNo, "|")
            If lngPos > 0 Then
                strChainNo = Mid(strChainNo, 1, lngPos - 1)
            Else
                strChainNo = ""
            End If
        End If

        ' TextChain holds either "<所有>" or "No|Name", as written by ButChain_Click, and is parsed
        ' the same way.
        Dim strVIPChainNo As String = Trim(TextChain.Text)
        If strVIPChainNo <> "<所有>" Then
            lngPos = InStr(strVIPChainNo, "|")
            If lngPos > 0 Then
                strVIPChainNo = Mid(strVIPChainNo, 1, lngPos - 1)
            Else
                strVIPChainNo = ""
            End If
        End If

        ' Because a.VIP_No is one of the grouping columns, Count(DISTINCT a.VIP_No) is 1 for each
        ' row with a non-null number. The summed count in the total row is therefore the number of
        ' listed groups, not of distinct members.
        sqlstr = "Select a.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal,b.Chain_No As VIPChainNo,a.User_Name From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Records whose three score columns are all zero are left out.
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' Both bounds are inclusive and compared as "yyyy-MM-dd HH:mm:ss" strings.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        ' This condition tests the raw TextChain text, while the value inserted is the number
        ' parsed above.
        If Trim(TextChain.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strVIPChainNo), "'", "''") & "'"
        End If
        ' An empty or "<所有>" member type means no type filter; the same rule applies to the
        ' operator below.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
            sqlstr = sqlstr & " And a.User_Name='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        ' The entered number is matched against both the member number and the sub number.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If

        sqlstr = sqlstr & " Group By a.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,b.Chain_No,a.User_Name Order By a.Chain_No ASC,a.VIP_No ASC,a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                Dim pItem As ListViewItem
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount

                        ' Columns are added in this order: chain "No|Name", type, member number,
                        ' sub number, count, row total, the three sums, the member's own chain,
                        ' and the operator. The row total sits at SubItems index 5.
                        pItem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) = False Then
                            strChainNo = mds.Tables(0).Rows(lngLoop).Item("Chain_No").ToString()
                        Else
                            ' A null chain number is shown as a space, so the cell still reads "
                            ' |Name".
                            strChainNo = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")) = False Then
                            strChainNo = strChainNo & "|" & mds.Tables(0).Rows(lngLoop).Item("Chain_Name").ToString()
                        Else
                            strChainNo = strChainNo & "|"
                        End If
                        pItem.Text = strChainNo
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_Type").ToString()))
                        Else
                            pItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_No")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_No").ToString()))
                        Else
                            pItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_No")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Sub_No").ToString()))
                        Else
                            pItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumVIPCount")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("SumVIPCount").ToString()))
                            ' The database value is added to the Long through late binding.
                            lngSumVIPCount = lngSumVIPCount + mds.Tables(0).Rows(lngLoop).Item("SumVIPCount")
                        Else
                            pItem.SubItems.Add("0")
                        End If

                        ' The per-row total restarts at zero for each row.
                        curSumTotalValFirst = 0
                        ' Placeholder at index 5; it is overwritten once the three sums for this
                        ' row are known.
                        pItem.SubItems.Add("0")
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumVIPVal")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("SumVIPVal").ToString()))
                            curSumTotalVIPVal = curSumTotalVIPVal + mds.Tables(0).Rows(lngLoop).Item("SumVIPVal")
                            curSumTotalValFirst = curSumTotalValFirst + mds.Tables(0).Rows(lngLoop).Item("SumVIPVal")
                        Else
                            pItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumCashVal")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("SumCashVal").ToString()))
                            curSumTotalCashVal = curSumTotalCashVal + mds.Tables(0).Rows(lngLoop).Item("SumCashVal")
                            curSumTotalValFirst = curSumTotalValFirst + mds.Tables(0).Rows(lngLoop).Item("SumCashVal")
                        Else
                            pItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumOtherVal")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("SumOtherVal").ToString()))
                            curSumTotalOtherVal = curSumTotalOtherVal + mds.Tables(0).Rows(lngLoop).Item("SumOtherVal")
                            curSumTotalValFirst = curSumTotalValFirst + mds.Tables(0).Rows(lngLoop).Item("SumOtherVal")
                        Else
                            pItem.SubItems.Add("0")
                        End If
                        ' Example: sums of 10, 5.5 and 0 give a row total of 15.5, which is shown
                        ' in column 5 and added to the grand total. Null sums contribute nothing.
                        curSumTotalVal = curSumTotalVal + curSumTotalValFirst

                        pItem.SubItems.Item(5).Text = Trim(curSumTotalValFirst.ToString())

                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIPChainNo")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIPChainNo").ToString()))
                        Else
                            pItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("User_Name")) = False Then
                            pItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("User_Name").ToString()))
                        Else
                            pItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(pItem)
                    Next

                    ' The total row is added only when the query returned rows. Its cells line up
                    ' with the data columns: three blanks, then count, grand total, the three
                    ' sums, and two blanks.
                    pItem = New ListViewItem()
                    pItem.Text = "合计:"
                    pItem.SubItems.Add(" ")
                    pItem.SubItems.Add(" ")
                    pItem.SubItems.Add(" ")
                    pItem.SubItems.Add(Trim(lngSumVIPCount.ToString()))
                    pItem.SubItems.Add(Trim(curSumTotalVal.ToString()))
                    pItem.SubItems.Add(Trim(curSumTotalVIPVal.ToString()))
                    pItem.SubItems.Add(Trim(curSumTotalCashVal.ToString()))
                    pItem.SubItems.Add(Trim(curSumTotalOtherVal.ToString()))
                    pItem.SubItems.Add(" ")
                    pItem.SubItems.Add(" ")
                    pItem.ForeColor = Color.Red
                    ListView1.Items.Add(pItem)
                End If

            End If

            mds.Clear()
        End If

        ' The earlier position is reselected only if the new list is long enough. With an empty
        ' list, index 0 is not below 0, so nothing is selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors close the wait indicator and are discarded, leaving whatever rows were already added.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the list itself, plus a subtitle built from the current date range, member type and
    ''' chain text, to the print setup form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmTemp As New frmListViewPrintSet
        frmTemp.m_objListView = ListView1
        frmTemp.m_strReportTitle = "消费点统计明细"
        frmTemp.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        frmTemp.ShowDialog()
        ' The modal form is disposed only after ShowDialog returns.
        frmTemp.Dispose()
        frmTemp = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the number box runs the report with the current filters.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Opens the chain picker preset with the bare chain number kept in TextChain.Tag. The text and
    ''' Tag change, and the report reloads, only when the picker reports an update.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim frmTemp As New frmChainListSel
        frmTemp.m_blnIsChainSel = True
        frmTemp.m_blnCanSelClear = True
        frmTemp.m_strSelChainNo = Trim(TextChain.Tag)
        frmTemp.ShowDialog()
        If frmTemp.m_blnUpdateFlag = True Then
            ' An empty choice means all chains: the text becomes "<所有>" and the Tag is emptied, so
            ' RefreshReport adds no member-chain filter.
            If Trim(frmTemp.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                ' The text keeps the "No|Name" form that RefreshReport parses, while the Tag holds
                ' only the number for presetting the next picker.
                TextChain.Text = Trim(frmTemp.m_strSelChainNo) & "|" & Trim(frmTemp.m_strSelChainName)
                TextChain.Tag = Trim(frmTemp.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        frmTemp.Dispose()
        frmTemp = Nothing
        Exit Sub
' Any error in opening or reading the picker is discarded without refreshing the report.
L0:
        Err.Clear()
    End Sub

End Class
