''' <summary>
''' Shows a per-store summary of member card sales and stays over a date range, with a management
''' fee worked out from each store level's percentage. On load the form sets the default dates and
''' enables the level and area boxes from main_ParamList flags. InitBasic then fills those boxes,
''' and RefreshReport reads their text back as query filters, taking the area code from the
''' "code|name" items. Both routines share the sqlstr and mds variables, so each clears mds after
''' reading it. The print button hands ListView1, totals row included, to frmListViewPrintSet.
''' </summary>
Public Class frmReportChainTJ
    Private Sub frmReportChainTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today()
        ' 0.9999 hours is 3599.64 seconds, so the default range ends at 23:59:59.64 of the same
        ' day. The query text cuts this to 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' InitBasic reads the Enabled states of both boxes to decide whether to query at all, so
        ' these flags must be applied before the call to InitBasic below.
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
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    ''' <summary>
    ''' The handler's name does not match the form, but the Handles clause still binds it to this
    ''' form's Resize.
    ''' </summary>
    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0

        ' Every exit path closes this wait screen again: the early exit, the normal end and the
        ' error label.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Clearing first keeps items from doubling if this routine runs again.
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
        ' When mds comes back as Nothing, both boxes keep only "<所有>" and the routine still
        ' finishes normally.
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
                        ' Any TempID other than 1 is treated as an area row.
                        If TempID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) = False Then
                                TempStr = Trim(mds.Tables(0).Rows(i).Item("Item_Value"))
                            Else
                                TempStr = " "
                            End If
                            ' Level items are the bare Item_Value text, which RefreshReport
                            ' compares directly with b.Chain_Type.
                            ComboBox1.Items.Add(TempStr)
                        Else
                            ' Area items are built as "Area_No|Area_Name", for example "01|East".
                            ' RefreshReport keeps only the part before the first "|".
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) = False Then
                                TempStr = Trim(mds.Tables(0).Rows(i).Item("Basic_Type").ToString)
                            Else
                                TempStr = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) = False Then
                                TempStr = TempStr + "|" + Trim(mds.Tables(0).Rows(i).Item("Item_Value").ToString)
                            Else
                                TempStr = TempStr + "|"
                            End If
                            ComboBox2.Items.Add(TempStr)
                        End If
                    Next
                End If
            End If
            ' The shared data set is emptied so RefreshReport does not see these rows.
            mds.Clear()
        End If

        ' Both boxes start on "<所有>", so the first report has no level or area filter.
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
    ''' 按分店所属级别汇总: 级别的提取比率取自基础信息(所属级别)的Item_Temp,管理费用 = (售卡提成+住店提成) × 提取比率%
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo errdeal
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim strValue As String, strAarea_No As String
        Dim db As Double, dc As Double, dd As Double
        Dim de As Double, df As Double, a As Long
        Dim i As Long, dg As Double, dh As Double
        Dim di As Double, dj As Integer
        Dim dk As Double, dl As Double
        Dim objLvi As ListViewItem
        Dim objValues As New ArrayList
        ' de, dg, df, dh, di and dl build the totals row: counts, card value, stays, stay value,
        ' row sum and fee. db and dc hold the current row's values, and dj holds the selected
        ' index.
        dg = 0 : dh = 0 : di = 0 : de = 0 : df = 0 : dj = 0 : dl = 0
        If ListView1.SelectedItems.Count > 0 Then
            ' The selected position is kept so the same index can be reselected after the rebuild.
            dj = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' "01|East" gives InStr 3 and Mid(…, 1, 2) = "01". Text with no "|" gives an empty code,
        ' and an empty code adds no area filter.
        strAarea_No = Trim(ComboBox2.Text)
        If Trim(strAarea_No) = "<所有>" Then
            strAarea_No = ""
        Else
            a = InStr(strAarea_No, "|")
            If a > 0 Then
                strAarea_No = Mid(strAarea_No, 1, a - 1)
            Else
                strAarea_No = ""
            End If
        End If

        ' Inner joins drop any store whose Chain_Type has no matching level row in Pmbasic_Inform,
        ' so such stores are left out of the report.
        sqlstr = "Select b.Chain_Type,a.Chain_No,a.Chain_Name,Sum(VIPCountS)As SumVIPCount,Sum(CardValS)As SumCardVal,"
        sqlstr = sqlstr & "Sum(SitedCount)As SumSitedCount,Sum(SitedValS)As SumSitedVal,c.Item_Temp"
        sqlstr = sqlstr & " From TRV_VIP_ChainTJ a,Chain_Infor b,Pmbasic_Inform c Where a.Chain_No=b.Chain_No"
        sqlstr = sqlstr & " And c.Basic_Type='所属级别' And c.Item_Value=b.Chain_Type"
        ' The "?" markers are positional, so objValues must be filled in the same order in which
        ' the markers are appended.
        sqlstr = sqlstr & " And a.HotelDate>=? And a.HotelDate<=?"
        objValues.Add(DateTimePicker1.Value)
        objValues.Add(DateTimePicker2.Value)
        ' The level filter is skipped for "<所有>" and for blank text.
        If Trim(ComboBox1.Text) <> "<所有>" And Trim(ComboBox1.Text) <> "" Then
            sqlstr = sqlstr & " And b.Chain_Type=?"
            objValues.Add(Trim(ComboBox1.Text))
        End If
        If Trim(strAarea_No) <> "<所有>" And Trim(strAarea_No) <> "" Then
            sqlstr = sqlstr & " And b.Area_No=?"
            objValues.Add(Trim(strAarea_No))
        End If
        ' Grouping on Item_Temp as well keeps each store's level percentage on its own row.
        sqlstr = sqlstr & " Group By b.Chain_Type,a.Chain_No,a.Chain_Name,c.Item_Temp"
        sqlstr = sqlstr & " Order By b.Chain_Type ASC,a.Chain_No ASC"
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                a = mds.Tables(0).Rows.Count
                If a > 0 Then
                    a = a - 1
                    For i = 0 To a
                        objLvi = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_Type")) Then
                            objLvi.Text = mds.Tables(0).Rows(i)("Chain_Type").ToString
                        Else
                            objLvi.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) Then
                            ' strAarea_No is reused here to build the "Chain_No|Chain_Name"
                            ' column.
                            strAarea_No = mds.Tables(0).Rows(i)("Chain_No").ToString
                        Else
                            strAarea_No = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_Name")) Then
                            strAarea_No = strAarea_No & "|" & mds.Tables(0).Rows(i)("Chain_Name").ToString
                        Else
                            strAarea_No = strAarea_No & "|"
                        End If
                        objLvi.SubItems.Add(strAarea_No)
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumVIPCount")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumVIPCount").ToString))
                            ' A null count shows "0" and adds nothing to the total.
                            de = de + mds.Tables(0).Rows(i)("SumVIPCount")
                        Else
                            objLvi.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumCardVal")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumCardVal").ToString))
                            ' db is reset to 0 on null so the row sum does not reuse the previous
                            ' store's value; dc works the same way below.
                            db = mds.Tables(0).Rows(i)("SumCardVal")
                            dg = dg + db
                        Else
                            objLvi.SubItems.Add("0")
                            db = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumSitedCount")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumSitedCount").ToString))
                            df = df + mds.Tables(0).Rows(i)("SumSitedCount")
                        Else
                            objLvi.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumSitedVal")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumSitedVal").ToString))
                            dc = mds.Tables(0).Rows(i)("SumSitedVal")
                            dh = dh + dc
                        Else
                            objLvi.SubItems.Add("0")
                            dc = 0
                        End If
                        ' The row sum is card value plus stay value, for example 1200 + 800 =
                        ' 2000.
                        dd = db + dc
                        objLvi.SubItems.Add(Trim(CStr(dd)).ToString)
                        di = di + dd
                        '提取比率(百分比)
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Temp")) Then
                            strValue = Trim(mds.Tables(0).Rows(i)("Item_Temp").ToString)
                        Else
                            strValue = ""
                        End If
                        ' Val reads the leading number, so an empty or non-numeric Item_Temp gives
                        ' 0 and a fee of 0.
                        dk = Val(strValue)
                        objLvi.SubItems.Add(Trim(dk.ToString))
                        ' With a sum of 2000 and a percentage of 5, the fee is 2000 × 5 × 0.01 =
                        ' 100.
                        dd = dd * dk * 0.01
                        objLvi.SubItems.Add(Trim(CStr(dd)).ToString)
                        dl = dl + dd
                        ListView1.Items.Add(objLvi)
                    Next i
                    ' The red totals row is added only when rows came back. Its percentage column
                    ' is left blank because each level has its own rate.
                    objLvi = New ListViewItem
                    objLvi.Text = "合计:"
                    objLvi.SubItems.Add(" ")
                    objLvi.SubItems.Add(Trim(de.ToString))
                    objLvi.SubItems.Add(Trim(dg.ToString))
                    objLvi.SubItems.Add(Trim(df.ToString))
                    objLvi.SubItems.Add(Trim(dh.ToString))
                    objLvi.SubItems.Add(Trim(di.ToString))
                    objLvi.SubItems.Add(" ")
                    objLvi.SubItems.Add(Trim(dl.ToString))
                    objLvi.Tag = "0"
                    objLvi.ForeColor = Color.Red
                    ListView1.Items.Add(objLvi)
                End If
            End If
            mds.Clear()
        End If
        ' The old index is reselected only if the new list is long enough, and it may land on the
        ' totals row.
        If ListView1.Items.Count > dj Then
            ListView1.Items(dj).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
errdeal:
        ' After an error the list may be only partly filled, and no message is shown.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print form gets ListView1 itself, so it prints exactly the rows shown. The subtitle
        ' repeats the box texts, so the area appears as "code|name".
        Dim objFrmLvPrintset = New frmListViewPrintSet
        objFrmLvPrintset.m_objListView = ListView1
        objFrmLvPrintset.m_strReportTitle = "级属管理费明细汇总表"
        objFrmLvPrintset.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  所属区域:" & Trim(ComboBox2.Text) & _
            ",  所属级别:" & Trim(ComboBox1.Text)
        objFrmLvPrintset.ShowDialog()
        ' The dialog is disposed as soon as its modal ShowDialog call returns.
        objFrmLvPrintset.Dispose()
        objFrmLvPrintset = Nothing

    End Sub

    Private Sub frmReportChainTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form through the same path as the close button.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The query button reruns the report with the dates and box texts as they are now.
        Call RefreshReport()
    End Sub
End Class
