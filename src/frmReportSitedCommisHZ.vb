' 会员住店提成汇总表: 住店提成明细表(frmReportSitedCommis)的记录按住店分店与会员类型汇总
Public Class frmReportSitedCommisHZ

    Private Sub frmReportSitedCommisHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 23:59:59.64, so the range covers the whole day; the query sends it as
        ' 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' Here ComboBox1 is the branch combo and ComboBox2 is the member type combo. Branch choice
        ' is allowed only when both m_blnIsAllChain and m_blnReportCanSelChain are set.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic reads ComboBox1.Enabled, so the flag must be settled first.
        InitBasic()
        ' The report loads on open only when the data source type is 0; otherwise the user must
        ' press the query button.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' Group boxes span the form width and the list view fills the lower box, using fixed pixel
    ''' margins.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Relays every resize to ReSizeForm.
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills the branch combo with "&lt;所有&gt;", the current branch and, when enabled, every other
    ''' branch. It fills the member type combo with "&lt;所有&gt;" and plain type names. The query
    ''' always runs, because member types are needed even when branch choice is locked.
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
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)
        sqlstr = ""
        If ComboBox1.Enabled Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current branch is excluded because it was already added above, which avoids a
            ' duplicate entry.
            sqlstr = sqlstr & " Where Chain_No<>? UNION"
        End If
        ' Member type rows carry an empty ItemNo, and only their ItemText is used below.
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        ' IdTemp puts branch rows (1) before member type rows (2); the UNION part is present only
        ' while ComboBox1 is enabled.
        sqlstr = sqlstr & " Order By IdTemp"
        ' One parameter goes with the Chain_No<>? in the branch part. With ComboBox1 disabled, the
        ' SQL has no ? and the array is empty.
        mds = GetDateSet(sqlstr, If(ComboBox1.Enabled, New Object() {Trim(main_ParamList.m_strSelChainNo)}, New Object() {}), True)
        ' A null data set or an empty table skips the filling but still falls through to the
        ' default selection below.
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
                        ' Rows are routed by their Basic_Type label, so these cases must match the
                        ' literals in the query text exactly.
                        Select Case strType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ItemNo")) Then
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
                                ' Type names are added without a code, so RefreshReport uses
                                ' ComboBox2.Text directly as the filter value. Null names are
                                ' skipped.
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(lngTemp).Item("ItemText").ToString)
                                End If
                        End Select
                    Next lngTemp
                End If
            End If
            mds.Clear()
        End If
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' With a DropDownList combo, the Text must equal an existing "No|Name" item, which is the
        ' item added at the top.
        ComboBox1.Text = strText
        ' The report therefore opens filtered to the current branch and all member types.
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the wait overlay and is swallowed, and the combos keep whatever was loaded
' before the failure.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the stay commission summary for the chosen dates, branch and member type, and keeps
    ''' the previously selected row index.
    ''' </summary>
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
        Dim objValues As New ArrayList
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSitedVal = 0
        dblIncomeTotal = 0
        intSelRec = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelRec = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Branch text "No|Name" is cut to "No". Text without a bar becomes "", which still adds a
        ' branch filter with an empty code.
        strTemp = Trim(ComboBox1.Text)
        If strTemp <> "<所有>" Then
            lngCount = InStr(strTemp, "|")
            If lngCount > 0 Then
                strTemp = Mid(strTemp, 1, lngCount - 1)
            Else
                strTemp = ""
            End If
        End If
        '与明细表相同的记录,按住店分店、会员类型汇总
        sqlstr = "SELECT a.Chain_No,d.Chain_Name,c.VIP_Type,e.SitedVal,Count(a.BListNo) As SitedCount"
        sqlstr = sqlstr & " From TR_RepHotelDayList a,VIP_Item b,VIP_Main c,Chain_Infor d,Commiss_Type e"
        ' Rows whose Room_No is one of the two literal markers are excluded, as are rows with no
        ' member sub number.
        sqlstr = sqlstr & " Where a.Room_No<>'已退房' And a.Room_No<>'临时帐' And a.Vip_SubNo=b.Sub_No And (a.Vip_SubNo <>'' And a.Vip_SubNo Is Not Null)"
        sqlstr = sqlstr & " And b.VIP_No=c.VIP_No And a.Chain_No=d.Chain_No"
        ' Commiss_Type is matched on the stay branch and the member type, so each stay gets the
        ' rate set for that branch and type.
        sqlstr = sqlstr & " And e.Chain_No=a.Chain_No And e.Type_Name=c.VIP_Type"
        sqlstr = sqlstr & " And a.HotelDate>=? And a.HotelDate<=?"
        objValues.Add(DateTimePicker1.Value)
        objValues.Add(DateTimePicker2.Value)
        ' The branch filter matches c.Chain_No, the member's own branch. Grouping and the first
        ' column use a.Chain_No, the branch of the stay.
        If Trim(strTemp) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Chain_No=?"
            objValues.Add(Trim(strTemp))
        End If
        ' Empty or "<所有>" member type text adds no filter. Parameters are positional and follow
        ' the ? order: start, end, branch, type.
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And c.VIP_Type=?"
            objValues.Add(Trim(ComboBox2.Text))
        End If
        ' SitedVal is in the GROUP BY so that each output row has a single rate to multiply.
        sqlstr = sqlstr & " Group By a.Chain_No,d.Chain_Name,c.VIP_Type,e.SitedVal"
        sqlstr = sqlstr & " Order By a.Chain_No ASC,c.VIP_Type ASC"
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)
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
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("VIP_Type")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("VIP_Type").ToString)
                        Else
                            MyListViewItem.SubItems.Add(" ")
                        End If
                        ' A null rate counts as 0, so the row still appears with zero commission.
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("SitedVal")) Then
                            dblIncome = mds.Tables(0).Rows(lngTemp).Item("SitedVal")
                        Else
                            dblIncome = 0
                        End If
                        MyListViewItem.SubItems.Add(Trim(dblIncome.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("SitedCount")) Then
                            MyListViewItem.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("SitedCount").ToString)
                            intSitedVal += mds.Tables(0).Rows(lngTemp).Item("SitedCount")
                            '提成 = 提成标准 × 住店次数
                            dblIncome = dblIncome * mds.Tables(0).Rows(lngTemp).Item("SitedCount")
                        Else
                            MyListViewItem.SubItems.Add("0")
                        End If
                        MyListViewItem.SubItems.Add(Trim(dblIncome.ToString))
                        dblIncomeTotal += dblIncome
                        ListView1.Items.Add(MyListViewItem)
                    Next lngTemp
                    '合计行
                    MyListViewItem = New System.Windows.Forms.ListViewItem
                    ' The total row is added only when data rows exist. Its blank rate column
                    ' keeps the totals under the count and commission columns, and Tag "0" plus
                    ' red text mark it.
                    MyListViewItem.Text = "合计:"
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(" ")
                    MyListViewItem.SubItems.Add(Trim(intSitedVal.ToString))
                    MyListViewItem.SubItems.Add(Trim(dblIncomeTotal.ToString))
                    MyListViewItem.Tag = "0"
                    MyListViewItem.ForeColor = Color.Red
                    ListView1.Items.Add(MyListViewItem)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects by the saved index. With nothing selected before, index 0 is chosen whenever
        ' any row exists.
        If ListView1.Items.Count > intSelRec Then ListView1.Items(intSelRec).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors are swallowed after the overlay closes. Rows already added stay in the list, without a
' total row.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Passes the list view to the print-setup dialog, with a subtitle of the date range to the
    ''' second and the raw combo texts.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ofrmTemp As frmListViewPrintSet
        ofrmTemp = New frmListViewPrintSet
        ofrmTemp.m_objListView = Me.ListView1
        ofrmTemp.m_strReportTitle = "会员住店提成汇总表"
        ofrmTemp.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  所属分店:" & Trim(ComboBox1.Text)
        ofrmTemp.ShowDialog()
        ofrmTemp.Dispose()
        ofrmTemp = Nothing
    End Sub

    Private Sub frmReportSitedCommisHZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape routes to the close button's handler.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the report with the current filters. This is needed when the data source type is
        ' not 0, since Load does not query then.
        RefreshReport()
    End Sub

End Class
