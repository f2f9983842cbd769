''' <summary>
''' Shows stock movement statistics for the branch chosen at login in three tabs: totals per depot,
''' totals per item type and depot, and one line per stock or sales record. Load fixes the branch
''' and sets the date range to today, then starts Timer1. Its first tick fills the filter lists and
''' loads the first tab. Button1 reloads whichever tab is showing. Each reload builds a SQL string
''' from the filter controls, fills its ListView, adds a "合计:" total row and reselects the row at
''' the previous index. Detail rows keep their chain number in Tag, which Button3 uses to find and
''' open the bill read-only. All queries share the sqlstr and mds fields, so each method reads its
''' result set completely before the next query replaces it.
''' </summary>
Public Class frmPosStockDubt
    ''' <summary>
    ''' Set to True in Load and back to False once the first Timer1 tick has loaded the filters and
    ''' the first tab, so it is True only during that first load.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean
    Private Sub frmPosStockDubt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnIsFristRef = True

        '加载分店信息
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        ' The branch list holds a single "No|Name" entry from main_ParamList and is locked. This
        ' means GetSelChainNo(2) always works on this text. For example, "001|Main" gives the
        ' chain number "001".
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False

        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, because 0.9999 h is 3599.64 s. Once
        ' formatted as "yyyy-MM-dd HH:mm:ss" in the queries, this becomes 23:59:59, so the default
        ' range covers all of today.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The first data load runs on a timer tick rather than in Load, so the form can appear
        ' before the remote query starts.
        Timer1.Enabled = True
    End Sub
    Private Sub frmPosStockDubt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same handler as the close button, so both ways of closing behave
        ' the same.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Button8_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Sizes the group box, the tab control and the three lists from the current form size.
    ''' ListView2 and ListView3 copy ListView1's size instead of computing their own. Any error
    ''' raised while resizing, such as a size that is too small, is cleared and the layout is left
    ''' partly updated.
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
        ListView3.Width = ListView1.Width
        ListView3.Height = ListView1.Height

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmPosStockDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize, including the ones that happen while the form is being built.
        ' ReSizeForm's error trap keeps those early calls from failing.
        ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off first so this tick handler runs only once. InitBasic must run
        ' before RefreshPOSStock1 because the refresh reads ComboBox4.Text, and InitBasic sets it
        ' to "<所有>".
        Timer1.Enabled = False

        InitBasic()
        RefreshPOSStock1()

        m_blnIsFristRef = False

    End Sub
    ''' <summary>
    ''' Resets the find box and refills the three filter lists. ComboBox1 gets item types and
    ''' ComboBox4 gets depot names, both from one query. ComboBox2 gets a fixed list of bill types
    ''' whose labels RefreshPOSStock3 maps to bill codes. Each list starts with "&lt;所有&gt;", which
    ''' the refresh methods read as "no filter".
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0

        TextBox1.Text = ""
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("采购")
        ComboBox2.Items.Add("采退")
        ComboBox2.Items.Add("销售")
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")

        ' The UNION returns depot rows tagged 1 and "仓库名", filtered by branch and local POS
        ' number, and item type rows tagged 2 and "项目类型", filtered by branch only. UNION also
        ' drops exact duplicate rows, so a repeated name is listed once.
        sqlstr = "Select 1 As IdTemp,'仓库名' As Basic_Type,Depot_Name As ItemText,'' As ItemNo From Pos_Depot"
        sqlstr = sqlstr + " Where Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        sqlstr = sqlstr + " And Pos_No='" + Replace(Trim(main_ParamList.m_strLocalPosNo), "'", "''") + "'"
        sqlstr = sqlstr + " UNION Select 2 As IdTemp,'项目类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo"
        sqlstr = sqlstr + " From Item_Type Where Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        sqlstr = sqlstr + " Order By IdTemp ASC,ItemNo ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            Dim intLoop As Long
            Dim xLoop As Long
            Dim strBasicType As String
            Dim strItemText As String
            If mds.Tables.Count > 0 Then
                intLoop = mds.Tables(0).Rows.Count
                If intLoop > 0 Then
                    intLoop = intLoop - 1
                    For xLoop = 0 To intLoop Step 1
                        If Not IsDBNull(mds.Tables(0).Rows(xLoop)("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(xLoop)("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        ' Each row is sent to a list by its Basic_Type tag. A row with a null tag
                        ' becomes "" and matches no Case, so it is skipped. A null ItemText is
                        ' still added, as an empty entry.
                        Select Case strBasicType
                            Case "项目类型"
                                If Not IsDBNull(mds.Tables(0).Rows(xLoop)("ItemText")) Then
                                    strItemText = Trim(mds.Tables(0).Rows(xLoop)("ItemText").ToString)
                                Else
                                    strItemText = ""
                                End If
                                ComboBox1.Items.Add(strItemText)
                            Case "仓库名"
                                If Not IsDBNull(mds.Tables(0).Rows(xLoop)("ItemText")) Then
                                    strItemText = Trim(mds.Tables(0).Rows(xLoop)("ItemText").ToString)
                                Else
                                    strItemText = ""
                                End If
                                ComboBox4.Items.Add(strItemText)
                        End Select
                    Next
                End If
            End If
            ' Empties the shared result set so the next query starts from a clean object.
            mds.Clear()
        End If

        ' The defaults are set after the lists are filled. "<所有>" is the first entry of each list,
        ' so every filter starts as "no filter".
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox4.Text = "<所有>"

        Exit Sub
' If an error is raised partway, the lists keep whatever was added and the default texts above may
' not have been set. The error is then cleared.
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the chain number used as the Chain_No filter. A value of 1 or any value other than 2
    ''' yields "". A value of 2 takes the text of ComboBox3. "&lt;所有&gt;" becomes "". Otherwise the
    ''' result is the text before the first "|", and text with no "|" also gives "". For example,
    ''' "001|Main" gives "001" and "001" gives "".
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_intPosNo As Integer) As String
        On Error GoTo L0

        Dim strSelChainNo As String
        Dim intPos As Long

        ' The result is set to "" first, so the function also returns "" when the error handler is
        ' reached.
        GetSelChainNo = ""

        If p_intPosNo = 1 Then
            strSelChainNo = ""
        ElseIf p_intPosNo = 2 Then
            strSelChainNo = Trim(ComboBox3.Text)
        Else
            strSelChainNo = ""
        End If
        If Trim(strSelChainNo) = "<所有>" Then
            strSelChainNo = ""
        Else
            intPos = InStr(strSelChainNo, "|")
            If intPos > 0 Then
                strSelChainNo = Mid(strSelChainNo, 1, intPos - 1)
            Else
                strSelChainNo = ""
            End If
        End If

        GetSelChainNo = strSelChainNo

        Exit Function
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Fills the depot tab. It sums seven quantity and value columns per DepotName from
    ''' TV_PosStockDubtView for the chain and date range, with an optional depot filter. Each
    ''' non-null sum is shown and added to a running total. A null sum shows as a space and is left
    ''' out of the total.
    ''' </summary>
    Private Sub RefreshPOSStock1()
        On Error GoTo L0

        Dim m_strDepot As String
        Dim strSelChainNo As String
        Dim m_lngListItem As Integer

        Dim m_dblSumCount As Double
        Dim m_dblSumVal As Double
        Dim m_dblSumInCount As Double
        Dim m_dblSumInValue As Double
        Dim m_dblSumXSCount As Double
        Dim m_dblSumXSValue As Double
        Dim m_dblSumXSLR As Double

        m_strDepot = Trim(ComboBox4.Text)

        ' A wait indicator covers the query. Both the normal exit and the error path close it, so
        ' it never stays open.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_dblSumCount = 0
        m_dblSumVal = 0
        m_dblSumInCount = 0
        m_dblSumInValue = 0
        m_dblSumXSCount = 0
        m_dblSumXSValue = 0
        m_dblSumXSLR = 0

        m_lngListItem = 0
        ' The selected row's index is saved before the list is cleared, and restored below only if
        ' the new list is long enough. For example, if row 5 was selected and the new list has 4
        ' rows, nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            m_lngListItem = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        Dim liitemx As ListViewItem
        Dim intLoop As Long
        Dim intLoopRows As Long
        strSelChainNo = Trim(GetSelChainNo(2))

        sqlstr = "Select DepotName,Sum(SumCount)As SCount,Sum(SumVal)As SValue,Sum(SumInCount)As SInCount,"
        sqlstr = sqlstr + "Sum(SumInValue)As SInValue,Sum(SumXSCount)As SXSCount,Sum(SumXSValue)As SXSValue,"
        sqlstr = sqlstr + "Sum(SumXSLR)As SXSLR From TV_PosStockDubtView Where Chain_No='" + Replace(Trim(strSelChainNo), "'", "''") + "'"
        ' Both date bounds are sent as text literals in the "yyyy-MM-dd HH:mm:ss" pattern, and
        ' both comparisons include their bound.
        sqlstr = sqlstr + " And Trade_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        sqlstr = sqlstr + " And Trade_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        ' An empty depot or "<所有>" adds no depot condition, so every depot of the chain is
        ' included.
        If Trim(m_strDepot) <> "" And Trim(m_strDepot) <> "<所有>" Then
            sqlstr = sqlstr + " And DepotName='" + Replace(m_strDepot, "'", "''") + "'"
        End If
        sqlstr = sqlstr + "Group By DepotName Order By DepotName ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intLoop = mds.Tables(0).Rows.Count
                If intLoop > 0 Then
                    intLoop = intLoop - 1
                    For intLoopRows = 0 To intLoop Step 1
                        liitemx = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("DepotName")) Then
                            liitemx.Text = mds.Tables(0).Rows(intLoopRows)("DepotName").ToString
                        Else
                            liitemx.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SCount").ToString))
                            ' The cell value is added to a Double by late-bound conversion. If the
                            ' value cannot be converted, the error jumps to L0 and the list keeps
                            ' only the rows added before it, with no total row.
                            m_dblSumCount = m_dblSumCount + mds.Tables(0).Rows(intLoopRows)("SCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SValue").ToString))
                            m_dblSumVal = m_dblSumVal + mds.Tables(0).Rows(intLoopRows)("SValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SInCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SInCount").ToString))
                            m_dblSumInCount = m_dblSumInCount + mds.Tables(0).Rows(intLoopRows)("SInCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SInValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SInValue").ToString))
                            m_dblSumInValue = m_dblSumInValue + mds.Tables(0).Rows(intLoopRows)("SInValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSCount").ToString))
                            m_dblSumXSCount = m_dblSumXSCount + mds.Tables(0).Rows(intLoopRows)("SXSCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSValue").ToString))
                            m_dblSumXSValue = m_dblSumXSValue + mds.Tables(0).Rows(intLoopRows)("SXSValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSLR")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSLR").ToString))
                            m_dblSumXSLR = m_dblSumXSLR + mds.Tables(0).Rows(intLoopRows)("SXSLR")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(liitemx)
                    Next

                    'Sum Total
                    liitemx = New ListViewItem
                    ' The total row is added only when the query returned at least one row. Its
                    ' "合计:" text is what Button3 checks to ignore this row. Its seven sums follow
                    ' the same column order as the data rows.
                    liitemx.Text = "合计:"
                    liitemx.SubItems.Add(Trim(m_dblSumCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumVal.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumInCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumInValue.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSValue.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSLR.ToString))
                    ListView1.Items.Add(liitemx)
                End If
            End If
            mds.Clear()
        End If

        ' Because the total row is included in Items.Count, the saved index can land on the total
        ' row.
        If ListView1.Items.Count > m_lngListItem Then
            ListView1.Items(m_lngListItem).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        ' On error the indicator is closed and the error cleared. The list keeps any rows already
        ' added.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Works like RefreshPOSStock1 but groups by Item_Type and DepotName and adds an optional item
    ''' type filter taken from ComboBox1. Rows are sorted by DepotName only, so the order of item
    ''' types within one depot is whatever the database returns.
    ''' </summary>
    Private Sub RefreshPOSStock2()
        On Error GoTo L0

        Dim m_strDepot As String
        Dim m_strType As String
        Dim strSelChainNo As String
        Dim m_lngListItem As Integer

        Dim m_dblSumCount As Double
        Dim m_dblSumVal As Double
        Dim m_dblSumInCount As Double
        Dim m_dblSumInValue As Double
        Dim m_dblSumXSCount As Double
        Dim m_dblSumXSValue As Double
        Dim m_dblSumXSLR As Double

        m_strDepot = Trim(ComboBox4.Text)
        m_strType = Trim(ComboBox1.Text)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_dblSumCount = 0
        m_dblSumVal = 0
        m_dblSumInCount = 0
        m_dblSumInValue = 0
        m_dblSumXSCount = 0
        m_dblSumXSValue = 0
        m_dblSumXSLR = 0

        m_lngListItem = 0
        If ListView2.SelectedItems.Count > 0 Then
            m_lngListItem = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        Dim liitemx As ListViewItem
        Dim intLoop As Long
        Dim intLoopRows As Long
        strSelChainNo = Trim(GetSelChainNo(2))

        sqlstr = "Select Item_Type,DepotName,Sum(SumCount)As SCount,Sum(SumVal)As SValue,Sum(SumInCount)As SInCount,"
        sqlstr = sqlstr + "Sum(SumInValue)As SInValue,Sum(SumXSCount)As SXSCount,Sum(SumXSValue)As SXSValue,"
        sqlstr = sqlstr + "Sum(SumXSLR)As SXSLR From TV_PosStockDubtView Where Chain_No='" + Replace(Trim(strSelChainNo), "'", "''") + "'"
        sqlstr = sqlstr + " And Trade_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        sqlstr = sqlstr + " And Trade_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        If Trim(m_strDepot) <> "" And Trim(m_strDepot) <> "<所有>" Then
            sqlstr = sqlstr + " And DepotName='" + Replace(m_strDepot, "'", "''") + "'"
        End If
        If Trim(m_strType) <> "" And Trim(m_strType) <> "<所有>" Then
            sqlstr = sqlstr + " And Item_Type='" + Replace(m_strType, "'", "''") + "'"
        End If
        ' Item type is the first column and depot the second, so the total row below puts a blank
        ' in the second cell to line its sums up with the data columns.
        sqlstr = sqlstr + "Group By Item_Type,DepotName Order By DepotName ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intLoop = mds.Tables(0).Rows.Count
                If intLoop > 0 Then
                    intLoop = intLoop - 1
                    For intLoopRows = 0 To intLoop Step 1
                        liitemx = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Type")) Then
                            liitemx.Text = mds.Tables(0).Rows(intLoopRows)("Item_Type").ToString
                        Else
                            liitemx.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("DepotName")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("DepotName").ToString))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SCount").ToString))
                            m_dblSumCount = m_dblSumCount + mds.Tables(0).Rows(intLoopRows)("SCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SValue").ToString))
                            m_dblSumVal = m_dblSumVal + mds.Tables(0).Rows(intLoopRows)("SValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SInCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SInCount").ToString))
                            m_dblSumInCount = m_dblSumInCount + mds.Tables(0).Rows(intLoopRows)("SInCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SInValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SInValue").ToString))
                            m_dblSumInValue = m_dblSumInValue + mds.Tables(0).Rows(intLoopRows)("SInValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSCount").ToString))
                            m_dblSumXSCount = m_dblSumXSCount + mds.Tables(0).Rows(intLoopRows)("SXSCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSValue").ToString))
                            m_dblSumXSValue = m_dblSumXSValue + mds.Tables(0).Rows(intLoopRows)("SXSValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("SXSLR")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("SXSLR").ToString))
                            m_dblSumXSLR = m_dblSumXSLR + mds.Tables(0).Rows(intLoopRows)("SXSLR")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        ListView2.Items.Add(liitemx)
                    Next

                    'Sum Total
                    liitemx = New ListViewItem
                    liitemx.Text = "合计:"
                    ' This blank cell sits under the depot column, which keeps the seven sums
                    ' under SCount through SXSLR.
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(Trim(m_dblSumCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumVal.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumInCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumInValue.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSCount.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSValue.ToString))
                    liitemx.SubItems.Add(Trim(m_dblSumXSLR.ToString))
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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the tab that is showing is reloaded. Other tabs keep their old rows until they are
        ' selected and refreshed. Index 0 is depots, 1 is item types, and any other index is the
        ' detail tab.
        If TabControl1.SelectedIndex = 0 Then
            RefreshPOSStock1()
        ElseIf TabControl1.SelectedIndex = 1 Then
            RefreshPOSStock2()
        Else
            RefreshPOSStock3()
        End If
    End Sub

    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        ' Button3 is enabled only while the detail tab is selected, so double-clicking opens a
        ' bill only from that tab.
        If Button3.Enabled = True Then
            Call Button3_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Opens the bill behind the selected detail row. SubItems(13) holds the bill type label and
    ''' SubItems(14) the bill number, because SubItems(0) is the row's own Text (the trade time).
    ''' The chain number comes from Tag. The total row is skipped, and so is any row whose list
    ''' number cannot be found.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0

        Dim strBillType As String
        Dim strBillNo As String
        Dim strChainNo As String
        Dim strListNo As String

        If ListView3.SelectedItems.Count < 1 Then
            MsgBox("请选择要查看的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Trim(ListView3.SelectedItems(0).Text) = "合计:" Then
            Exit Sub
        End If

        ' The label used here is the translated one from RefreshPOSStock3, such as "采购" for CG.
        ' GetBillListNo and the Select below depend on that exact text.
        strBillType = Trim(ListView3.SelectedItems(0).SubItems(13).Text)
        strChainNo = Trim(ListView3.SelectedItems(0).Tag)
        strBillNo = Trim(ListView3.SelectedItems(0).SubItems(14).Text)
        strListNo = Trim(GetBillListNo(strBillType, strBillNo, strChainNo))

        If strListNo = "" Then
            Exit Sub
        End If

        ' Purchases and purchase returns open their own edit forms as new=False and read-only. All
        ' other labels, including "销售", "销退" and any untranslated code, open frmBillReck.
        Select Case strBillType
            Case "采购"
                Dim mForm As New frmPosStockEditIn
                mForm.m_strListNo = strListNo
                mForm.m_blnNewFlag = False
                mForm.m_blnReadOnly = True
                mForm.ShowDialog()
                mForm.Dispose()
                mForm = Nothing
            Case "采退"
                Dim mForm As New frmPosStockEditTH
                mForm.m_strListNo = strListNo
                mForm.m_blnNewFlag = False
                mForm.m_blnReadOnly = True
                mForm.ShowDialog()
                mForm.Dispose()
                mForm = Nothing
            Case Else
                Dim mForm As New frmBillReck
                mForm.m_strListNo = strListNo
                mForm.ShowDialog()
                mForm.Dispose()
                mForm = Nothing
        End Select

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the list of the current tab to the print setup dialog, along with a title and a
    ''' subtitle holding the current time. The detail tab sets m_blnPageVerTypeFlg to True and the
    ''' summary tabs set it to False. Adding Now to a string turns the date into text in the current
    ''' culture's format.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim mForm As New frmListViewPrintSet
        If TabControl1.SelectedIndex = 0 Then
            mForm.m_objListView = ListView1
            mForm.m_strReportTitle = "仓库汇总统计表"
            mForm.m_strReportSubTitle = "打印时间:" + Now
            mForm.m_blnPageVerTypeFlg = False
        ElseIf TabControl1.SelectedIndex = 1 Then
            mForm.m_objListView = ListView2
            mForm.m_strReportTitle = "项目类型汇总统计表"
            mForm.m_strReportSubTitle = "打印时间:" + Now
            mForm.m_blnPageVerTypeFlg = False
        Else
            mForm.m_objListView = ListView3
            mForm.m_strReportTitle = "采购销售明细表"
            mForm.m_strReportSubTitle = "打印时间:" + Now
            mForm.m_blnPageVerTypeFlg = True
        End If
        mForm.ShowDialog()
        mForm.Dispose()
        mForm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the detail tab with one row per record from TV_StockDubtList. It filters by chain,
    ''' date range and optional depot, bill type and find key, and sorts by trade time, then item
    ''' number. Each row shows seventeen cells and keeps its chain number in Tag. The total row
    ''' shows the row count and four sums under their own columns.
    ''' </summary>
    Private Sub RefreshPOSStock3()
        On Error GoTo L0

        Dim m_strDepot As String
        Dim m_strFindKey As String
        Dim strSelChainNo As String
        Dim m_strType As String
        Dim m_lngListItem As Integer

        m_strDepot = Trim(ComboBox4.Text)
        m_strType = Trim(ComboBox2.Text)
        m_strFindKey = Trim(TextBox1.Text)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_lngListItem = 0
        If ListView3.SelectedItems.Count > 0 Then
            m_lngListItem = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()

        Dim liitemx As ListViewItem
        Dim intLoop As Long
        Dim intLoopRows As Long
        strSelChainNo = Trim(GetSelChainNo(2))

        Dim dtimetemp As Date
        Dim liSumValue As Double
        Dim liSumInCount As Double
        Dim liSumInValue As Double
        Dim liSumXSCount As Double
        Dim liSumXSValue As Double
        Dim strTemp As String
        Dim strChainNo As String

        liSumValue = 0
        liSumInCount = 0
        liSumInValue = 0
        liSumXSCount = 0
        liSumXSValue = 0

        sqlstr = "Select * From TV_StockDubtList Where Chain_No='" + Replace(Trim(strSelChainNo), "'", "''") + "'"
        sqlstr = sqlstr + " And Trade_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        sqlstr = sqlstr + " And Trade_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
        If Trim(m_strDepot) <> "" And Trim(m_strDepot) <> "<所有>" Then
            sqlstr = sqlstr + " And DepotName='" + Replace(m_strDepot, "'", "''") + "'"
        End If
        If Trim(m_strType) <> "" And Trim(m_strType) <> "<所有>" Then
            ' Each label from ComboBox2 maps to a Bill_Type code. "销售" matches both sales (XS) and
            ' sales returns (XT). A label not listed here adds no condition.
            Select Case m_strType
                Case "采购"
                    sqlstr = sqlstr + " And Bill_Type='CG'"
                Case "采退"
                    sqlstr = sqlstr + " And Bill_Type='CT'"
                Case "销售"
                    sqlstr = sqlstr + " And(Bill_Type='XS' Or Bill_Type='XT')"
            End Select
        End If
        If Trim(m_strFindKey) <> "" Then
            ' The find key matches either an exact Item_No or an Item_Name that contains it. For
            ' example, "ab'c" is sent as 'ab''c' and '%ab''c%'.
            sqlstr = sqlstr + " And (Item_No='" + Replace(m_strFindKey, "'", "''") + "' Or Item_Name Like '%" + Replace(m_strFindKey, "'", "''") + "%')"
        End If
        sqlstr = sqlstr + " Order By Trade_Time ASC,Item_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intLoop = mds.Tables(0).Rows.Count
                If intLoop > 0 Then
                    intLoop = intLoop - 1
                    For intLoopRows = 0 To intLoop Step 1
                        liitemx = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Trade_Time")) Then
                            dtimetemp = mds.Tables(0).Rows(intLoopRows)("Trade_Time")
                            ' The trade time is shown to the minute, although the query filtered
                            ' to the second.
                            liitemx.Text = Trim(dtimetemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            liitemx.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_No")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_No")))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Name")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Name")))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Type")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Type")))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Unite")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Unite")))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Price")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Price").ToString))
                            liSumValue = liSumValue + mds.Tables(0).Rows(intLoopRows)("Item_Price")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Count")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Count").ToString))
                            liSumInCount = liSumInCount + mds.Tables(0).Rows(intLoopRows)("Item_Count")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_Value")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_Value").ToString))
                            liSumInValue = liSumInValue + mds.Tables(0).Rows(intLoopRows)("Item_Value")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_XSCount")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_XSCount").ToString))
                            liSumXSCount = liSumXSCount + mds.Tables(0).Rows(intLoopRows)("Item_XSCount")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_XSRate")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_XSRate").ToString))
                        Else
                            ' A null rate shows as "100" instead of a blank.
                            liitemx.SubItems.Add("100")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Item_XSValue")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Item_XSValue").ToString))
                            liSumXSValue = liSumXSValue + mds.Tables(0).Rows(intLoopRows)("Item_XSValue")
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("UserName")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("UserName").ToString))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("DepotName")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("DepotName").ToString))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Bill_Type")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoopRows)("Bill_Type").ToString)
                            ' Bill codes become the labels used by the bill type filter and by
                            ' Button3. For example, CG becomes "采购". An unknown code is shown as
                            ' it is.
                            Select Case strTemp
                                Case "CG"
                                    strTemp = "采购"
                                Case "CT"
                                    strTemp = "采退"
                                Case "XS"
                                    strTemp = "销售"
                                Case "XT"
                                    strTemp = "销退"
                            End Select
                            liitemx.SubItems.Add(strTemp)
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Bill_No")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("Bill_No").ToString))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("PrintTemp")) Then
                            liitemx.SubItems.Add(Trim(mds.Tables(0).Rows(intLoopRows)("PrintTemp").ToString))
                        Else
                            liitemx.SubItems.Add(" ")
                        End If

                        '增加客户编号名称显示
                        strTemp = ""
                        ' The customer cell is "No|Name". With only a number it shows "No"; with
                        ' only a name it shows "|Name". When both are null it is empty text.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Comp_No")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoopRows)("Comp_No"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Comp_Name")) Then
                            strTemp = strTemp + "|" + Trim(mds.Tables(0).Rows(intLoopRows)("Comp_Name"))
                        End If
                        ' When both values are present but blank, the text is just "|", and it is
                        ' replaced by a space.
                        If Trim(strTemp) = "|" Then
                            strTemp = " "
                        End If
                        liitemx.SubItems.Add(strTemp)

                        '隐藏记录账套号
                        If Not IsDBNull(mds.Tables(0).Rows(intLoopRows)("Chain_No")) Then
                            ' The chain number is stored in Tag rather than shown in a column.
                            ' Button3 reads it from there to look up the bill.
                            strChainNo = Trim(mds.Tables(0).Rows(intLoopRows)("Chain_No"))
                        Else
                            strChainNo = ""
                        End If
                        liitemx.Tag = Trim(strChainNo)

                        ListView3.Items.Add(liitemx)
                    Next

                    'Sum Total
                    liitemx = New ListViewItem
                    liitemx.Text = "合计:"
                    ' intLoop was reduced by one before the loop, so adding one back gives the row
                    ' count. For example, 12 rows give intLoop = 11 and show "12 条".
                    liitemx.SubItems.Add(Trim((intLoop + 1).ToString) + " 条")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    ' The sixteen cells after the label line the sums up with columns 6, 7, 8 and
                    ' 10, which are Item_Count, Item_Value, Item_XSCount and Item_XSValue. The
                    ' other cells are blanks that keep the positions.
                    liitemx.SubItems.Add(Trim(liSumInCount.ToString))
                    liitemx.SubItems.Add(Trim(liSumInValue.ToString))
                    liitemx.SubItems.Add(Trim(liSumXSCount.ToString))
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(Trim(liSumXSValue.ToString))
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    liitemx.SubItems.Add(" ")
                    ListView3.Items.Add(liitemx)
                End If
            End If
            mds.Clear()
        End If

        ' This uses the same index-based reselection as the other tabs. After a refresh, a
        ' different record may sit at that index.
        If ListView3.Items.Count > m_lngListItem Then
            ListView3.Items(m_lngListItem).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error GoTo L0

        ' Enables only the filters each tab's query reads. The depot tab uses only depot and
        ' dates. The item type tab adds ComboBox1. The detail tab adds bill type, the find key and
        ' Button3. Changing tabs does not reload data; Button1 does.
        If TabControl1.SelectedIndex = 0 Then
            ComboBox1.Enabled = False
            TextBox1.Enabled = False
            ComboBox2.Enabled = False
            Button3.Enabled = False
        ElseIf TabControl1.SelectedIndex = 1 Then
            ComboBox1.Enabled = True
            TextBox1.Enabled = False
            ComboBox2.Enabled = False
            Button3.Enabled = False
        Else
            ComboBox1.Enabled = True
            TextBox1.Enabled = True
            ComboBox2.Enabled = True
            Button3.Enabled = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Finds the List_No of a bill from its type label, bill number and chain number. "采购" and "采退"
    ''' are looked up in Pos_Stock_Bill and every other label in Bill_Main. The first returned row
    ''' is used. No row, a null value or an error all give "".
    ''' </summary>
    Private Function GetBillListNo(ByVal p_strBillType As String, ByVal p_strBillNo As String, ByVal p_strChainNo As String) As String
        On Error GoTo L0

        Dim xGetInfo As String
        xGetInfo = ""

        p_strBillType = Trim(p_strBillType)
        If p_strBillType = "采购" Then
            sqlstr = "Select List_No From Pos_Stock_Bill Where Chain_No='" + Replace(Trim(p_strChainNo), "'", "''") + "' And Bill_No='" + Replace(Trim(p_strBillNo), "'", "''") + "'"
        ElseIf p_strBillType = "采退" Then
            sqlstr = "Select List_No From Pos_Stock_Bill Where Chain_No='" + Replace(Trim(p_strChainNo), "'", "''") + "' And Bill_No='" + Replace(Trim(p_strBillNo), "'", "''") + "'"
        Else
            sqlstr = "Select List_No From Bill_Main Where Chain_No='" + Replace(Trim(p_strChainNo), "'", "''") + "' And Bill_No='" + Replace(Trim(p_strBillNo), "'", "''") + "'"
        End If

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("List_No")) Then
                        xGetInfo = Trim(mds.Tables(0).Rows(0)("List_No").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If

        GetBillListNo = xGetInfo

        Exit Function
L0:
        Err.Clear()
        ' The error path returns whatever was found before the error, usually "", so the caller in
        ' Button3 simply stops.
        GetBillListNo = xGetInfo
    End Function
End Class
