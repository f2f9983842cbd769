''' <summary>
''' Shows a per-member commission report for hotel stays and lets the user print it. On load the
''' form sets a one-day date range, decides from main_ParamList whether the chain selector is
''' usable, and fills both filter combo boxes through InitBasic. It then builds the list only when
''' the data source type is 0; otherwise the user presses Button1. RefreshReport reads ComboBox1's
''' "No|Name" text, the VIP type and the two dates to build one grouped SQL query. It fills
''' ListView1 with one row per result plus a red totals row. InitBasic and RefreshReport share the
''' sqlstr and mds fields and show UcWaiterFor1 while they query.
''' </summary>
Public Class frmReportSitedCommis

    Private Sub frmReportSitedCommis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' AddHours(23.9999) adds 3599.64 seconds to the last hour, so the range ends at
        ' 23:59:59.64 of the same day. With the "yyyy-MM-dd HH:mm:ss" format used in the query,
        ' that becomes 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' ComboBox1 is enabled only when both m_blnIsAllChain and m_blnReportCanSelChain are true.
        ' This must run before InitBasic, which checks ComboBox1.Enabled to decide whether to load
        ' the other chains.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        InitBasic()
        ' The report is filled automatically only for data source type 0. For any other type the
        ' user must press Button1.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' The margins are fixed pixel offsets from the form size. ListView1 fills GroupBox2, and
    ''' GroupBox2 stretches to the bottom of the form.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Any runtime error jumps to L0, which closes the wait panel and clears the error without a
    ''' message. The combo boxes may then be left partly filled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim lngCount As Long
        Dim lngTemp As Long
        Dim strType As String
        Dim strText As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The current chain is always the second entry, right after "<所有>", even when ComboBox1 is
        ' disabled and no other chains are queried.
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)
        sqlstr = ""
        ' The chain-list half of the UNION is added only when the user may choose a chain, and it
        ' leaves out the current chain, which is already listed. The constant IdTemp column puts
        ' chain rows before VIP-type rows.
        If ComboBox1.Enabled Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount -= 1
                    For lngTemp = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Basic_Type")) Then
                            strType = Trim(mds.Tables(0).Rows(lngTemp).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        ' Rows are sorted by the Basic_Type label returned by the query, so the
                        ' Case strings must match the literals in the SQL above exactly.
                        Select Case strType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ItemNo")) Then
                                    ' Each chain entry is stored as "No|Name", the same format
                                    ' RefreshReport later splits at the first "|". A null number
                                    ' gives "|Name".
                                    strText = Trim(mds.Tables(0).Rows(lngTemp).Item("ItemNo").ToString)
                                Else
                                    strText = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ItemText")) Then
                                    strText = strText & "|" & Trim(mds.Tables(0).Rows(lngTemp).Item("ItemText").ToString)
                                Else
                                    strText = strText & "|"
                                End If
                                ComboBox1.Items.Add(strText)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngTemp).Item("ItemText").ToString)
                                End If
                        End Select
                    Next lngTemp
                End If
            End If
            mds.Clear()
        End If
        ' The selection is reset to the current chain and to all VIP types, so the first refresh
        ' always covers this chain's members.
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strText
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim MyListViewItem As System.Windows.Forms.ListViewItem
        Dim lngCount As Long
        Dim lngTemp As Long
        Dim dblIncomeTotal As Double
        Dim dblIncome As Double
        Dim strTemp As String
        Dim intSitedVal As Integer
        Dim intSelRec As Integer
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSitedVal = 0
        dblIncomeTotal = 0
        intSelRec = 0
        ' The index of the selected row is saved so the same position can be reselected after the
        ' list is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then
            intSelRec = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' "<所有>" is passed through unchanged, which leads to no chain filter below. Otherwise the
        ' chain number is the text before the first "|". If the text has no "|", strTemp becomes
        ' empty and the filter matches c.Chain_No=''.
        strTemp = Trim(ComboBox1.Text)
        If strTemp <> "<所有>" Then
            lngCount = InStr(strTemp, "|")
            If lngCount > 0 Then
                strTemp = Mid(strTemp, 1, lngCount - 1)
            Else
                strTemp = ""
            End If
        End If
        ' Every row is one member sub-card on one hotel date at one chain, and SitedCount is the
        ' number of BListNo entries in that group. Commiss_Type supplies SitedVal, matched on both
        ' the stay's chain and the member's VIP type.
        sqlstr = "SELECT a.Chain_No,d.Chain_Name,c.VIP_No,c.VIP_Name,b.Sub_No,b.Sub_Name,"
        sqlstr = sqlstr & "c.VIP_Type,a.HotelDate,e.SitedVal,Count(a.BListNo) As SitedCount,c.Chain_No As VIPChainNo"
        sqlstr = sqlstr & " From TR_RepHotelDayList a,VIP_Item b,VIP_Main c,Chain_Infor d,Commiss_Type e"
        ' Stay rows are excluded when Room_No equals either of the two literal markers, or when
        ' Vip_SubNo is empty or null, so only stays linked to a member sub-card are counted.
        sqlstr = sqlstr & " Where a.Room_No<>'已退房' And a.Room_No<>'临时帐' And a.Vip_SubNo=b.Sub_No And (a.Vip_SubNo <>'' And a.Vip_SubNo Is Not Null)"
        sqlstr = sqlstr & " And b.VIP_No=c.VIP_No And a.Chain_No=d.Chain_No"
        sqlstr = sqlstr & " And e.Chain_No=a.Chain_No And e.Type_Name=c.VIP_Type"
        sqlstr = sqlstr & " And a.HotelDate>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.HotelDate<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The chain filter is applied to the member's own chain (c.Chain_No), not to the chain
        ' where the stay happened (a.Chain_No).
        If Trim(strTemp) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        End If
        ' The VIP type filter is skipped when the box shows "<所有>" or is blank.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And c.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By a.Chain_No,d.Chain_Name,c.VIP_No,c.VIP_Name,b.Sub_No,b.Sub_Name,c.VIP_Type,a.HotelDate,e.SitedVal,c.Chain_No"
        sqlstr = sqlstr & " Order By a.Chain_No ASC,c.VIP_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount -= 1
                    For lngTemp = 0 To lngCount
                        MyListViewItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Chain_No")) Then
                            strTemp = mds.Tables(0).Rows(lngTemp).Item("Chain_No").ToString
                        Else
                            strTemp = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Chain_Name")) Then
                            strTemp = strTemp & "|" & mds.Tables(0).Rows(lngTemp).Item("Chain_Name").ToString
                        Else
                            strTemp = strTemp & "|"
                        End If
                        MyListViewItem.Text = strTemp
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("VIP_No")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("VIP_No").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("VIP_Name")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("VIP_Name").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Sub_No")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("Sub_No").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Sub_Name")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("Sub_Name").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("VIP_Type")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("VIP_Type").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("HotelDate")) Then
                            MyListViewItem.SubItems.Add(Format(mds.Tables(0).Rows(lngTemp).Item("HotelDate"), "yyyy-MM-dd HH:mm"))
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        ' A null SitedVal counts as 0, so that row adds nothing to the income
                        ' total.
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("SitedVal")) Then
                            dblIncome = mds.Tables(0).Rows(lngTemp).Item("SitedVal")
                        Else
                            dblIncome = 0
                        End If
                        ' Row income is SitedVal times SitedCount. For example, SitedVal 20 with
                        ' SitedCount 3 shows 3 in the count column and 60 as income, adding 3 to
                        ' intSitedVal and 60 to dblIncomeTotal.
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("SitedCount")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("SitedCount").ToString)
                            intSitedVal += mds.Tables(0).Rows(lngTemp).Item("SitedCount")
                            dblIncome = dblIncome * mds.Tables(0).Rows(lngTemp).Item("SitedCount")
                        Else
                            MyListViewItem.SubItems.Add("0")
                        End If
                        MyListViewItem.SubItems.Add(Trim(dblIncome.ToString))
                        dblIncomeTotal += dblIncome
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("VIPChainNo")) Then
                            MyListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngTemp).Item("VIPChainNo").ToString))
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(MyListViewItem)
                    Next lngTemp
                    ' The totals row has the same ten columns as the data rows, so the count and
                    ' income totals sit under their own columns. It is added only when the query
                    ' returned at least one row.
                    MyListViewItem = New System.Windows.Forms.ListViewItem
                    MyListViewItem.Text = "合计:"
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(Trim(intSitedVal.ToString))
                    MyListViewItem.SubItems.Add(Trim(dblIncomeTotal.ToString))
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.ForeColor = Color.Red
                    ListView1.Items.Add(MyListViewItem)
                End If
            End If
            mds.Clear()
        End If
        ' The earlier selection is restored only if that index still exists. Because the totals
        ' row counts as an item, it can itself be the reselected row.
        If ListView1.Items.Count > intSelRec Then ListView1.Items(intSelRec).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        ' Unlike InitBasic, a failure here is shown to the user after the wait panel closes.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print form receives ListView1 itself and prints whatever it currently shows. The
        ' subtitle is read from the filter controls when Button2 is pressed, so it can differ from
        ' the filters of the last refresh.
        Dim ofrmTemp As frmListViewPrintSet
        ofrmTemp = New frmListViewPrintSet
        ofrmTemp.m_objListView = Me.ListView1
        ofrmTemp.m_strReportTitle = "会员住店提成明细表"
        ofrmTemp.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费分店:" & Trim(ComboBox1.Text)
        ofrmTemp.ShowDialog()
        ' The print form is modal, so it is disposed only after the user closes it.
        ofrmTemp.Dispose()
        ofrmTemp = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 rebuilds the list from the current filter values.
        RefreshReport()
    End Sub

End Class
