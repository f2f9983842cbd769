''' <summary>
''' Lists card sales summed per branch and salesperson over a date range, with optional area and
''' branch filters. Loading sets today's range, enables the two combos from the global report flags,
''' fills them through InitBasic and, when the data source type is 0, runs RefreshReport at once.
''' InitBasic stores each choice as "No|Name" text, and RefreshReport cuts that text at the first
''' bar to get the code for a parameterised filter. Both methods share the module-level sqlstr and
''' mds. The query button reruns the report, the print button passes the list to the print-setup
''' dialog, and Escape closes the form.
''' </summary>
Public Class frmReportSaleCardSale

    Private Sub frmReportSaleCardSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        DateTimePicker1.Value = Today()
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the range runs from midnight to 23:59:59 of
        ' today once the query formats it to whole seconds.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' ComboBox1 holds areas and ComboBox2 holds branches. Their Enabled state must be set
        ' before InitBasic runs, because InitBasic reads it to decide what to query.
        If main_ParamList.m_blnReportCanSelArea = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        If main_ParamList.m_blnReportCanSelChain = True Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
        Call InitBasic()
        '肯定是单机版
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Keeps both group boxes as wide as the form and stretches the list view into the lower box,
    ''' using fixed pixel margins. GroupBox2's top stays where the designer placed it.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    ''' <summary>
    ''' Called on each resize so the list view grows and shrinks with the window.
    ''' </summary>
    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the area combo and the branch combo, with "&lt;所有&gt;" first and "No|Name" entries
    ''' after. On every normal exit it selects "&lt;所有&gt;" for area and the current branch for
    ''' branch; the error handler does not.
    ''' </summary>
    Private Sub InitBasic()
        '初始化基本信息
        On Error GoTo L
        ' The wait overlay opened here must be closed on each return path, so every Exit Sub below
        ' calls CloseWaitFor first.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strCardType As String
        Dim strTemp As String
        '默认增加当前分店信息
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Items.Add(strTemp)
        ' With neither combo enabled, the only choices are "<所有>" for area and the current branch,
        ' so the database is not queried.
        If Me.ComboBox1.Enabled = False And Me.ComboBox2.Enabled = False Then
            ComboBox1.Text = "<所有>"
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox2.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        '这里隐含了只能是单机版才能选择归属地(用户名称)
        '单机版是获取当前数据库中的连锁店信息,加入用户选择项中
        sqlstr = ""
        '只有可以选择归属才加入分店选择
        If Me.ComboBox2.Enabled = True Then
            ' The current branch is excluded here because it was already added above, so it is not
            ' listed twice.
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>? union"
        End If
        ' IdTemp orders branch rows (1) before area rows (2) in the union result.
        sqlstr = sqlstr & " Select 2 As IDTemp,'区域名称' As Basic_Type,Area_Name As ItemText,Area_No As ItemNo"
        sqlstr = sqlstr & " From Area_Infor  Order By IdTemp"
        '获取所有基本信息
        mds = GetDateSet(sqlstr, If(Me.ComboBox2.Enabled, New Object() {Trim(main_ParamList.m_strSelChainNo)}, New Object() {}), True)
        ' A null data set, no tables or no rows all end the same way: the defaults are selected,
        ' the overlay is closed and no further items are added.
        If mds Is Nothing Then
            ComboBox1.Text = "<所有>"
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox2.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        If mds.Tables.Count <= 0 Then
            mds.Clear()
            ComboBox1.Text = "<所有>"
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox2.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        lngCount = mds.Tables(0).Rows.Count
        If lngCount = 0 Then
            ComboBox1.Text = "<所有>"
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox2.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            mds.Clear()
            Exit Sub
        End If
        ' The row count becomes the last index for the 0-based loop; for example, 5 rows run
        ' lngLoop from 0 to 4.
        lngCount = lngCount - 1
        For lngLoop = 0 To lngCount
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Basic_Type")) Then
                strCardType = Trim(mds.Tables(0).Rows(lngLoop).Item("Basic_Type"))
            Else
                strCardType = ""
            End If
            ' These literals must match the Basic_Type constants written into the SQL above, or
            ' rows are silently skipped.
            Select Case strCardType
                Case "分店名称"
                    ' Entries are built as "ItemNo|ItemText". A null code gives "|Name" and a null
                    ' name gives "No|", so the bar is always present for RefreshReport to split
                    ' on.
                    If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemNo")) Then
                        strTemp = Trim(mds.Tables(0).Rows(lngLoop).Item("ItemNo").ToString)
                    Else
                        strTemp = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) Then
                        strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString)
                    Else
                        strTemp = strTemp & "|"
                    End If
                    ComboBox2.Items.Add(strTemp)
                Case "区域名称"
                    If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemNo")) Then
                        strTemp = Trim(mds.Tables(0).Rows(lngLoop).Item("ItemNo").ToString)
                    Else
                        strTemp = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) Then
                        strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString)
                    Else
                        strTemp = strTemp & "|"
                    End If
                    ComboBox1.Items.Add(strTemp)
            End Select
        Next
        mds.Clear()
        ' Setting Text last selects "<所有>" and the current branch, which were both added before
        ' the query rows.
        ComboBox1.Text = "<所有>"
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Text = strTemp
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any runtime error lands here: the wait panel is closed and the error is discarded, leaving the
' combos with whatever was added so far.
L:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the database using the current combo and date choices, and keeps the
    ''' row index that was selected before the refresh.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim intTotalVIPCount As Integer = 0
        Dim dblTotalCardVal As Double = 0
        Dim lngTemp As Integer = 0
        ' Only the index is kept, since the items are about to be cleared. It is reapplied after
        ' the reload if the new list has enough rows.
        If ListView1.SelectedItems.Count > 0 Then
            lngTemp = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim itmX As ListViewItem
        Dim strSelAreaNo As String
        Dim strSelChainNo As String
        Dim objValues As New ArrayList
        ' A chosen area "A01|North" becomes "A01". Text without a bar becomes an empty string,
        ' which is still sent as a filter value because it differs from "<所有>".
        strSelAreaNo = Trim(ComboBox1.Text)
        If strSelAreaNo <> "<所有>" Then
            lngCount = InStr(strSelAreaNo, "|")
            If lngCount > 0 Then
                strSelAreaNo = Mid(strSelAreaNo, 1, lngCount - 1)
            Else
                strSelAreaNo = ""
            End If
        End If
        ' The branch text is reduced the same way. The branch filter below is on b.Chain_No, the
        ' member's branch.
        strSelChainNo = Trim(ComboBox2.Text)
        If Trim(ComboBox2.Text) <> "<所有>" Then
            lngCount = InStr(strSelChainNo, "|")
            If lngCount > 0 Then
                strSelChainNo = Mid(strSelChainNo, 1, lngCount - 1)
            Else
                strSelChainNo = ""
            End If
        End If
        '售卡提成明细表(frmReportSaleCardList)的记录,按分店、销售员汇总
        sqlstr = "Select c.Chain_No,c.Chain_Name,b.VIP_SaleMan,Count(a.Sub_No)As SumVIPCount,Sum(d.CardVal)As SumCardVal"
        sqlstr = sqlstr & " From VIP_Item a,VIP_Main b,Chain_Infor c,Commiss_Type d"
        sqlstr = sqlstr & " Where(a.VIP_No = b.VIP_No And b.Chain_No = c.Chain_No And d.Type_Name = b.VIP_Type And d.Chain_No = b.Chain_No)"
        ' Parameters are positional, so objValues must be filled in the same order as the ? marks:
        ' start time, end time, then area, then branch.
        sqlstr = sqlstr & " And a.RegisterTime>=? And a.RegisterTime<=?"
        objValues.Add(DateTimePicker1.Value)
        objValues.Add(DateTimePicker2.Value)
        If Trim(strSelAreaNo) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Area_No=?"
            objValues.Add(Trim(strSelAreaNo))
        End If
        If Trim(strSelChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No=?"
            objValues.Add(Trim(strSelChainNo))
        End If
        ' Grouping by branch and salesperson gives one row per pair. Each joined VIP_Item counts
        ' once in SumVIPCount and adds the CardVal of its card type, taken from Commiss_Type
        ' matched on both type name and branch.
        sqlstr = sqlstr & " Group By c.Chain_No,c.Chain_Name,b.VIP_SaleMan Order By c.Chain_No ASC,b.VIP_SaleMan ASC"
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)
        ' Any of these empty results leaves the list empty, with no total row.
        If mds Is Nothing Then
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        If mds.Tables.Count <= 0 Then
            mds.Clear()
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        lngCount = mds.Tables(0).Rows.Count
        If lngCount <= 0 Then
            mds.Clear()
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        lngCount = lngCount - 1
        For lngLoop = 0 To lngCount
            ' Columns are filled in order: "No|Name" text, salesperson, count, card value. Null
            ' fields show as a blank or "0" and are left out of the totals.
            itmX = New ListViewItem
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) Then
                strSelChainNo = mds.Tables(0).Rows(lngLoop).Item("Chain_No").ToString
            Else
                strSelChainNo = " "
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")) Then
                strSelChainNo = strSelChainNo & "|" & mds.Tables(0).Rows(lngLoop).Item("Chain_Name").ToString
            Else
                strSelChainNo = strSelChainNo & "|"
            End If
            itmX.Text = strSelChainNo
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_SaleMan")) Then
                itmX.SubItems.Add(mds.Tables(0).Rows(lngLoop).Item("VIP_SaleMan").ToString)
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumVIPCount")) Then
                itmX.SubItems.Add(mds.Tables(0).Rows(lngLoop).Item("SumVIPCount").ToString)
                intTotalVIPCount = intTotalVIPCount + mds.Tables(0).Rows(lngLoop).Item("SumVIPCount")
            Else
                itmX.SubItems.Add("0")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumCardVal")) Then
                itmX.SubItems.Add(mds.Tables(0).Rows(lngLoop).Item("SumCardVal").ToString)
                dblTotalCardVal = dblTotalCardVal + mds.Tables(0).Rows(lngLoop).Item("SumCardVal")
            Else
                itmX.SubItems.Add("0")
            End If
            ListView1.Items.Add(itmX)
        Next
        '合计行
        itmX = New ListViewItem
        ' The total row is marked by Tag "0" and red text. For example, rows with counts 3 and 2
        ' and values 300 and 200 give totals of 5 and 500.
        itmX.Text = "合计:"
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(Trim(intTotalVIPCount.ToString))
        itmX.SubItems.Add(Trim(dblTotalCardVal.ToString))
        itmX.Tag = "0"
        itmX.ForeColor = Color.Red
        ListView1.Items.Add(itmX)
        mds.Clear()
        ' Restores the earlier selection by index, so it may land on a different group if the
        ' result changed. With nothing chosen before, index 0 is selected whenever any row exists.
        If ListView1.Items.Count > lngTemp Then
            ListView1.Items(lngTemp).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors in the query or the row loop are discarded after the overlay closes, and whatever rows
' were added so far remain in the list.
L:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands the live ListView1 to frmListViewPrintSet, with a subtitle built from the raw combo
    ''' texts and both dates to the second. The dialog is modal and is disposed on return.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmNew As New frmListViewPrintSet
        frmNew.m_objListView = ListView1
        frmNew.m_strReportTitle = "售卡提成汇总表[销售员]"
        frmNew.m_strReportSubTitle = "所属区域:" & Trim(ComboBox1.Text) & ", 归属地:" & Trim(ComboBox2.Text) & ", 营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
        "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        frmNew.ShowDialog()
        frmNew.Dispose()
        frmNew = Nothing
    End Sub

    Private Sub frmReportSaleCardSale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape reuses the close button's handler.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the report with the current filters. This is needed when the data source type is
        ' not 0, since Load does not query then.
        Call RefreshReport()
    End Sub
End Class
