''' <summary>
''' Ranks chains by recharge amount. RefreshReport sums the VIP_Consume_List rows whose PayFor_Val
''' or PayFree_Val is nonzero within a date range, per chain, optionally filtered by store level and
''' area, and lists the top 100 with a total row. Load sets the default range to today and enables
''' the filters from main_ParamList, InitBasic fills both filter lists, and Button1 reruns the
''' query. ComboBox2 items use the form "Area_No|Area_Name", and RefreshReport takes the part before
''' "|" as the area number.
''' </summary>
Public Class frmReportChainPayFor
    Private Sub frmReportChainPayFor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Today() has a time of 00:00:00, so the range starts at midnight.
        DateTimePicker1.Value = Today()
        ' 0.9999 hours is 3599.64 seconds, so the default range ends at 23:59:59.64 of the same
        ' day. The query text cuts this to 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        If main_ParamList.m_blnReportCanSelClass = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        If main_ParamList.m_blnReportCanSelArea = True Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
        ' InitBasic reads ComboBox1.Enabled and ComboBox2.Enabled to decide whether to query, so
        ' it must run after the two If blocks above.
        Call InitBasic()
        ' Only source type 0 fills the report when the form loads. Otherwise the report waits for
        ' the query button.
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshReport()
    End Sub
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        ' The fixed margins keep the bottom of the list inside the form's border.
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ' The list fills GroupBox2 with small fixed insets of 4 and 10 pixels.
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    ''' <summary>
    ''' Named after another report form, but Handles Me.Resize binds it to this form's resize.
    ''' </summary>
    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the level list and the area list with their "&lt;所有&gt;" entries plus one query's
    ''' rows, then sets both back to "&lt;所有&gt;". Both lists are filled whenever either filter is
    ''' enabled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' When neither filter can be changed, the lists keep only "<所有>" and no query is sent.
        If ComboBox1.Enabled = False And ComboBox2.Enabled = False Then
            ComboBox1.Text = "<所有>"
            ComboBox2.Text = "<所有>"
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' TempID 1 rows are store levels and TempID 2 rows are areas, so the sort puts every level
        ' row before every area row. UNION also drops duplicate rows.
        sqlstr = "Select 1 As TempID,Basic_Type,Item_Value From Pmbasic_Inform Where Basic_Type='所属级别' Union"
        sqlstr = sqlstr + " Select 2 As TempID,Area_No As Basic_Type,Area_Name As Item_Value From Area_Infor"
        sqlstr = sqlstr + " Order By TempID ASC"
        Dim AllRowIndex As Long
        ' This query has no placeholders, so no parameter array is passed.
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            Dim TempID As Integer
            Dim TempStr As String
            If mds.Tables.Count > 0 Then
                AllRowIndex = mds.Tables(0).Rows.Count
                If AllRowIndex > 0 Then
                    AllRowIndex = AllRowIndex - 1
                    For i = 0 To AllRowIndex
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TempID")) = False Then
                            TempID = mds.Tables(0).Rows(i).Item("TempID")
                        Else
                            TempID = " "
                        End If
                        ' TempID 1 rows go to the level list as Item_Value; all other rows go to
                        ' the area list.
                        If TempID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) = False Then
                                TempStr = Trim(mds.Tables(0).Rows(i).Item("Item_Value"))
                            Else
                                TempStr = " "
                            End If
                            ComboBox1.Items.Add(TempStr)
                        Else
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) = False Then
                                TempStr = Trim(mds.Tables(0).Rows(i).Item("Basic_Type").ToString)
                            Else
                                TempStr = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) = False Then
                                ' Area rows are stored as "Area_No|Area_Name". A null Area_No
                                ' gives "|Name", which RefreshReport turns into an empty area
                                ' number and so no area filter.
                                TempStr = TempStr + "|" + Trim(mds.Tables(0).Rows(i).Item("Item_Value").ToString)
                            Else
                                TempStr = TempStr + "|"
                            End If
                            ComboBox2.Items.Add(TempStr)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        ' On any error the wait panel is closed and the error is dropped, so the list may stay
        ' partly filled.
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the current filters, keeping the selected position. The area number
    ''' is the text before the first "|" in ComboBox2: "A01|East" gives "A01", while "&lt;所有&gt;" or
    ''' text without "|" gives an empty value and no area condition.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim TotalCount As Double = 0
        Dim TotalPayFor As Double = 0
        Dim TotalPayFree As Double = 0
        Dim OldIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then OldIndex = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()

        Dim AllColumnIndex As Long
        Dim itmX As ListViewItem
        Dim objValues As New ArrayList
        Dim itemtype As String = Trim(ComboBox2.Text)
        If Trim(itemtype) = "<所有>" Then
            itemtype = ""
        Else
            AllColumnIndex = InStr(itemtype, "|")
            If AllColumnIndex > 0 Then
                itemtype = Mid(itemtype, 1, AllColumnIndex - 1)
            Else
                itemtype = ""
            End If
        End If

        '充值记录:充值金额或赠送金额不为0的消费记录,按交易分店汇总,取充值金额最多的前100家
        sqlstr = "Select TOP 100 d.Area_No,d.Area_Name,c.Chain_No,c.Chain_Name,Count(a.List_No)As PayCount,"
        sqlstr = sqlstr + "Sum(a.PayFor_Val)As SumPayFor,Sum(a.PayFree_Val)As SumPayFree"
        sqlstr = sqlstr + " From VIP_Consume_List a,Chain_Infor c,Area_Infor d"
        sqlstr = sqlstr + " Where(a.Chain_No = c.Chain_No And c.Area_No = d.Area_No)"
        sqlstr = sqlstr + " And (a.PayFor_Val<>0 Or a.PayFree_Val<>0)"
        ' Values are added in placeholder order: start, end, then level and area only when their
        ' conditions are added.
        sqlstr = sqlstr + " And a.Trade_Date>=? And a.Trade_Date<=?"
        objValues.Add(DateTimePicker1.Value)
        objValues.Add(DateTimePicker2.Value)
        If Trim(ComboBox1.Text) <> "<所有>" And Trim(ComboBox1.Text) <> "" Then
            ' The level text is compared with Chain_Type exactly as it appears in ComboBox1.
            sqlstr = sqlstr + " And c.Chain_Type=?"
            objValues.Add(Trim(ComboBox1.Text))
        End If
        If Trim(itemtype) <> "<所有>" And Trim(itemtype) <> "" Then
            sqlstr = sqlstr + " And c.Area_No=?"
            objValues.Add(Trim(itemtype))
        End If
        sqlstr = sqlstr + " Group By d.Area_No,d.Area_Name,c.Chain_No,c.Chain_Name"
        sqlstr = sqlstr + " Order By SumPayFor DESC"
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                AllColumnIndex = mds.Tables(0).Rows.Count
                If AllColumnIndex > 0 Then
                    AllColumnIndex = AllColumnIndex - 1
                    For j = 0 To AllColumnIndex
                        itmX = New ListViewItem
                        ' The first cell is the rank, 1 for the first row, following the SumPayFor
                        ' order.
                        itmX.Text = Trim((j + 1).ToString)
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Area_No")) = False Then
                            itemtype = mds.Tables(0).Rows(j).Item("Area_No").ToString
                        Else
                            itemtype = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Area_Name")) = False Then
                            itemtype = itemtype + "|" + mds.Tables(0).Rows(j).Item("Area_Name").ToString
                        Else
                            itemtype = itemtype + "|"
                        End If
                        ' Area and chain cells use "No|Name". A null number shows as a space
                        ' before the "|", and a null name leaves nothing after it.
                        itmX.SubItems.Add(itemtype)

                        If IsDBNull(mds.Tables(0).Rows(j).Item("Chain_No")) = False Then
                            itemtype = mds.Tables(0).Rows(j).Item("Chain_No").ToString
                        Else
                            itemtype = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Chain_Name")) = False Then
                            itemtype = itemtype + "|" + mds.Tables(0).Rows(j).Item("Chain_Name").ToString
                        Else
                            itemtype = itemtype + "|"
                        End If
                        itmX.SubItems.Add(itemtype)

                        ' A null aggregate shows "0" and adds nothing to its total. The totals
                        ' cover only the rows returned, at most 100.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("PayCount")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("PayCount").ToString))
                            TotalCount = TotalCount + mds.Tables(0).Rows(j).Item("PayCount")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SumPayFor")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("SumPayFor").ToString))
                            TotalPayFor = TotalPayFor + mds.Tables(0).Rows(j).Item("SumPayFor")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SumPayFree")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("SumPayFree").ToString))
                            TotalPayFree = TotalPayFree + mds.Tables(0).Rows(j).Item("SumPayFree")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        ListView1.Items.Add(itmX)
                    Next
                    '合计行
                    itmX = New ListViewItem
                    itmX.Text = " "
                    itmX.SubItems.Add("合计:")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(TotalCount.ToString))
                    itmX.SubItems.Add(Trim(TotalPayFor.ToString))
                    itmX.SubItems.Add(Trim(TotalPayFree.ToString))
                    itmX.Tag = "0"
                    itmX.ForeColor = Color.Red
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the old position when the new list is long enough, which can land on the total
        ' row.
        If ListView1.Items.Count > OldIndex Then
            ListView1.Items(OldIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the wait message and is dropped, leaving the list as far as it was filled.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NewForm As New frmListViewPrintSet
        NewForm.m_objListView = ListView1
        NewForm.m_strReportTitle = "分店充值排行表"
        ' The subtitle records the full date range and the filter texts as shown, so "<所有>" is
        ' printed when a filter is unused.
        NewForm.m_strReportSubTitle = "营业时间:" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "至" + _
        DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + ",  所属区域:" + Trim(ComboBox2.Text) + ",  所属级别:" + _
        Trim(ComboBox1.Text)
        NewForm.ShowDialog()
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    Private Sub frmReportChainPayFor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the query with the current filters. When m_intDataSourceType is not 0, this is
        ' the only way the report is filled.
        Call RefreshReport()
    End Sub

End Class
