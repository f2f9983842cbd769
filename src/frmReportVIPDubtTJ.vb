''' <summary>
''' A member account report form: it sums PayFor_Val, PayFree_Val and Score_Val from
''' VIP_Consume_List per card and sub-card over a date range, filtered by consume point, card chain,
''' member type, card number and name or phone text. On load, InitBasic fills the filter combo
''' boxes, and the report runs at once only when the data source type is 0. After that,
''' RefreshReport runs from the query button, from Enter in either text box, or after a chain is
''' picked in ButChain_Click. RefreshReport builds one SQL text from the current control values,
''' reads it through GetDateSet into the shared mds, and writes one list row per result row plus a
''' red totals row. The print button passes this same ListView, with a subtitle built from the
''' filters, to a print setup dialog.
''' </summary>
Public Class frmReportVIPDubtTJ

    Private Sub frmReportVIPDubtTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        TextBox1.Text = ""
        TextBox2.Text = ""
        DateTimePicker1.Value = Today()
        ' Adding 23.9999 hours gives 23:59:59.64 on the same day, which prints as 23:59:59 at the
        ' seconds precision used in the query, so the default range covers the whole of today.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The chain combo is enabled only when both chain flags are true. InitBasic reads
        ' ComboBox1.Enabled to decide whether to load the other chains, so this must be set before
        ' InitBasic is called.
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

        ' With any other data source type the list stays empty until the user asks for the report.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' The group boxes follow the form's width, and the list is sized to fill the lower group
        ' box, with small fixed margins.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportVIPDubtTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Function SqlQuote(ByVal strValue As String) As String
        ' Doubles each single quote so that a value can sit inside a '...' SQL literal, for
        ' example O'Neil becomes O''Neil. Every user or parameter value put into SQL in this form
        ' passes through here.
        Return Replace(strValue, "'", "''")
    End Function

    Private Sub InitBasic()
        ' On any error the wait box is closed, the error is shown and then cleared. The combo boxes keep
        ' whatever was added before the failure.
        On Error GoTo L0
        Dim lngItemIndex As Long
        Dim i As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' ComboBox3 holds the sort choices, and RefreshReport matches them by their exact text, so
        ' these strings and the Select Case there must stay in step.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("会员号")
        ComboBox3.Items.Add("消费金额")
        ComboBox3.Items.Add("充值金额")
        ComboBox3.Items.Add("赠送金额")
        ComboBox3.Items.Add("会员类型")

        ' The current chain is added first, in "No|Name" form, which is the same shape
        ' RefreshReport later cuts at the "|".
        i = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(i)

        Dim lngListSelectCount As Long
        Dim strTemp As String

        sqlstr = ""

        ' Other chains are loaded only when the chain combo is enabled, and the current chain is
        ' excluded because it was already added above.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select Chain_Name As ItemText,'分店名称' As Basic_Type,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & SqlQuote(Trim(main_ParamList.m_strSelChainNo)) & "' UNION"
        End If
        ' Member types are always loaded. ItemNo is blank for them so both halves of the UNION
        ' have the same columns.
        sqlstr = sqlstr & " Select Type_Name As ItemText,'会员类型' As Basic_Type,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By Basic_Type"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngListSelectCount = mds.Tables(0).Rows.Count
                If lngListSelectCount > 0 Then
                    lngListSelectCount = lngListSelectCount - 1
                    For lngItemIndex = 0 To lngListSelectCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngItemIndex).Item("Basic_Type")) Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(lngItemIndex).Item("Basic_Type")))
                        Else
                            strTemp = ""
                        End If
                        ' Rows are routed by their Basic_Type label. A chain row becomes
                        ' "No|Name", keeping the "|" even when the name is null, while a type row
                        ' adds its plain name and is skipped when the name is null.
                        Select Case strTemp
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngItemIndex).Item("ItemNo")) Then
                                    i = Trim(mds.Tables(0).Rows(lngItemIndex).Item("ItemNo").ToString)
                                Else
                                    i = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngItemIndex).Item("ItemText")) Then
                                    i = i & "|" & Trim(mds.Tables(0).Rows(lngItemIndex).Item("ItemText").ToString)
                                Else
                                    i = i & "|"
                                End If
                                ComboBox1.Items.Add(i)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(lngItemIndex).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngItemIndex).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            ' mds is shared with RefreshReport, so it is cleared once its rows have been copied
            ' into the combos.
            mds.Clear()
        End If

        i = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The defaults are the current chain, all member types, and sorting by member number.
        ComboBox1.Text = i
        ComboBox2.Text = "<所有>"

        ComboBox3.Text = "会员号"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        Dim strInitErr As String = Err.Description
        UcWaiterFor1.CloseWaitFor()
        MsgBox(strInitErr, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        ' Any error stops filling the list where it is, closes the wait box and clears the error.
        ' The list may be left partly filled, and the error is shown in a message.
        On Error GoTo L0

        Dim lngRowIndex As Long
        Dim lngItemCount As Long
        Dim lngLastRowValue As Integer
        Dim r_Arr(2) As Double

        Dim Sub_TotalSumPayFor As Double
        Dim Sub_TotalSumPayFree As Double
        Dim Sub_TotalSumScore As Double

        Dim Items As System.Windows.Forms.ListViewItem
        Dim dblTemp As Double
        Dim lngPos As Long
        Dim strDate As String
        Dim strChain As String
        Dim strChain1 As String

        Sub_TotalSumPayFor = 0
        Sub_TotalSumPayFree = 0
        Sub_TotalSumScore = 0
        r_Arr(0) = 0
        r_Arr(1) = 0
        r_Arr(2) = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The index of the selected row is remembered so the same position can be reselected after
        ' the list is rebuilt.
        lngLastRowValue = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngLastRowValue = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' "<所有>" is kept as it is, so the chain filter is skipped. "C01|Main" is cut to "C01".
        ' Text with no "|" becomes "", which is not "<所有>", so it still adds a filter on an empty
        ' Chain_No.
        strChain = Trim(ComboBox1.Text)
        If strChain <> "<所有>" Then
            lngPos = InStr(strChain, "|")
            If lngPos > 0 Then
                strChain = Mid(strChain, 1, lngPos - 1)
            Else
                strChain = ""
            End If
        End If
        ' TextChain filters on the card's own chain (c.Chain_No), while ComboBox1 filters on where
        ' the consumption happened (a.Chain_No).
        strChain1 = Trim(TextChain.Text)
        If strChain1 <> "<所有>" Then
            lngPos = InStr(strChain1, "|")
            If lngPos > 0 Then
                strChain1 = Mid(strChain1, 1, lngPos - 1)
            Else
                strChain1 = ""
            End If
        End If

        ' The first UNION branch covers consumption made on a sub-card: it joins VIP_Item on
        ' Sub_No and groups one row per card and sub-card.
        sqlstr = "SELECT a.VIP_No,a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_Borth,b.Sub_TelNo,b.Sub_State,Sum(a.PayFor_Val)AS SumPayFor,Sum(a.PayFree_Val)AS SumPayFree,Sum(a.Score_Val)AS SumScore"
        sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE(a.VIP_No=c.VIP_No And a.Sub_No=b.Sub_No And b.VIP_No=c.VIP_No)"
        If Trim(strChain) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & SqlQuote(Trim(strChain)) & "'"
        End If
        If Trim(strChain1) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Chain_No='" & SqlQuote(Trim(strChain1)) & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And c.VIP_Type='" & SqlQuote(Trim(ComboBox2.Text)) & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.VIP_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Sub_No='" & SqlQuote(Trim(TextBox1.Text)) & "')"
        End If
        If Trim(TextBox2.Text) <> "" Then
            ' The free text matches an exact sub-card name, an exact sex value, or any part of the
            ' phone number.
            sqlstr = sqlstr & " And (b.Sub_Name='" & SqlQuote(Trim(TextBox2.Text)) & "' OR b.Sub_Sex='" & SqlQuote(Trim(TextBox2.Text)) & "' Or b.Sub_TelNo LIKE '%" & SqlQuote(Trim(TextBox2.Text)) & "%')"
        End If
        ' Both bounds are inclusive and formatted to whole seconds, and the same condition is
        ' reused in both UNION branches.
        strDate = "a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And " & _
               "a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And " & strDate

        sqlstr = sqlstr & " GROUP BY a.VIP_No,a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_Borth,b.Sub_TelNo,b.Sub_State"

        ' The second branch covers consumption with an empty Sub_No and takes the name, phone and
        ' state from VIP_Main. A blank sex and a fixed birth value fill out the columns so the
        ' UNION lines up with the first branch. Every filter is repeated here, so any change to a
        ' filter must be made in both branches.
        sqlstr = sqlstr & " UNION SELECT a.VIP_No,a.Sub_No,c.VIP_Name,c.VIP_Type,'' AS Sub_Sex,'1900-01-01' AS Sub_Borth,c.VIP_TelNo As Sub_TelNo,c.VIP_State AS Sub_State,Sum(a.PayFor_Val)AS SumPayFor,Sum(a.PayFree_Val)AS SumPayFree,Sum(a.Score_Val)AS SumScore"
        sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Main c WHERE a.VIP_No =c.VIP_No And a.Sub_No=''"
        If Trim(strChain) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & SqlQuote(Trim(strChain)) & "'"
        End If
        If Trim(strChain1) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Chain_No='" & SqlQuote(Trim(strChain1)) & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And c.VIP_Type='" & SqlQuote(Trim(ComboBox2.Text)) & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.VIP_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Sub_No='" & SqlQuote(Trim(TextBox1.Text)) & "')"
        End If
        If Trim(TextBox2.Text) <> "" Then
            sqlstr = sqlstr & " And (c.VIP_Name='" & SqlQuote(Trim(TextBox2.Text)) & "' Or c.VIP_TelNo LIKE '%" & SqlQuote(Trim(TextBox2.Text)) & "%')"
        End If
        sqlstr = sqlstr & " And " & strDate

        sqlstr = sqlstr & " GROUP BY a.VIP_No,a.Sub_No,c.VIP_Name,c.VIP_Type,c.VIP_TelNo,c.VIP_State"

        ' The Order By follows the second GROUP BY and so applies to the combined UNION result.
        ' The "消费金额" choice sorts by SumScore, and any unmatched text sorts by card and sub-card
        ' number.
        Select Case Trim(ComboBox3.Text)
            Case "消费金额"
                sqlstr = sqlstr & " Order By SumScore DESC,a.VIP_No ASC,a.Sub_No ASC"
            Case "充值金额"
                sqlstr = sqlstr & " Order By SumPayFor DESC,a.VIP_No ASC,a.Sub_No ASC"
            Case "赠送金额"
                sqlstr = sqlstr & " Order By SumPayFree DESC,a.VIP_No ASC,a.Sub_No ASC"
            Case "会员类型"
                sqlstr = sqlstr & " Order By c.VIP_Type ASC,a.VIP_No ASC,a.Sub_No ASC"
            Case Else
                sqlstr = sqlstr & " Order By a.VIP_No ASC,a.Sub_No ASC"
        End Select

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngItemCount = mds.Tables(0).Rows.Count
                If lngItemCount > 0 Then
                    lngItemCount = lngItemCount - 1
                    For lngRowIndex = 0 To lngItemCount
                        Items = New System.Windows.Forms.ListViewItem

                        ' Null text values show as a single space, so every column still gets a
                        ' subitem and later columns stay aligned.
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("VIP_No")) Then
                            Items.Text = Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("VIP_No")))
                        Else
                            Items.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Sub_No")) Then
                            Items.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("Sub_No"))))
                        Else
                            Items.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Sub_Name")) Then
                            Items.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("Sub_Name"))))
                        Else
                            Items.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("VIP_Type")) Then
                            Items.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("VIP_Type"))))
                        Else
                            Items.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Sub_TelNo")) Then
                            Items.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("Sub_TelNo"))))
                        Else
                            Items.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Sub_State")) Then
                            Items.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngRowIndex).Item("Sub_State"))))
                        Else
                            Items.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFor")) Then
                            Items.SubItems.Add(Trim(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFor").ToString))
                            ' Only non-null sums are added to the totals. A null sum shows as "0"
                            ' and counts as 0 in the row balance.
                            Sub_TotalSumPayFor = Sub_TotalSumPayFor + mds.Tables(0).Rows(lngRowIndex).Item("SumPayFor")

                            r_Arr(0) = CDbl(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFor"))
                        Else
                            Items.SubItems.Add("0")
                            r_Arr(0) = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFree")) Then
                            Items.SubItems.Add(Trim(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFree").ToString))
                            Sub_TotalSumPayFree = Sub_TotalSumPayFree + mds.Tables(0).Rows(lngRowIndex).Item("SumPayFree")

                            r_Arr(1) = CDbl(mds.Tables(0).Rows(lngRowIndex).Item("SumPayFree"))
                        Else
                            Items.SubItems.Add("0")
                            r_Arr(1) = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("SumScore")) Then
                            Items.SubItems.Add(Trim(mds.Tables(0).Rows(lngRowIndex).Item("SumScore").ToString))
                            Sub_TotalSumScore = Sub_TotalSumScore + mds.Tables(0).Rows(lngRowIndex).Item("SumScore")

                            r_Arr(2) = CDbl(mds.Tables(0).Rows(lngRowIndex).Item("SumScore"))
                        Else
                            Items.SubItems.Add("0")
                            r_Arr(2) = 0
                        End If

                        ' The row balance is SumPayFor + SumPayFree - SumScore, rounded to 2
                        ' places. For example, 100 + 20 - 35.456 gives 84.544, which shows as
                        ' 84.54.
                        dblTemp = Math.Round((r_Arr(0) + r_Arr(1) - r_Arr(2)), 2)
                        Items.SubItems.Add(dblTemp.ToString)

                        ListView1.Items.Add(Items)
                    Next

                    ' The totals row is added only when at least one data row exists. The five
                    ' blank subitems line the sums up under the six text columns shown above
                    ' (Sub_Sex and Sub_Borth are queried but not displayed).
                    Items = New System.Windows.Forms.ListViewItem
                    Items.Text = "合计:"
                    Items.SubItems.Add(" ")
                    Items.SubItems.Add(" ")
                    Items.SubItems.Add(" ")
                    Items.SubItems.Add(" ")
                    Items.SubItems.Add(" ")
                    Items.SubItems.Add(Trim(Sub_TotalSumPayFor.ToString))
                    Items.SubItems.Add(Trim(Sub_TotalSumPayFree.ToString))
                    Items.SubItems.Add(Trim(Sub_TotalSumScore.ToString))

                    ' The total balance uses the same formula as each row, applied to the column
                    ' totals.
                    dblTemp = Math.Round((Sub_TotalSumPayFor + Sub_TotalSumPayFree - Sub_TotalSumScore), 2)
                    Items.SubItems.Add(dblTemp.ToString)

                    Items.ForeColor = Drawing.Color.Red

                    ListView1.Items.Add(Items)
                End If

            End If
            mds.Clear()
        End If
        ' The totals row counts toward Items.Count, so the remembered index can land on it. When
        ' the new list is shorter than the old one, nothing is selected.
        If ListView1.Items.Count > lngLastRowValue Then
            ListView1.Items(lngLastRowValue).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Dim strReportErr As String = Err.Description
        UcWaiterFor1.CloseWaitFor()
        MsgBox(strReportErr, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmX As New frmListViewPrintSet

        ' The dialog receives the live ListView rather than a copy of its rows, so it prints
        ' whatever the last refresh produced.
        frmX.m_objListView = ListView1

        frmX.m_strReportTitle = "会员帐目统计表"
        ' The subtitle reads the current control text, not the values used by the last query, so
        ' it can differ from the listed data if the filters were changed without refreshing.
        frmX.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)

        frmX.ShowDialog()
        ' The dialog is disposed only after ShowDialog returns.
        frmX.Dispose()
        frmX = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Both text boxes share this handler, so pressing Enter in either one reruns the report with
    ''' all current filters.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown, _
         TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0

        Dim i As New frmChainListSel

        ' The picker is opened with the current chain number from TextChain.Tag so it can show the
        ' present choice. m_blnCanSelClear lets it return an empty number.
        i.m_blnIsChainSel = True
        i.m_blnCanSelClear = True

        i.m_strSelChainNo = Trim(CStr(TextChain.Tag))
        i.ShowDialog()
        ' The report refreshes only when the picker reports an update. An empty number means all
        ' chains, so the text becomes "<所有>" and the Tag becomes "". Otherwise the text takes the
        ' "No|Name" form that RefreshReport cuts at the "|".
        If i.m_blnUpdateFlag = True Then
            If Trim(i.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(i.m_strSelChainNo) & "|" & Trim(i.m_strSelChainName)
                TextChain.Tag = Trim(i.m_strSelChainNo)
            End If

            Call RefreshReport()
        End If

        i.Dispose()
        i = Nothing

        Exit Sub

L0:
        ' Errors here are cleared without any message, and the chain text and report stay as they
        ' were.
        Err.Clear()
    End Sub


End Class
