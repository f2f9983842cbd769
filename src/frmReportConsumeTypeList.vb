''' <summary>
''' Shows a per-member consumption report: spending is grouped by member number, sub-card number,
''' member type and home store, with one totals row added at the end. Load fills the date range and
''' the store-enable state, then InitBasic fills both filter combos from one UNION query, and
''' RefreshReport builds the list from the current filter controls. The refresh button, Enter in
''' TextBox1 and a confirmed store pick all rerun RefreshReport. Both query methods share the
''' form-level sqlstr and mds and bracket their work with UcWaiterFor1. Combo and text entries hold
''' "code|name", and RefreshReport reads back the part before the "|".
''' </summary>
Public Class frmReportConsumeTypeList

    Private Sub frmReportConsumeTypeList_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = ""
        ' The range starts at today's midnight, and the end is set from it so both fall on the
        ' same day.
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the end is 23:59:59.640. The SQL text keeps
        ' only whole seconds, so the filter uses 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The store combo is enabled only when both flags are set. This must happen before
        ' InitBasic, which reads ComboBox1.Enabled to decide whether to list the other stores.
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
        ' The report fills itself on open only for data-source type 0; for any other type the user
        ' must press refresh.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ReSizeForm()
        ' The fixed offsets (7, 27, 4, 10) leave room for borders and the title bar, so the list
        ' grows and shrinks with the form.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeTypeList_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Any error closes the waiting control and shows its message before it is cleared. The
        ' combo lists stay as far as they got.
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim lngMax As Long, lngCount As Long
        Dim strBasicType As String
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ' The "<所有>" entry is the no-filter choice; RefreshReport compares the combo text against
        ' it to skip a condition.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The current store is always added second, whether or not the combo is enabled, so it can
        ' be the default selection.
        Dim str As String = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(str)
        sqlstr = ""
        If ComboBox1.Enabled Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current store is excluded here because it was already added above; without this
            ' it would appear twice.
            sqlstr = sqlstr & " Where Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        ' The IdTemp literals 1 and 2 exist only for this ordering, so store rows come before
        ' member-type rows. When the combo is disabled, only the member-type half is sent.
        sqlstr = sqlstr & " Order By IdTemp"
        ' GetDateSet fills the shared mds; the loop below sorts rows into the two combos by their
        ' Basic_Type label.
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    lngMax = lngMax - 1
                    For lngCount = 0 To lngMax
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        ' Store rows become "code|name" to match the format RefreshReport splits.
                        ' Member-type rows with a null name are skipped.
                        Select Case strBasicType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemNo")) Then
                                    str = Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemNo").ToString)
                                Else
                                    str = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemText")) Then
                                    str = str & "|" & Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemText").ToString)
                                Else
                                    str = str & "|"
                                End If
                                ComboBox1.Items.Add(str)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(CInt(lngCount)).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            ' Clearing mds empties its tables, so the shared data set holds no stale rows before
            ' the next query.
            mds.Clear()
        End If
        ' The default selection is the current store, not "<所有>", so the first report covers only
        ' the local store.
        str = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = str
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        Dim lngMax As Long, lngCount As Long
        Dim lvwItem As ListViewItem
        Dim lngPos As Long, str As String
        Dim lngSumPerson As Long = 0
        Dim dougSumMoney As Double = 0
        Dim dougVipCash As Double = 0, dougVipPoint As Double = 0, dougVipOther As Double = 0
        Dim dougRowSum As Double
        Dim lvwIndex As Integer
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        lvwIndex = 0
        ' The selected row index is kept so the same position can be selected again after the list
        ' is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then lvwIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        str = Trim(ComboBox1.Text)
        ' Keeps only the code before "|", e.g. "001|Main" gives "001". Text with no "|" gives an
        ' empty code.
        If str <> "<所有>" Then
            lngPos = InStr(str, "|")
            If lngPos > 0 Then
                str = Mid(str, 1, lngPos - 1)
            Else
                str = ""
            End If
        End If
        Dim strChainCode As String
        strChainCode = Trim(TextChain.Text)
        ' The home-store box uses the same "code|name" format that ButChain_Click writes into it.
        If strChainCode <> "<所有>" Then
            lngPos = InStr(strChainCode, "|")
            If lngPos > 0 Then
                strChainCode = Mid(strChainCode, 1, lngPos - 1)
            Else
                strChainCode = ""
            End If
        End If

        '查询类型消费数量,金额等信息.
        sqlstr = "Select a.VIP_No,a.Sub_No,b.VIP_Type,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        ' Consumption rows are joined to the member table for type and home store, and to the
        ' store table so only known stores count.
        sqlstr = sqlstr & "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal,b.Chain_No As VIPChainNo From VIP_Consume_List a,"
        sqlstr = sqlstr & " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Rows where points, cash and other are all zero are dropped, so each listed member has
        ' some spending in the range.
        sqlstr = sqlstr & " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' The dates are written into the SQL as text in "yyyy-MM-dd HH:mm:ss" form, and both ends
        ' of the range are inclusive.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(str) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(str), "'", "''") & "'"
        End If
        If Trim(strChainCode) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainCode), "'", "''") & "'"
        End If
        ' An empty type box is treated the same as "<所有>", so no type condition is added.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        ' The search text matches either the member number or the sub-card number, and only as an
        ' exact match.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        ' Grouping by VIP_No makes the distinct count 1 for each row. A member who appears with
        ' two Sub_No values therefore adds 2 to the person total.
        sqlstr = sqlstr & " Group By a.VIP_No,a.Sub_No,b.VIP_Type,b.Chain_No Order By a.VIP_No ASC,a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    lngMax = lngMax - 1
                    For lngCount = 0 To lngMax
                        lvwItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("VIP_Type")) Then
                            lvwItem.Text = Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("VIP_Type").ToString)
                        Else
                            lvwItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("VIP_No")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("VIP_No").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("Sub_No")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("Sub_No").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPCount")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPCount").ToString))
                            lngSumPerson += mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPCount")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        dougRowSum = 0
                        ' Column 4 holds the row total, but it is added as "0" first so the
                        ' columns keep their order. It is overwritten once the three amounts are
                        ' known.
                        lvwItem.SubItems.Add("0")
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPVal")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPVal").ToString))
                            dougVipPoint += mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPVal")
                            dougRowSum += mds.Tables(0).Rows(CInt(lngCount)).Item("SumVIPVal")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumCashVal")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumCashVal").ToString))
                            dougVipCash += mds.Tables(0).Rows(CInt(lngCount)).Item("SumCashVal")
                            dougRowSum += mds.Tables(0).Rows(CInt(lngCount)).Item("SumCashVal")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumOtherVal")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumOtherVal").ToString))
                            dougVipOther += mds.Tables(0).Rows(CInt(lngCount)).Item("SumOtherVal")
                            dougRowSum += mds.Tables(0).Rows(CInt(lngCount)).Item("SumOtherVal")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        dougSumMoney += dougRowSum
                        ' The row total is points plus cash plus other, with null parts counted as
                        ' 0. For example, 10 + 5.5 + 0 writes "15.5".
                        lvwItem.SubItems(4).Text = Trim(dougRowSum.ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("VIPChainNo")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("VIPChainNo").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(lvwItem)
                    Next
                    ' The red totals row is added only when at least one data row exists. It keeps
                    ' the same nine columns, with blanks where a sum makes no sense.
                    lvwItem = New ListViewItem
                    lvwItem.Text = "合计:"
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim(lngSumPerson.ToString))
                    lvwItem.SubItems.Add(Trim(dougSumMoney.ToString))
                    lvwItem.SubItems.Add(Trim(dougVipPoint.ToString))
                    lvwItem.SubItems.Add(Trim(dougVipCash.ToString))
                    lvwItem.SubItems.Add(Trim(dougVipOther.ToString))
                    lvwItem.SubItems.Add(" ")
                    lvwItem.ForeColor = Color.Red
                    ListView1.Items.Add(lvwItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the old index is beyond the new list, nothing is selected. On a first load the index
        ' is 0, so the first row is selected.
        If ListView1.Items.Count > lvwIndex Then
            ListView1.Items(lvwIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmNew As New frmListViewPrintSet
        frmNew.m_objListView = ListView1
        frmNew.m_strReportTitle = "类型消费统计明细"
        ' The subtitle uses ComboBox1 for the store and leaves out the home-store box, so a
        ' printed report does not show that filter.
        frmNew.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        frmNew.ShowDialog()
        frmNew.Dispose()
        frmNew = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reruns the whole query with all the current filters, not just the number
            ' search.
            RefreshReport()
        End If
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim Frm As New frmChainListSel
        Frm.m_blnIsChainSel = True

        Frm.m_blnCanSelClear = True
        ' The Tag holds only the code, so the selection dialog opens with the current store
        ' already chosen.
        Frm.m_strSelChainNo = Trim(TextChain.Tag)
        Frm.ShowDialog()
        If Frm.m_blnUpdateFlag Then
            ' An empty confirmed choice resets the box to "<所有>" and clears the Tag, which removes
            ' the home-store filter.
            If Trim(Frm.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""

            Else
                TextChain.Text = Trim(Frm.m_strSelChainNo) & "|" & Trim(Frm.m_strSelChainName)
                TextChain.Tag = Trim(Frm.m_strSelChainNo)
            End If
            ' The report refreshes only when the dialog reports a change; cancelling leaves the
            ' list as it was.
            Call RefreshReport()
        End If
        Frm.Dispose()
        Frm = Nothing
        Exit Sub
L0:
        ' Any error here is cleared without a message, so a failed pick leaves the box and the
        ' list unchanged.
        Err.Clear()
    End Sub
End Class
