''' <summary>
''' Builds a per-area, per-chain summary report in a list view from rows of TRV_VIP_ChainTJ joined
''' to Chain_Infor and Area_Infor, filtered by a date range and up to five combo-box filters. On
''' load the form first fills the level, province, region and city boxes from Pmbasic_Inform, then
''' the area box from Area_Infor, and only then runs the report, because RefreshReport reads every
''' filter box and InitBasic reads the province box. The flag m_blnIsFristRef stays True for the
''' whole load, so province-change events raised while the boxes are being filled do not reload the
''' area list. Every query goes through the shared sqlstr and mds variables. Each loader shows a
''' wait indicator and closes it on both its normal and error paths.
''' </summary>
Public Class frmReportChainTJHZ
    ''' <summary>
    ''' True only while the Load handler runs; ComboBox3_SelectedIndexChanged checks it to skip
    ''' reloading the area list during initial filling.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    Private Sub frmReportChainTJHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me) : m_blnIsFristRef = True

        DateTimePicker1.Value = Today()
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, so the range covers nearly the whole
        ' selected day; both values become inclusive bounds on HotelDate in RefreshReport.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' Must run before InitBasic, because InitBasic filters areas by ComboBox3.Text, which this
        ' call sets to the all marker.
        Call InitBasicCity()

        ' The enabled state is set before InitBasic runs, because InitBasic skips the area query
        ' entirely when ComboBox2 is disabled.
        If main_ParamList.m_blnReportCanSelClass Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If

        If main_ParamList.m_blnReportCanSelArea Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
        Call InitBasic()

        ' The report runs on load only when m_intDataSourceType is 0; otherwise the list stays
        ' empty until Button1 is clicked.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
        m_blnIsFristRef = False
    End Sub

    Private Sub ReSizeForm()
        ' Widths and heights follow the form size with fixed margins, so the list view fills the
        ' lower group box after every resize.
        GroupBox1.Width = Me.Width - 7 : GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4 : ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1, ComboBox3, ComboBox4 and ComboBox5 from one query, routing each row by its
    ''' Basic_Type value; each box starts with the &lt;所有&gt; entry that the other methods treat as
    ''' no filter.
    ''' </summary>
    Private Sub InitBasicCity()
        On Error GoTo errdeal
        Dim strTemp As String, strChar As String
        Dim a As Long, i As Long
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>")
        ComboBox5.Items.Add("<所有>")

        ' TempID is the same constant on every row, so the Order By does not reorder rows, and
        ' items are added in the order the rows arrive.
        sqlstr = "Select 1 As TempID,Basic_Type,Item_Value From Pmbasic_Inform Where Basic_Type='省份' Or Basic_Type='地区' Or Basic_Type='城市' Or Basic_Type='所属级别'"
        sqlstr = sqlstr & " Order By TempID ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                a = mds.Tables(0).Rows.Count
                If a > 0 Then
                    a = a - 1
                    For i = 0 To a
                        ' A null Basic_Type becomes a single space, which matches none of the four
                        ' names, so that row is skipped; a null Item_Value instead adds a
                        ' single-space entry to its box.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) Then
                            strChar = mds.Tables(0).Rows(i)("Basic_Type")
                        Else
                            strChar = " "
                        End If
                        If strChar = "省份" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                                strTemp = Trim(mds.Tables(0).Rows(i)("Item_Value"))
                            Else
                                strTemp = " "
                            End If
                            ComboBox3.Items.Add(strTemp)
                        ElseIf strChar = "地区" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                                strTemp = Trim(mds.Tables(0).Rows(i)("Item_Value"))
                            Else
                                strTemp = " "
                            End If
                            ComboBox4.Items.Add(strTemp)
                        ElseIf strChar = "城市" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                                strTemp = Trim(mds.Tables(0).Rows(i)("Item_Value"))
                            Else
                                strTemp = " "
                            End If
                            ComboBox5.Items.Add(strTemp)
                        ElseIf strChar = "所属级别" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                                strTemp = Trim(mds.Tables(0).Rows(i)("Item_Value"))
                            Else
                                strTemp = " "
                            End If
                            ComboBox1.Items.Add(strTemp)
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' Setting Text back to the all marker may raise ComboBox3's SelectedIndexChanged; during
        ' Load that handler returns early because m_blnIsFristRef is still True.
        ComboBox1.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        ComboBox5.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the boxes keep whatever was added so far, the wait indicator closes, and the error
