''' <summary>
''' Shows a report of member consumption records for a date range, with filters for branch chain,
''' member type, consumption place, member or card number, and a free-text term. On load the filters
''' are set, InitBasic fills the three drop-down lists from one UNION query, and RefreshReport runs
''' only when the data source type is 0. After that, the report is rebuilt by the query button, by
''' Enter in either text box, or by picking a chain. RefreshReport builds its SQL into the shared
''' sqlstr and reads results through the shared mds dataset. It fills ListView1 with a fixed column
''' order that Button4_Click and Button6_Click read by sub-item index, so all three must change
''' together.
''' </summary>
Public Class frmReportConsume
    ''' <summary>
    ''' Member number passed to the constructor, already trimmed there; Load copies it into
    ''' TextBox1, so the first report is filtered to that member or card number.
    ''' </summary>
    Private m_strSelVipNo As String
    Private Sub frmReportConsume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = Trim(m_strSelVipNo)
        TextBox2.Text = ""
        DateTimePicker1.Value = Today()
        ' Today() is midnight, and 23.9999 hours is 23 h 59 min 59.64 s. With the seconds format
        ' used in the query, the default range is therefore today 00:00:00 to 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The chain list can be changed only when both parameters are True; otherwise the report
        ' stays on the current chain set by InitBasic.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' Must run after ComboBox1.Enabled is set, because InitBasic reads Enabled to decide
        ' whether to query other chains.
        Call InitBasic()
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' The fixed offsets keep the group boxes and the list inside the form's client area; the
        ' list fills GroupBox2 minus a small margin.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsume_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Any error jumps to L0, which only closes the wait indicator, so the lists may stay
        ' partly filled with no message.
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")

        Dim lngCount As Long
        Dim lngI As Long
        Dim strType As String
        ' The current chain is added as "No|Name" right after "<所有>". The query below excludes
        ' that number so it does not appear twice.
        Dim strAdd As String = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strAdd)

        sqlstr = ""
        If ComboBox1.Enabled = True Then
            ' The chain part is prefixed only when the list is enabled. Otherwise the statement
            ' starts with the member-type SELECT, and its leading space is harmless.
            sqlstr = "Select Chain_Name As ItemText,'分店名称' As Basic_Type,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
            sqlstr = sqlstr & " UNION"
        End If
        ' Each SELECT tags its rows with a literal Basic_Type, and the loop sorts rows into the
        ' right list by that tag. ItemNo is an empty string for the non-chain groups. UNION also
        ' removes duplicate rows.
        sqlstr = sqlstr & " Select Type_Name As ItemText,'会员类型' As Basic_Type,'' As ItemNo From VIP_Type"
        ' Only places that appear on records with a nonzero Score_Val are offered as consumption
        ' types.
        sqlstr = sqlstr & " UNION SELECT DISTINCT Take_Place AS ItemText,'消费类型' AS Basic_Type,'' AS ItemNo From VIP_Consume_List WHERE Score_Val<>0"
        ' Ordering by the tag keeps each group together; within a group, items keep whatever order
        ' the database returns.
        sqlstr = sqlstr & " Order By Basic_Type"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' For…To includes its upper bound, so it is lowered to the last row index; for
                    ' example, 3 rows gives indexes 0 to 2.
                    lngCount = lngCount - 1
                    For lngI = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Basic_Type")) Then
                            strType = Trim(mds.Tables(0).Rows(lngI).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        ' Rows whose tag is null or unrecognized match no Case and are skipped.
                        Select Case strType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemNo")) Then
                                    ' Chain entries use the same "No|Name" format that
                                    ' RefreshReport splits on "|". A null number yields "|Name",
                                    ' and a null name yields "No|".
                                    strAdd = Trim(mds.Tables(0).Rows(lngI).Item("ItemNo").ToString)
                                Else
                                    strAdd = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemText")) Then
                                    strAdd = strAdd & "|" & Trim(mds.Tables(0).Rows(lngI).Item("ItemText").ToString)
                                Else
                                    strAdd = strAdd & "|"
                                End If
                                ComboBox1.Items.Add(strAdd)

                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngI).Item("ItemText").ToString)
                                End If
                            Case "消费类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemText")) Then
                                    ComboBox3.Items.Add(mds.Tables(0).Rows(lngI).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            ' Empties the shared dataset so its rows are not held until the next query reuses it.
            mds.Clear()
        End If
        strAdd = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' This text equals the entry added before the query, so the current chain shows as
        ' selected even when the list is disabled.
        ComboBox1.Text = strAdd
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch on every call. The detail rows are followed by one red total
    ''' row, which is added only when the query returns at least one row.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim datDate As Date
        Dim dblCardValue As Double = 0
        Dim dblCashValue As Double = 0
        Dim dblOtherVal As Double = 0
        Dim dblIntegValue As Double = 0

        ' The selected row index is saved before clearing, so the same position can be reselected
        ' after reloading. With no selection it defaults to 0, the first row.
        Dim intSelIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        Dim objItem As ListViewItem
        Dim lngCount As Long
        Dim lngI As Long
        Dim lngPos As Long
        Dim strChainNo As String
        Dim strShopNo As String

        ' Keeps only the chain number before "|". Text without a "|" becomes an empty string, and
        ' that empty value is still applied as a Chain_No filter below.
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            lngPos = InStr(strChainNo, "|")
            If lngPos > 0 Then
                strChainNo = Mid(strChainNo, 1, lngPos - 1)
            Else
                strChainNo = ""
            End If
        End If
        ' TextChain holds either "<所有>" or "No|Name" as set by ButChain_Click. Its number filters
        ' b.Chain_No, the chain the member belongs to, not where the consumption happened.
        strShopNo = Trim(TextChain.Text)
        If strShopNo <> "<所有>" Then
            lngPos = InStr(strShopNo, "|")
            If lngPos > 0 Then
                strShopNo = Mid(strShopNo, 1, lngPos - 1)
            Else
                strShopNo = ""
            End If
        End If

        sqlstr = "Select a.List_No,a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,d.Sub_Name,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
        sqlstr = sqlstr & "a.Score_Val, a.Score_Cash, a.Score_Other, a.Integ_Val, a.LiftSum_Val, a.Remarks, a.OrderNo,b.Chain_No As VIPChainNo"
        ' The comma joins act as inner joins, so a record with no matching member, chain or card
        ' item is left out of the report.
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c,VIP_Item d Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Records where all three amounts are zero are excluded, even when other columns have
        ' values.
        sqlstr = sqlstr & " And a.Sub_No=d.Sub_No And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' Both bounds are inclusive and sent as text in "yyyy-MM-dd HH:mm:ss" form, so the
        ' database compares them against Trade_Date in that form.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        If Trim(strShopNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strShopNo), "'", "''") & "'"
        End If
        ' An empty list text is treated the same as "<所有>", meaning no member-type filter.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
            sqlstr = sqlstr & " And a.Take_Place='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        ' One box matches either the member number or the card number exactly; single quotes are
        ' doubled so they stay inside the SQL literal.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        If Trim(TextBox2.Text) <> "" Then
            ' The free-text term matches the order number or operator name exactly, or appears
            ' anywhere inside Score_Item or Remarks. Any match is enough.
            sqlstr = sqlstr & " And (a.OrderNo='" & Replace(Trim(TextBox2.Text), "'", "''") & "' OR a.User_Name='" & Replace(Trim(TextBox2.Text), "'", "''") & "' Or a.Score_Item LIKE '%" & Replace(Trim(TextBox2.Text), "'", "''") & "%' OR a.Remarks LIKE '%" & Replace(Trim(TextBox2.Text), "'", "''") & "%')"
        End If
        sqlstr = sqlstr & " Order By a.Trade_Date ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngI = 0 To lngCount
                        ' Column order: Text is the date, then sub-items 1 VIP_No, 2 Sub_No, 3
                        ' Sub_Name, 4 VIP_Type, 5 "ChainNo|ChainName", 6 Take_Place, 7 Score_Item,
                        ' 8 Score_Val, 9 Score_Cash, 10 Score_Other, 11 Integ_Val, 12 LiftSum_Val,
                        ' 13 User_Name, 14 OrderNo, 15 VIPChainNo, 16 Remarks.
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Trade_Date")) Then
                            datDate = CDate(mds.Tables(0).Rows(lngI).Item("Trade_Date"))
                            ' Shown to the minute only; Button6_Click parses this text back into a
                            ' date, so the seconds are not passed on.
                            objItem.Text = datDate.ToString("yyyy-MM-dd HH:mm")
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIP_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIP_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Sub_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Sub_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Sub_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Sub_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIP_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIP_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Chain_No")) Then
                            ' strChainNo is reused here. The filters that used it are already in
                            ' sqlstr, so overwriting it per row is harmless.
                            strChainNo = mds.Tables(0).Rows(lngI).Item("Chain_No").ToString
                        Else
                            strChainNo = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Chain_Name")) Then
                            strChainNo = strChainNo & "|" & mds.Tables(0).Rows(lngI).Item("Chain_Name").ToString
                        Else
                            strChainNo = strChainNo & "|"
                        End If
                        objItem.SubItems.Add(strChainNo)
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Take_Place")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Take_Place").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Item")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Item").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Val")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Val").ToString))
                            ' Adds the raw column value to the Double running total. A null adds
                            ' nothing and is displayed as "0", so the totals count only non-null
                            ' values.
                            dblCardValue = dblCardValue + mds.Tables(0).Rows(lngI).Item("Score_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Cash")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Cash").ToString))
                            dblCashValue = dblCashValue + mds.Tables(0).Rows(lngI).Item("Score_Cash")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Other")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Other").ToString))
                            dblOtherVal = dblOtherVal + mds.Tables(0).Rows(lngI).Item("Score_Other")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Integ_Val")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Integ_Val").ToString))
                            dblIntegValue = dblIntegValue + mds.Tables(0).Rows(lngI).Item("Integ_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        ' LiftSum_Val is displayed but not totaled; its total-row cell stays
                        ' blank.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("LiftSum_Val")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("LiftSum_Val").ToString))
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("User_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("User_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("OrderNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("OrderNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIPChainNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIPChainNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("List_No")) Then
                            ' Tag carries the record's List_No. Button6_Click passes it on, and
                            ' the total row's empty Tag keeps it apart from real records.
                            objItem.Tag = Trim(mds.Tables(0).Rows(lngI).Item("List_No").ToString)
                        Else
                            objItem.Tag = ""
                        End If

                        ListView1.Items.Add(objItem)
                    Next

                    ' Seven blank cells put the four totals under sub-items 8 to 11, and five more
                    ' blanks fill out the 16 sub-items. For example, rows with Score_Val 10 and
                    ' 5.5 give a total of 15.5.
                    objItem = New ListViewItem
                    ' Button6_Click recognizes the total row by this exact text and does nothing
                    ' for it.
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblCardValue.ToString))
                    objItem.SubItems.Add(Trim(dblCashValue.ToString))
                    objItem.SubItems.Add(Trim(dblOtherVal.ToString))
                    objItem.SubItems.Add(Trim(dblIntegValue.ToString))
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")

                    objItem.Tag = ""
                    objItem.ForeColor = System.Drawing.Color.Red
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects only if the old index still exists. If row 5 was selected and the new result
        ' has 3 items, nothing is selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' After an error, any rows already added stay in the list without a total row.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objForm As New frmListViewPrintSet
        ' The list itself is handed to the print dialog, so it prints the rows exactly as
        ' currently shown, total row included.
        objForm.m_objListView = ListView1
        objForm.m_strReportTitle = "会员帐目明晰表"
        ' The subtitle is built from the date range, the member-type text and the text of
        ' ComboBox1.
        objForm.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        objForm.ShowDialog()
        objForm.Dispose()
        objForm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in either the member box or the free-text box reruns the query.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Public Sub New(ByVal p_strVIPNo As String)
        ' Stored before InitializeComponent; the Load handler reads it afterwards to prefill
        ' TextBox1.
        m_strSelVipNo = Trim(p_strVIPNo)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    ''' <summary>
    ''' Opens the chain picker with the current chain number from TextChain.Tag preselected and
    ''' clearing allowed. An empty result means all chains.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0

        Dim objForm As New frmChainListSel
        objForm.m_blnIsChainSel = True
        objForm.m_blnCanSelClear = True
        objForm.m_strSelChainNo = Trim(TextChain.Tag)
        objForm.ShowDialog()
        ' The report is refreshed only when the picker reports a change; closing it without a
        ' change leaves the filter and the list as they were.
        If objForm.m_blnUpdateFlag = True Then
            If Trim(objForm.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(objForm.m_strSelChainNo) & "|" & Trim(objForm.m_strSelChainName)
                TextChain.Tag = Trim(objForm.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        objForm.Dispose()
        objForm = Nothing
        Exit Sub
' On error, the picker is neither disposed nor released here.
L0:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        Dim objForm As frmConsumeItemList
        Dim strTemp As String
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Sub-item 14 is OrderNo. An order number of exactly 15 characters opens the
                ' item-detail dialog; anything else, including the total row's blank cell, goes to
                ' the score print dialog instead.
                strTemp = Trim(ListView1.SelectedItems(0).SubItems(14).Text)
                If strTemp.Length = 15 Then
                    objForm = New frmConsumeItemList
                    objForm.m_strOrderNo = strTemp
                    objForm.m_strRemarks = "会员消费账单消费明细"
                    objForm.ShowDialog()
                    objForm.Dispose()
                    objForm = Nothing
                Else
                    Call Button6_Click(sender, e)
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo L0
        ' A double-click behaves like the details button, but only while that button is enabled.
        If Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The member finder only fills the member box; the report is not refreshed until the user
        ' queries again.
        Dim objForm As New frmVIPOtherFind
        objForm.ShowDialog()
        If objForm.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(objForm.m_strSelVIPSubNo)
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The total row has no single record behind it, so it is skipped.
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then
                    Exit Sub
                End If
                Dim objForm As New frmVIPScorePrint
                ' The date is parsed from the list's "yyyy-MM-dd HH:mm" text, so the dialog
                ' receives the minute but not the seconds.
                objForm.m_datPayForDate = main_ParamList.StringToDate(Trim(ListView1.SelectedItems(0).Text))
                ' Index mapping: 8 is Score_Val, 11 Integ_Val, 12 LiftSum_Val, 1 VIP_No, 2 Sub_No,
                ' 15 VIPChainNo. Sub-item 3, the card item name, is passed as both name fields.
                objForm.m_strScoreVal = Trim(ListView1.SelectedItems(0).SubItems(8).Text)
                objForm.m_strScoreInt = Trim(ListView1.SelectedItems(0).SubItems(11).Text)
                objForm.m_strVIPLeave = Trim(ListView1.SelectedItems(0).SubItems(12).Text)
                objForm.m_strVIPNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                objForm.m_strVIPName = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                objForm.m_strVIPSubNo = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                objForm.m_strVIPSubName = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                objForm.m_strVIPChainNo = Trim(ListView1.SelectedItems(0).SubItems(15).Text)
                ' The List_No saved in Tag identifies the record the dialog works on.
                objForm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                objForm.ShowDialog()
                objForm.Dispose()
                objForm = Nothing
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
