''' <summary>
''' 库存查询表: 第一页为各库存项目的当前库存(Item_List),第二页为各仓库各项目的进销存数量(TV_StockDubtList)。
''' </summary>
Public Class frmPosStockFind
    ''' <summary>
    ''' True from Load until Timer1_Tick finishes the first refresh. While it is True,
    ''' TabControl1_SelectedIndexChanged updates the enabled controls but sends no query, so tab
    ''' events raised during startup do not start a second refresh.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Sets up the chain box and starts Timer1. No data is read here; the first queries run from
    ''' Timer1_Tick after Load returns.
    ''' </summary>
    Private Sub frmPosStockFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnIsFristRef = True

        '加载分店信息
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False
        ComboBox4.Enabled = False

        Timer1.Enabled = True
    End Sub

    Private Sub frmPosStockFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Escape goes through Button8_Click, so closing by key and closing by button share one
            ' path.
            Button8_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Sizes are taken from the form size minus fixed margins, and ListView2 copies ListView1 so
    ''' both tab pages match. Any error while resizing is cleared, and the controls not yet resized
    ''' keep their previous size.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo L0

        GroupBox1.Width = Me.Width - 7
        TabControl1.Width = Me.Width - TabControl1.Left - 8
        TabControl1.Height = Me.Height - TabControl1.Top - 28

        ListView1.Width = TabControl1.Width - ListView1.Left - 6
        ListView1.Height = TabControl1.Height - ListView1.Top - 36
        ListView2.Width = ListView1.Width
        ListView2.Height = ListView1.Height

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmPosStockFind_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick runs only once. InitBasic must run before RefreshStockFind1
        ' because the item filter reads ComboBox1.Text and TextBox1.Text, which InitBasic resets.
        ' Only the first tab is loaded at startup, and the flag is cleared last so later tab
        ' switches refresh.
        Timer1.Enabled = False
        InitBasic()
        RefreshStockFind1()
        m_blnIsFristRef = False
    End Sub

    '仓库与项目类型
    Private Sub InitBasic()
        On Error GoTo L0

        TextBox1.Text = ""
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")

        sqlstr = "Select 1 As IdTemp,'仓库名' As Basic_Type,Depot_Name As ItemText From Pos_Depot Where Chain_No=? And Pos_No=?"
        sqlstr = sqlstr + " UNION Select 2 As IdTemp,'项目类型' As Basic_Type,Type_Name As ItemText From Item_Type Where Chain_No=?"
        sqlstr = sqlstr + " Order By IdTemp ASC,ItemText ASC"
        ' The three values fill the placeholders in order: chain number, local POS number, then
        ' chain number again for the item type half of the UNION.
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            Dim xLoop As Long
            Dim strItemText As String
            If mds.Tables.Count > 0 Then
                For xLoop = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(xLoop)("ItemText")) Then
                        strItemText = Trim(mds.Tables(0).Rows(xLoop)("ItemText").ToString)
                        If Trim(mds.Tables(0).Rows(xLoop)("Basic_Type").ToString) = "仓库名" Then
                            ComboBox4.Items.Add(strItemText)
                        Else
                            ComboBox1.Items.Add(strItemText)
                        End If
                    End If
                Next
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '加入项目类型与编号名称的过滤条件
    Private Sub AddItemFilter(ByVal p_strTypeField As String, ByVal p_lstValues As List(Of Object))
        If Trim(ComboBox1.Text) <> "" And Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr + " And " + p_strTypeField + "=?"
            p_lstValues.Add(Trim(ComboBox1.Text))
        End If
        ' The search text matches Item_No as a prefix and Item_Name anywhere: "12" adds "12%" for
        ' the number and "%12%" for the name.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr + " And (Item_No Like ? Or Item_Name Like ?)"
            p_lstValues.Add(Trim(TextBox1.Text) + "%")
            p_lstValues.Add("%" + Trim(TextBox1.Text) + "%")
        End If
    End Sub

    ''' <summary>
    ''' Null columns show as a single space; other values are trimmed text.
    ''' </summary>
    Private Function GetDBText(ByVal p_objValue As Object) As String
        If IsDBNull(p_objValue) Then Return " "
        Return Trim(p_objValue.ToString)
    End Function

    ''' <summary>
    ''' Null becomes 0 so counts, prices and sums keep working. A non-numeric value makes CDbl
    ''' raise, which lands in the caller's error handler.
    ''' </summary>
    Private Function GetDBValue(ByVal p_objValue As Object) As Double
        If IsDBNull(p_objValue) Then Return 0
        Return CDbl(p_objValue)
    End Function

    ''' <summary>
    ''' 项目库存: 每个库存项目一行,可用数量为库存数量减去未结账单中的数量
    ''' </summary>
    Private Sub RefreshStockFind1()
        On Error GoTo L0

        Dim m_lngListItem As Integer
        Dim dblCount As Double
        Dim dblLow As Double
        Dim dblUp As Double
        Dim dblSumCount As Double = 0
        Dim dblSumVal As Double = 0
        Dim lstValues As New List(Of Object)
        Dim liitemx As ListViewItem
        Dim intLoopRows As Long

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_lngListItem = 0
        If ListView1.SelectedItems.Count > 0 Then m_lngListItem = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        '更新库存数量
        RunCommSql("EXECUTE Pos_StockUpdateItemCountTemp ?,0", New Object() {Trim(main_ParamList.m_strSelChainNo)}, True, False)

        sqlstr = "Select a.Item_No,a.Item_Name,b.Type_Name,a.Item_Unite,a.StockPrice,a.Item_Lave,a.Item_LaveTemp,a.StockLow,a.StockUp"
        sqlstr = sqlstr + " From Item_List a,Item_Type b Where a.Type_ListNo=b.List_No And a.StockFlag>0 And b.Chain_No=?"
        lstValues.Add(Trim(main_ParamList.m_strSelChainNo))
        AddItemFilter("b.Type_Name", lstValues)
        If CheckBox1.Checked Then
            ' Uses the same conditions as the warning column below, so with CheckBox1 checked only
            ' items under StockLow or over a nonzero StockUp are listed.
            sqlstr = sqlstr + " And (a.Item_Lave<a.StockLow Or (a.StockUp>0 And a.Item_Lave>a.StockUp))"
        End If
        sqlstr = sqlstr + " Order By a.Item_No ASC"
        mds = GetDateSet(sqlstr, lstValues.ToArray, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For intLoopRows = 0 To mds.Tables(0).Rows.Count - 1
                        With mds.Tables(0).Rows(intLoopRows)
                            liitemx = New ListViewItem
                            liitemx.Text = GetDBText(.Item("Item_No"))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_Name")))
                            liitemx.SubItems.Add(GetDBText(.Item("Type_Name")))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_Unite")))
                            liitemx.SubItems.Add(GetDBValue(.Item("StockPrice")).ToString)
                            dblCount = GetDBValue(.Item("Item_Lave"))
                            liitemx.SubItems.Add(dblCount.ToString)
                            liitemx.SubItems.Add(GetDBValue(.Item("Item_LaveTemp")).ToString)
                            ' Stock value is Item_Lave times StockPrice rounded to 2 places, e.g.
                            ' 3 × 2.5 = 7.5.
                            liitemx.SubItems.Add(Math.Round(dblCount * GetDBValue(.Item("StockPrice")), 2).ToString)
                            dblLow = GetDBValue(.Item("StockLow"))
                            dblUp = GetDBValue(.Item("StockUp"))
                            liitemx.SubItems.Add(dblLow.ToString)
                            liitemx.SubItems.Add(dblUp.ToString)
                            '库存预警
                            If dblCount < dblLow Then
                                liitemx.SubItems.Add("库存不足")
                                liitemx.ForeColor = Color.Red
                            ElseIf dblUp > 0 And dblCount > dblUp Then
                                liitemx.SubItems.Add("库存超限")
                                liitemx.ForeColor = Color.Blue
                            Else
                                liitemx.SubItems.Add("正常")
                            End If
                            ' The value total adds the rounded per-row values, so it equals the
                            ' sum of the shown figures.
                            dblSumCount = dblSumCount + dblCount
                            dblSumVal = dblSumVal + Math.Round(dblCount * GetDBValue(.Item("StockPrice")), 2)
                        End With
                        ListView1.Items.Add(liitemx)
                    Next

                    'Sum Total
                    liitemx = New ListViewItem
                    liitemx.Text = "合计:"
                    liitemx.SubItems.Add(Trim(mds.Tables(0).Rows.Count.ToString) + " 条")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(Trim(dblSumCount.ToString))
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(Trim(dblSumVal.ToString))
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    ListView1.Items.Add(liitemx)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the previously selected position if the new list is long enough; a position
        ' past the end leaves nothing selected.
        If ListView1.Items.Count > m_lngListItem Then
            ListView1.Items(m_lngListItem).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait message is closed and the error dropped, so the list may be partly filled.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 仓库库存: 每个仓库每个项目一行,采购减采退为入库数量,销售减销退为销售数量(销售单据不分仓库)
    ''' </summary>
    Private Sub RefreshStockFind2()
        On Error GoTo L0

        Dim m_lngListItem As Integer
        Dim dblSumInCount As Double = 0
        Dim dblSumXSCount As Double = 0
        Dim dblSumCount As Double = 0
        Dim lstValues As New List(Of Object)
        Dim liitemx As ListViewItem
        Dim intLoopRows As Long

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_lngListItem = 0
        If ListView2.SelectedItems.Count > 0 Then m_lngListItem = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()

        sqlstr = "Select DepotName,Item_No,Item_Name,Item_Type,Item_Unite,Sum(Item_Count) As SInCount,Sum(Item_XSCount) As SXSCount"
        sqlstr = sqlstr + " From TV_StockDubtList Where Chain_No=?"
        lstValues.Add(Trim(main_ParamList.m_strSelChainNo))
        ' The depot condition is added before AddItemFilter, so its value precedes the type and
        ' search values in lstValues, matching the placeholder order.
        If Trim(ComboBox4.Text) <> "" And Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr + " And DepotName=?"
            lstValues.Add(Trim(ComboBox4.Text))
        End If
        AddItemFilter("Item_Type", lstValues)
        sqlstr = sqlstr + " Group By DepotName,Item_No,Item_Name,Item_Type,Item_Unite Order By DepotName ASC,Item_No ASC"
        mds = GetDateSet(sqlstr, lstValues.ToArray, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For intLoopRows = 0 To mds.Tables(0).Rows.Count - 1
                        With mds.Tables(0).Rows(intLoopRows)
                            liitemx = New ListViewItem
                            liitemx.Text = GetDBText(.Item("DepotName"))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_No")))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_Name")))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_Type")))
                            liitemx.SubItems.Add(GetDBText(.Item("Item_Unite")))
                            liitemx.SubItems.Add(GetDBValue(.Item("SInCount")).ToString)
                            liitemx.SubItems.Add(GetDBValue(.Item("SXSCount")).ToString)
                            liitemx.SubItems.Add((GetDBValue(.Item("SInCount")) - GetDBValue(.Item("SXSCount"))).ToString)
                            dblSumInCount = dblSumInCount + GetDBValue(.Item("SInCount"))
                            dblSumXSCount = dblSumXSCount + GetDBValue(.Item("SXSCount"))
                        End With
                        ListView2.Items.Add(liitemx)
                    Next

                    'Sum Total
                    liitemx = New ListViewItem
                    liitemx.Text = "合计:"
                    liitemx.SubItems.Add(Trim(mds.Tables(0).Rows.Count.ToString) + " 条")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(Trim(dblSumInCount.ToString))
                    liitemx.SubItems.Add(Trim(dblSumXSCount.ToString))
                    liitemx.SubItems.Add(Trim((dblSumInCount - dblSumXSCount).ToString))
                    ListView2.Items.Add(liitemx)
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > m_lngListItem Then
            ListView2.Items(m_lngListItem).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only the control read by the active tab's query is enabled: ComboBox4 for tab 1,
        ' CheckBox1 for tab 0.
        ComboBox4.Enabled = (TabControl1.SelectedIndex = 1)
        CheckBox1.Enabled = (TabControl1.SelectedIndex = 0)
        ' After startup, switching tabs requeries the newly shown tab through the same path as
        ' Button1.
        If Not m_blnIsFristRef Then Button1_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TabControl1.SelectedIndex = 0 Then
            RefreshStockFind1()
        Else
            RefreshStockFind2()
        End If
    End Sub

    ''' <summary>
    ''' Prints the list of the visible tab with a matching title and the current time as subtitle.
    ''' The dialog is disposed once it closes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim mForm As New frmListViewPrintSet
        If TabControl1.SelectedIndex = 0 Then
            mForm.m_objListView = ListView1
            mForm.m_strReportTitle = "项目库存查询表"
        Else
            mForm.m_objListView = ListView2
            mForm.m_strReportTitle = "仓库库存查询表"
        End If
        mForm.m_strReportSubTitle = "打印时间:" & Now
        mForm.m_blnPageVerTypeFlg = False
        mForm.ShowDialog()
        mForm.Dispose()
        mForm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub
End Class