' is cleared without a message.
errdeal:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads ComboBox2 with areas as "Area_No|Area_Name" strings, limited to the province in
    ''' ComboBox3 unless that box shows the all marker; it runs on load and when the province
    ''' changes.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo errdeal
        Dim strTemp As String
        Dim a As Long, i As Long
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")

        ' When area selection is disabled only the all marker is offered, so RefreshReport applies
        ' no area filter.
        If ComboBox2.Enabled = False Then
            ComboBox2.Text = "<所有>"
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        sqlstr = "Select 2 As TempID,Area_No As Basic_Type,Area_Name As Item_Value From Area_Infor"

        If Trim(ComboBox3.Text) <> "<所有>" Then
            ' Single quotes are doubled so the province name stays inside the SQL string literal.
            sqlstr = sqlstr & " Where Area_SF='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By TempID ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                a = mds.Tables(0).Rows.Count
                If a > 0 Then
                    a = a - 1
                    For i = 0 To a
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) Then
                            strTemp = Trim(mds.Tables(0).Rows(i)("Basic_Type").ToString)
                        Else
                            strTemp = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            ' RefreshReport recovers the area number by cutting at the first |, so
                            ' a row with a null Area_No yields "|Name", which selects no area
                            ' filter.
                            strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i)("Item_Value").ToString)
                        Else
                            strTemp = strTemp & "|"
                        End If
                        ComboBox2.Items.Add(strTemp)
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
errdeal:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the grouped query and fills ListView1 with one row per area and chain plus a red total
    ''' row; the columns hold area, chain, the four sums, card plus sited value, and that value
    ''' scaled by the area's Area_Val percentage.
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
        dg = 0 : dh = 0 : di = 0 : de = 0 : df = 0 : dj = 0 : dl = 0
        ' The selected index is saved before clearing and reselected at the end, so a refresh
        ' keeps the same position; with no selection it defaults to 0, the first row.
        If ListView1.SelectedItems.Count > 0 Then
            dj = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        strAarea_No = Trim(ComboBox2.Text)
        If Trim(strAarea_No) = "<所有>" Then
            strAarea_No = ""
        Else
            ' The area number is the part before the first |; for example "A01|East" gives InStr 4
            ' and Mid(…,1,3) = "A01". Text without a | gives an empty number, which means no area
            ' filter.
            a = InStr(strAarea_No, "|")
            If a > 0 Then
                strAarea_No = Mid(strAarea_No, 1, a - 1)
            Else
                strAarea_No = ""
            End If
        End If

        sqlstr = "Select c.Area_No,c.Area_Name,a.Chain_No,a.Chain_Name,Sum(VIPCountS)As SumVIPCount,Sum(CardValS)As SumCardVal,"
        sqlstr = sqlstr & "Sum(SitedCount)As SumSitedCount,Sum(SitedValS)As SumSitedVal,c.Area_Val"
        sqlstr = sqlstr & " From TRV_VIP_ChainTJ a,Chain_Infor b,Area_Infor c Where b.Area_No=c.Area_No And a.Chain_No=b.Chain_No"

        ' Both bounds are inclusive and formatted as yyyy-MM-dd HH:mm:ss text for comparison
        ' against HotelDate.
        sqlstr = sqlstr & " And a.HotelDate>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.HotelDate<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' Each filter is added only when its box is neither the all marker nor blank, with single
        ' quotes doubled before embedding.
        If Trim(ComboBox1.Text) <> "<所有>" And Trim(ComboBox1.Text) <> "" Then
            sqlstr = sqlstr & " And c.Item_Value='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(strAarea_No) <> "<所有>" And Trim(strAarea_No) <> "" Then
            sqlstr = sqlstr & " And c.Area_No='" & Replace(Trim(strAarea_No), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
            sqlstr = sqlstr & " And c.Area_SF='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox4.Text) <> "<所有>" And Trim(ComboBox4.Text) <> "" Then
            sqlstr = sqlstr & " And c.Area_DQ='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" And Trim(ComboBox5.Text) <> "" Then
            sqlstr = sqlstr & " And c.Area_CS='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        ' Area_Val is grouped on rather than summed, so each area's percentage reaches the fee
        ' calculation below unchanged.
        sqlstr = sqlstr & " Group By c.Area_No,c.Area_Name,a.Chain_No,a.Chain_Name,c.Area_Val"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                a = mds.Tables(0).Rows.Count
                If a > 0 Then
                    a = a - 1
                    For i = 0 To a
                        objLvi = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Area_No")) Then
                            ' strAarea_No is reused as a scratch string, first for the
                            ' "Area_No|Area_Name" main text and then for the "Chain_No|Chain_Name"
                            ' subitem.
                            strAarea_No = mds.Tables(0).Rows(i)("Area_No").ToString
                        Else
                            strAarea_No = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Area_Name")) Then
                            strAarea_No = strAarea_No & "|" & mds.Tables(0).Rows(i)("Area_Name").ToString
                        Else
                            strAarea_No = strAarea_No & "|"
                        End If
                        objLvi.Text = strAarea_No
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) Then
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
                        ' Null sums are shown as 0 and left out of the running totals; the two
                        ' value columns also reset db or dc to 0, so the combined value below uses
                        ' only this row's figures.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumVIPCount")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumVIPCount").ToString))
                            de = de + mds.Tables(0).Rows(i)("SumVIPCount")
                        Else
                            objLvi.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumCardVal")) Then
                            objLvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SumCardVal").ToString))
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
                        ' For example, a card value of 1000 and a sited value of 500 give 1500;
                        ' with Area_Val 8 the next column is 1500 × 8 × 0.01 = 120, and a null
                        ' Area_Val makes it 0.
                        dd = db + dc
                        objLvi.SubItems.Add(Trim(CStr(dd)).ToString)
                        di = di + dd
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Area_Val")) Then
                            dk = mds.Tables(0).Rows(i)("Area_Val")
                        Else
                            dk = 0
                        End If
                        dd = dd * dk * 0.01
                        objLvi.SubItems.Add(Trim(CStr(dd)).ToString)
                        dl = dl + dd
                        ListView1.Items.Add(objLvi)
                    Next i
                    ' The total row is added only when the query returned at least one row; its
                    ' second column is a blank placeholder so the totals line up under the numeric
                    ' columns.
                    objLvi = New ListViewItem
                    objLvi.Text = "合计:"
                    objLvi.SubItems.Add(" ")
                    objLvi.SubItems.Add(Trim(de.ToString))
                    objLvi.SubItems.Add(Trim(dg.ToString))
                    objLvi.SubItems.Add(Trim(df.ToString))
                    objLvi.SubItems.Add(Trim(dh.ToString))
                    objLvi.SubItems.Add(Trim(di.ToString))
                    objLvi.SubItems.Add(Trim(dl.ToString))
                    objLvi.ForeColor = Color.Red
                    ListView1.Items.Add(objLvi)
                End If
            End If
            mds.Clear()
        End If
        ' Checking Count avoids selecting an index that no longer exists when the new result has
        ' fewer rows or none.
        If ListView1.Items.Count > dj Then
            ListView1.Items(dj).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On failure the list is emptied so no partial report remains, and the error text is shown to the
' user.
errdeal:
        UcWaiterFor1.CloseWaitFor()
        ListView1.Items.Clear()
        MsgBox("查询报表失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes ListView1 to the print-settings dialog with a title and a subtitle built from the
    ''' date range and the area and level boxes as shown; the dialog is modal and disposed after it
    ''' closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objFrmLvPrintset = New frmListViewPrintSet
        objFrmLvPrintset.m_objListView = ListView1
        objFrmLvPrintset.m_strReportTitle = "区域管理费用明细汇总表"
        objFrmLvPrintset.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  所属区域:" & Trim(ComboBox2.Text) & _
            ",  所属级别:" & Trim(ComboBox1.Text)
        objFrmLvPrintset.ShowDialog()
        objFrmLvPrintset.Dispose()
        objFrmLvPrintset = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' A province change reloads the area list so it offers only that province's areas; nothing
    ''' happens during Load or while area selection is disabled, when ComboBox2 keeps only the all
    ''' marker.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If m_blnIsFristRef = True Then Exit Sub

        If ComboBox2.Enabled = True Then
            Call InitBasic()
        End If
    End Sub
End Class
