''' <summary>
''' Shows a list of invoice records from VIP_Invoice_List for a date range, optionally filtered by
''' chain and by a search text, and adds a totals row. On load the form sets the range to today and
''' decides whether the chain combo can be changed. It then fills the combo through InitBasic and,
''' when the data source type is 0, queries at once; Button1 runs the same query again. Combo
''' entries have the form "No|Name", and RefreshInvoiceList reads the part before the pipe as the
''' chain number. Both queries reuse the shared sqlstr and mds variables, and Button2 passes
''' ListView1 to a print-settings dialog.
''' </summary>
Public Class frmReportInvoiceList
    Private Sub frmReportInvoiceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today '小时,分钟必须设成0,否则为当前时间
        ' 23.9999 hours is 86399.64 seconds, so the end time is 23:59:59.64. Formatted to whole
        ' seconds in the query, this becomes 23:59:59, so the inclusive upper bound covers the
        ' rest of the day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The combo is enabled only when both flags are true. This must run before InitBasic,
        ' because InitBasic reads ComboBox1.Enabled to decide whether to load the other chains.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        InitBasic()
        TextBox1.Text = ""
        ' For any other data source type nothing is loaded here, and the user has to press
        ' Button1.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshInvoiceList()
        End If
    End Sub

    ''' <summary>
    ''' Fixed pixel offsets keep GroupBox2 stretched to the bottom of the form with a 27-pixel
    ''' margin, and the list fills the group box minus small borders.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportSMSRecevList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Any error jumps to L0, which closes the wait indicator and drops the error, so the combo
        ' may be left partly filled.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ' RefreshInvoiceList compares against this exact text and leaves out the chain filter when
        ' it is selected.
        ComboBox1.Items.Add("<所有>")
        Dim i As Long, ia As Long
        Dim strBasic_Type As String
        Dim strItem As String
        '添加本店
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strItem)
        '获取下级分店
        sqlstr = ""
        If ComboBox1.Enabled = True Then
            ' Each row gets a constant Basic_Type, so the Select Case below accepts all of them.
            ' The current chain is excluded so it is not listed twice, and single quotes in the
            ' chain number are doubled to keep the literal intact.
            sqlstr = "Select 1 As IdTemp,'" & "分店名称" & "' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
            sqlstr = sqlstr & " Order By IdTemp"
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    ia = mds.Tables(0).Rows.Count
                    If ia > 0 Then
                        ia = ia - 1
                        For i = 0 To ia
                            If IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) = False Then
                                strBasic_Type = Trim(mds.Tables(0).Rows(i)("Basic_Type"))
                            Else
                                strBasic_Type = ""
                            End If
                            Select Case strBasic_Type
                                Case "分店名称"
                                    If IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) = False Then
                                        ' For example, ItemNo "002" with ItemText "East" gives
                                        ' "002|East"; a null name gives "002|".
                                        strItem = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                    Else
                                        strItem = ""
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(i)("ItemText")) = False Then
                                        strItem = strItem & "|" & Trim(mds.Tables(0).Rows(i)("ItemText").ToString)
                                    Else
                                        strItem = strItem & "|"
                                    End If
                                    ComboBox1.Items.Add(strItem)
                            End Select
                        Next
                    End If
                End If
                ' Clearing empties the tables of the shared dataset before the next query reuses
                ' it.
                mds.Clear()
            End If
        End If

        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting Text makes the current chain the default selection after the list is filled.
        ComboBox1.Text = strItem
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshInvoiceList()
        On Error GoTo L0
        Dim dtTime As Date
        Dim dblTotalVal As Double = 0
        Dim li As ListViewItem
        Dim i As Long, ia As Long
        Dim strChainNo As String
        Dim intReStoreSelectItem As Integer = 0

        ' The selected position is remembered across the reload. The totals row counts as an index
        ' too.
        If ListView1.SelectedItems.Count > 0 Then
            intReStoreSelectItem = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        strChainNo = Trim(ComboBox1.Text)
        ' For "002|East", InStr returns 4 and Mid takes characters 1 to 3, giving "002". Text
        ' without a pipe becomes an empty string, which is then used as the Chain_No value.
        If strChainNo <> "<所有>" Then
            i = InStr(strChainNo, "|")
            If i > 0 Then
                strChainNo = Mid(strChainNo, 1, i - 1)
            Else
                strChainNo = ""
            End If
        End If

        sqlstr = "Select * From VIP_Invoice_List"
        ' Both bounds are sent as "yyyy-MM-dd HH:mm:ss" strings and compared with TradeTime by the
        ' database.
        sqlstr = sqlstr & " Where TradeTime>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And TradeTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' The search text matches VIP_No exactly, or appears anywhere in Inv_Name or Inv_No.
            ' The parentheses keep this OR group joined to the date and chain conditions by AND.
            sqlstr = sqlstr & " And (VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or " & "Inv_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or Inv_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"

        End If
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For ia = 0 To i
                        li = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(ia)("TradeTime")) = False Then
                            dtTime = mds.Tables(0).Rows(ia)("TradeTime")
                            li.Text = dtTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            li.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("TradeMan")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("TradeMan")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("Chain_No")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("Chain_No")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("VIP_No")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("VIP_No")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("Inv_Name")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("Inv_Name")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("Inv_No")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("Inv_No")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("Inv_Val")) = False Then
                            ' Only non-null values are added, so null amounts show blank and are
                            ' left out of the total. For example, 100, 50.5 and a null give 150.5.
                            dblTotalVal = dblTotalVal + mds.Tables(0).Rows(ia)("Inv_Val")
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("Inv_Val").ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ia)("Remarks")) = False Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(ia)("Remarks")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        ' The Tag keeps ListNo for the row; a null ListNo becomes an empty string
                        ' through ToString.
                        li.Tag = Trim(mds.Tables(0).Rows(ia)("ListNo").ToString)
                        ListView1.Items.Add(li)
                    Next
                    ' The totals row is added only when the query returned rows. Its seven
                    ' subitems line up with the data columns, with the sum in the Inv_Val
                    ' position.
                    li = New ListViewItem
                    li.Text = "合计:"
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(Trim(dblTotalVal.ToString))
                    li.SubItems.Add(" ")
                    li.UseItemStyleForSubItems = True
                    li.BackColor = Color.WhiteSmoke
                    ListView1.Items.Add(li)
                End If
            End If
            mds.Clear()
        End If

        ' The old index is restored only if it still exists. The default of 0 selects the first
        ' row whenever the list is not empty.
        If ListView1.Items.Count > intReStoreSelectItem Then
            ListView1.Items(intReStoreSelectItem).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' On failure the list may hold only the rows added before the error, with no totals row.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim frmInputSetting As New frmListViewPrintSet
        ' The dialog receives the ListView itself, so it prints whatever the last refresh loaded,
        ' including the totals row.
        frmInputSetting.m_objListView = ListView1

        frmInputSetting.m_strReportTitle = "会员账户"
        ' The subtitle records the date range, the chain text as shown in the combo, and the print
        ' time.
        frmInputSetting.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  发生地:" & Trim(ComboBox1.Text) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")

        frmInputSetting.m_blnPageVerTypeFlg = True
        frmInputSetting.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmInputSetting.Dispose()
        frmInputSetting = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The query uses whatever date range, chain and search text the controls hold at the time
        ' of the click.
        RefreshInvoiceList()
    End Sub
End Class
