''' <summary>
''' Lists points redemptions: rows of VIP_Integral_List with Dowith_Type 1, joined to the member and
''' chain records. The rows are filtered by date range, consuming chain, the chain on the member
''' record, member type, redemption item and a card or list number, and the user can print the list
''' or a slip for one redemption. On load the form sets a one-day range, decides whether the chain
''' combo can be changed, fills the filter combos through InitBasic and may run the first query.
''' RefreshReport rebuilds ListView1 from the filter controls and adds a totals row, and the refresh
''' button, Enter in TextBox1 and a new chain pick all call it. PrintInteDuiHun reads the selected
''' row back by fixed column positions, so the column order written in RefreshReport must match the
''' order read there.
''' </summary>
Public Class frmReportVipIntegDH
    Private Sub frmReportVipIntegDH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        ' The default range covers today only: 23.9999 hours is 23:59:59.64, and the seconds
        ' format used in the query cuts that to 23:59:59.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' Both flags must be set for the chain combo to be usable. This must run before InitBasic,
        ' which reads ComboBox1.Enabled to decide whether to load the other chains at all.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()

        ' The report only fills itself on open for data source type 0; otherwise the list stays
        ' empty until the user presses Button1 or Enter in TextBox1.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' The fixed pixel margins (7, 27, 4, 10) keep the group boxes and list inside the client area
    ''' as the form is resized.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportVipIntegDH_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Each combo holds "&lt;所有&gt;" first. The chain combo then holds the current chain as
    ''' "No|Name", followed by the other chains when the combo is enabled. Member types and
    ''' redemption items come from one UNION query whose rows carry a group label in Basic_Type.
    ''' </summary>
    Private Sub InitBasic()
        ' On any error the wait indicator is closed and the error dropped, so the combos keep
        ' whatever items were added before the failure.
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")

        Dim I As Long, j As Long, strKey As String
        ' The current chain is added by hand, so the chain query below leaves it out with
        ' Chain_No<> and it does not appear twice.
        Dim strTemp As String = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)

        ' sqlstr and mds are not locals, so each query here replaces whatever the previous one
        ' left in them.
        sqlstr = ""
        ' With the chain combo disabled the query starts at the member-type SELECT, and only
        ' member types and redemption items are loaded.
        If ComboBox1.Enabled Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " UNION Select 3 As IdTemp,'兑换项目' As Basic_Type,InteItemName As ItemText,'' As ItemNo From VIP_Ingegral_Item"
        ' IdTemp orders the groups 1, 2, 3, so chains are added before types and items. UNION also
        ' drops exact duplicate rows.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                I = mds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For j = 0 To I
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Basic_Type")) Then
                            strKey = Trim(mds.Tables(0).Rows(j).Item("Basic_Type"))
                        Else
                            strKey = ""
                        End If
                        ' The group label, not IdTemp, picks the target combo. A row whose label
                        ' is null or unknown falls through and is ignored.
                        Select Case strKey
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(j).Item("ItemNo")) Then
                                    strTemp = Trim(mds.Tables(0).Rows(j).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                                End If
                            Case "兑换项目"
                                If Not IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) Then
                                    ComboBox3.Items.Add(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            ' Clearing the dataset after use empties the shared mds before the next query fills
            ' it.
            mds.Clear()
        End If

        ' Resetting the selections after loading makes the current chain and "<所有>" for type and
        ' item the starting filters.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strTemp
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the filter controls. It keeps the selected row index, builds one SQL
    ''' statement, writes one list row per record and then a totals row.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim datTemp As Date
        Dim I As Long, j As Long
        Dim dblAllLastLeaveVal As Double = 0
        Dim dblAllNowLeaveVal As Double = 0
        Dim dblAllDowithValue As Double = 0
        Dim intSelItemIndex As Integer
        Dim IntegItem As System.Windows.Forms.ListViewItem

        ' Only the index is kept, not the record. After a refresh with changed filters the same
        ' index may select a different redemption.
        intSelItemIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelItemIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' The chain combo text is "No|Name". For example "001|Head Office" becomes "001", while
        ' "<所有>" is kept so the filter below can be skipped. Text without "|" becomes an empty
        ' code, and the query then filters on an empty Chain_No.
        Dim strChain As String
        strChain = Trim(ComboBox1.Text)
        If strChain <> "<所有>" Then
            I = InStr(strChain, "|")
            If I > 0 Then
                strChain = Mid(strChain, 1, I - 1)
            Else
                strChain = ""
            End If
        End If

        Dim strVipChainNo As String
        ' TextChain is set by ButChain_Click to "<所有>" or "No|Name" and is split the same way,
        ' here to filter on the chain stored on the member record (b.Chain_No).
        strVipChainNo = Trim(TextChain.Text)
        If strVipChainNo <> "<所有>" Then
            I = InStr(strVipChainNo, "|")
            If I > 0 Then
                strVipChainNo = Mid(strVipChainNo, 1, I - 1)
            Else
                strVipChainNo = ""
            End If
        End If

        Dim strDowithItem As String
        strDowithItem = Trim(ComboBox3.Text)

        ' Dowith_Value is negated in the query, so a stored -50 shows and totals as 50. Old_Value
        ' and New_Value are shown as stored.
        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,b.VIP_Name,a.Trade_Date,a.User_Name,a.Old_Value,a.New_Value,(0-a.Dowith_Value)As Dowith_Value,"
        sqlstr = sqlstr & "a.Dowith_Item,a.Dowith_Remarks,b.Chain_No As VIPChainNo,a.List_No From VIP_Integral_List a,VIP_Main b,Chain_Infor c"
        sqlstr = sqlstr & " Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No And a.Dowith_Type=1"
        ' Both ends of the range are inclusive and are sent as text in yyyy-MM-dd HH:mm:ss, so
        ' seconds are the finest precision the filter uses.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strChain) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChain), "'", "''") & "'"
        End If
        If Trim(strVipChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strVipChainNo), "'", "''") & "'"
        End If
        ' An empty member-type box is treated like "<所有>" and adds no condition.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        ' One entry is matched against card number, sub-card number or list number. The list
        ' number goes through Val, so "A12" gives 0 and "12abc" gives 12; the text match still
        ' uses the raw trimmed entry.
        If Trim(TextBox1.Text) <> "" Then
            Dim lngTemp As Long = Val(TextBox1.Text)
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.List_No=" & Trim(lngTemp.ToString) & ")"
        End If
        If Trim(strDowithItem) <> "" And Trim(strDowithItem) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Dowith_Item='" & Replace(Trim(strDowithItem), "'", "''") & "'"
        End If
        ' Rows come back oldest first, which is the order the list shows them.
        sqlstr = sqlstr & " Order By a.Trade_Date ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                I = mds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For j = 0 To I
                        IntegItem = New System.Windows.Forms.ListViewItem

                        ' Column order must stay as: date, card no, name, sub-card no, type,
                        ' chain, item, old value, new value, change, user, remarks, member chain.
                        ' PrintInteDuiHun reads subitems 1, 2, 3, 6, 7, 9 and 11 by position.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Trade_Date")) Then
                            datTemp = mds.Tables(0).Rows(j).Item("Trade_Date")
                            IntegItem.Text = datTemp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            IntegItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("VIP_No")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("VIP_No").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("VIP_Name")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("VIP_Name").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Sub_No")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Sub_No").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("VIP_Type")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("VIP_Type").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        ' The consuming chain is shown as "No|Name", the same form the chain combo
                        ' uses.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Chain_No")) Then
                            strChain = mds.Tables(0).Rows(j).Item("Chain_No").ToString
                        Else
                            strChain = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Chain_Name")) Then
                            strChain = strChain & "|" & mds.Tables(0).Rows(j).Item("Chain_Name").ToString
                        Else
                            strChain = strChain & "|"
                        End If
                        IntegItem.SubItems.Add(strChain)

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Dowith_Item")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Dowith_Item").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Old_Value")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Old_Value").ToString))
                            ' Only non-null values add to the totals; a null cell shows "0" and
                            ' adds nothing.
                            dblAllLastLeaveVal = dblAllLastLeaveVal + mds.Tables(0).Rows(j).Item("Old_Value")
                        Else
                            IntegItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("New_Value")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("New_Value").ToString))
                            dblAllNowLeaveVal = dblAllNowLeaveVal + mds.Tables(0).Rows(j).Item("New_Value")
                        Else
                            IntegItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Dowith_Value")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Dowith_Value").ToString))
                            dblAllDowithValue = dblAllDowithValue + mds.Tables(0).Rows(j).Item("Dowith_Value")
                        Else
                            IntegItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("User_Name")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("User_Name").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Dowith_Remarks")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Dowith_Remarks").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("VIPChainNo")) Then
                            IntegItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("VIPChainNo").ToString))
                        Else
                            IntegItem.SubItems.Add(" ")
                        End If

                        ' The list number goes in Tag, not in a column, and PrintInteDuiHun passes
                        ' it on to the slip form.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("List_No")) Then
                            IntegItem.Tag = Trim(mds.Tables(0).Rows(j).Item("List_No").ToString)
                        Else
                            IntegItem.Tag = ""
                        End If

                        ListView1.Items.Add(IntegItem)
                    Next
                    ' The totals row is added only when the query returned rows. It has 13 cells
                    ' so its sums sit under the old value, new value and change columns (subitems
                    ' 7, 8 and 9).
                    IntegItem = New System.Windows.Forms.ListViewItem
                    IntegItem.Text = "合计:"
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(Trim(dblAllLastLeaveVal.ToString))
                    IntegItem.SubItems.Add(Trim(dblAllNowLeaveVal.ToString))
                    IntegItem.SubItems.Add(Trim(dblAllDowithValue.ToString))
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    IntegItem.SubItems.Add(" ")
                    ListView1.Items.Add(IntegItem)
                End If
            End If
            mds.Clear()
        End If

        ' The saved index is reselected only if the new list is long enough; index 0 selects the
        ' first row by default.
        If ListView1.Items.Count > intSelItemIndex Then
            ListView1.Items(intSelItemIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any failure while querying or filling leaves the list as far as it got and closes the wait
' indicator silently.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print settings form gets the live ListView1 along with a title and a subtitle built
        ' from the date range, member type and consuming chain text.
        Dim Rep As New frmListViewPrintSet
        Rep.m_objListView = ListView1
        Rep.m_strReportTitle = "会员积分兑换明细表"
        Rep.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & _
                                    DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                    ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        Rep.ShowDialog()
        Rep.Dispose()
        Rep = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Opens the chain picker with the current code in Tag preselected and clearing allowed. Only a
    ''' confirmed choice updates TextChain and reruns the report.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim frmSel As New frmChainListSel
        frmSel.m_blnIsChainSel = True
        frmSel.m_blnCanSelClear = True
        frmSel.m_strSelChainNo = Trim(TextChain.Tag)
        frmSel.ShowDialog()
        If frmSel.m_blnUpdateFlag = True Then
            ' A cleared pick maps to "<所有>" with an empty Tag, which RefreshReport reads as no
            ' member-chain filter.
            If Trim(frmSel.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmSel.m_strSelChainNo) & "|" & Trim(frmSel.m_strSelChainName)
                TextChain.Tag = Trim(frmSel.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        frmSel.Dispose()
        frmSel = Nothing
        Exit Sub
L0:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the redemption slip for the selected row by reading fixed subitem positions written by
    ''' RefreshReport.
    ''' </summary>
    Private Sub PrintInteDuiHun()
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim datTemp As Date
                ' The date is parsed back from the list text, which was written as yyyy-MM-dd
                ' HH:mm, so the slip gets no seconds. For the totals row or a blank date the
                ' conversion raises an error, the code jumps to L0 and no slip opens.
                datTemp = ListView1.SelectedItems(0).Text

                Dim FrmIntePrint As New frmIntegralDuiHuanPrint
                FrmIntePrint.m_datPayForDate = datTemp
                ' The change column (9) already holds the negated value from the query, and
                ' subitem 7 is the value before the redemption.
                FrmIntePrint.m_fltDowithValue = Val(ListView1.SelectedItems(0).SubItems(9).Text)
                FrmIntePrint.m_fltLastLeaveVal = Val(ListView1.SelectedItems(0).SubItems(7).Text)
                FrmIntePrint.m_strDowithName = Trim(ListView1.SelectedItems(0).SubItems(6).Text)
                FrmIntePrint.m_strDowithRemarks = Trim(ListView1.SelectedItems(0).SubItems(11).Text)
                FrmIntePrint.m_strVIPNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                FrmIntePrint.m_strVIPName = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                FrmIntePrint.m_strVIPSubNo = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                ' The sub-card name is filled from the same member-name column as the member name,
                ' since the list has no separate sub-card name column.
                FrmIntePrint.m_strVIPSubName = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                FrmIntePrint.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                FrmIntePrint.ShowDialog()
                FrmIntePrint.Dispose()
                FrmIntePrint = Nothing
            End If
        End If
        Exit Sub
L0:     Err.Clear()
    End Sub
    ''' <summary>
    ''' The print button and a double-click on a row both open the same slip for the selected row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call PrintInteDuiHun()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call PrintInteDuiHun()
    End Sub
End Class
