''' <summary>
''' Shows the room types and prices of one chain branch and, for the selected type, its price cases,
''' which are read from the QUAVOTIX_Room_Type and QUAVOTIX_Room_Price_Case tables. On load,
''' InitBasic fills the branch combo box with "No|Name" entries, and RefreshReport then loads the
''' type list for the branch whose number comes before "|". RefreshReport ends by calling
''' RefreshRoomPriceCaseItem, so the case list always follows the current type selection. Changing
''' the branch, changing the selected type or clicking Button1 runs the same chain again. The SQL
''' text and the result set pass through the shared sqlstr and mds variables, which each method
''' overwrites and clears.
''' </summary>
Public Class frmGPRoomTypePriceCase

    Private Sub frmGPRoomTypePriceCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '窗体载入
        Call SetFormIcon(Me)   '设置窗体图标
        Call InitBasic()
        ' The branch selector is enabled only when both m_blnIsAllChain and m_blnReportCanSelChain
        ' are True, so a user without both flags stays on the current branch that InitBasic set.
        If mdlPublic.main_ParamList.m_blnIsAllChain = True Then
            If mdlPublic.main_ParamList.m_blnReportCanSelChain = True Then
                Me.ComboBox1.Enabled = True
            Else
                Me.ComboBox1.Enabled = False
            End If
        Else
            Me.ComboBox1.Enabled = False
        End If
        Call RefreshReport(False)
    End Sub

    ''' <summary>
    ''' The current branch goes in first and the query then adds every other branch, so the current
    ''' branch is always the first entry and is never listed twice. Each entry is "ItemNo|ItemText",
    ''' and a null field leaves that side empty, for example "|Name". Any error closes the wait
    ''' indicator and is cleared without a message, which can leave the list partly filled.
    ''' </summary>
    Private Sub InitBasic()
        '------------------------------------------------------------------------------------------
        '过程:初始化基本信息
        '说明:初始化基本信息
        '------------------------------------------------------------------------------------------
        On Error GoTo L0
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Me.ComboBox1.Items.Clear()
        Dim curI As Long
        Dim curCount As Long
        Dim strT As String = Trim(mdlPublic.main_ParamList.m_strSelChainNo) + "|" + Trim(mdlPublic.main_ParamList.m_strSelChainName)
        Me.ComboBox1.Items.Add(strT)
        sqlstr = "Select 1 As IdTemp,'" + "分店名称" + "' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Doubling single quotes keeps a branch number that contains ' inside the SQL string
        ' literal.
        sqlstr = sqlstr + " Where Chain_No<>'" + Replace(Trim(mdlPublic.main_ParamList.m_strSelChainNo), "'", "''") + "'"
        mds = GetDateSet(sqlstr, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                curCount = mds.Tables(0).Rows.Count
                If curCount > 0 Then
                    ' Rows.Count is turned into the last index because the For loop includes its
                    ' upper bound.
                    curCount = curCount - 1
                    For curI = 0 To curCount
                        If IsDBNull(mds.Tables(0).Rows(curI)("ItemNo")) = False Then
                            strT = Trim(mds.Tables(0).Rows(curI)("ItemNo").ToString)
                        Else
                            strT = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("ItemText")) = False Then
                            strT = strT + "|" + Trim(mds.Tables(0).Rows(curI)("ItemText").ToString)
                        Else
                            strT = strT + "|"
                        End If
                        Me.ComboBox1.Items.Add(strT)
                    Next curI
                End If
            End If
            mds.Clear()
        End If
        ' Setting the text to the same "No|Name" string makes the current branch the visible
        ' choice, which RefreshReport then parses.
        strT = Trim(mdlPublic.main_ParamList.m_strSelChainNo) + "|" + Trim(mdlPublic.main_ParamList.m_strSelChainName)
        Me.ComboBox1.Text = strT   '当前分店
        Call Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads the room types of the chosen branch into ListView1 and tries to keep the previously
    ''' selected row index. The p_blnKey flag is passed unchanged as the second argument of
    ''' GetDateSet. Whether the load succeeds or fails, it finishes by reloading the case list
    ''' without the flag, and a failure is also shown in a message box.
    ''' </summary>
    Private Sub RefreshReport(ByVal p_blnKey As Boolean)
        '------------------------------------------------------------------------------------------
        '过程:刷新应用报表
        '参数:Boolean
        '说明:刷新应用报表
        '------------------------------------------------------------------------------------------
        On Error GoTo L0
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim curIndex As Integer
        curIndex = 0
        ' The selected index is saved before Clear, because clearing removes the selection.
        If Me.ListView1.SelectedItems.Count > 0 Then
            curIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        Dim curItem As System.Windows.Forms.ListViewItem
        Dim curCount As Long
        Dim curI As Long
        Dim m_chainNo As String
        m_chainNo = Trim(Me.ComboBox1.Text)
        ' The branch number is the text before the first "|". For example, "A01|East" gives "A01".
        ' Text without "|" gives an empty number, and "<所有>" is used as it stands.
        If m_chainNo <> "<所有>" Then
            curCount = InStr(m_chainNo, "|")
            If curCount > 0 Then
                m_chainNo = Mid(m_chainNo, 1, curCount - 1)
            Else
                m_chainNo = ""
            End If
        End If
        sqlstr = "Select Chain_No,Type_Name,Room_Price From QUAVOTIX_Room_Type Where Chain_No='" + Replace(m_chainNo, "'", "''") + "'"
        sqlstr = sqlstr + " Order By Chain_No,Type_Name ASC"
        mds = GetDateSet(sqlstr, p_blnKey)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                curCount = mds.Tables(0).Rows.Count
                If curCount > 0 Then
                    curCount = curCount - 1
                    For curI = 0 To curCount
                        curItem = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(curI)("Type_Name")) = False Then
                            ' Column one shows the type name and column two shows the trimmed
                            ' price. The Tag keeps the row's Chain_No, which
                            ' RefreshRoomPriceCaseItem reads back to query that type's cases.
                            curItem.Text = mds.Tables(0).Rows(curI)("Type_Name")
                        Else
                            curItem.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Room_Price")) = False Then
                            curItem.SubItems.Add(Trim(mds.Tables(0).Rows(curI)("Room_Price").ToString))
                        Else
                            ' A null price is shown as a single space.
                            curItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Chain_No")) = False Then
                            curItem.Tag = mds.Tables(0).Rows(curI)("Chain_No")
                        Else
                            curItem.Tag = ""
                        End If
                        Me.ListView1.Items.Add(curItem)
                    Next curI
                End If
            End If
            mds.Clear()
        End If
        ' The old index is selected again only if the new list is long enough. For example, index
        ' 3 with a new list of 2 rows leaves nothing selected. With no earlier selection, the
        ' index stays 0, so the first row is selected.
        If Me.ListView1.Items.Count > curIndex Then
            Me.ListView1.Items(curIndex).Selected = True
        End If
        Call Me.UcWaiterFor1.CloseWaitFor()
        Call RefreshRoomPriceCaseItem(False)
        Exit Sub
L0:
        Call Me.UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Call RefreshRoomPriceCaseItem(False)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        '切换分店
        Call RefreshReport(True)
    End Sub

    ''' <summary>
    ''' Fills ListView1 with the same query and layout as RefreshReport, but it does not reload the
    ''' case list and it clears errors without showing them.
    ''' </summary>
    Private Sub RefreshRoomPriceCase(ByVal p_blnKey As Boolean)
        '------------------------------------------------------------------------------------------
        '过程:应用报表
        '参数:Boolean
        '说明:应用报表
        '------------------------------------------------------------------------------------------
        On Error GoTo L0
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim curIndex As Integer
        curIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            curIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        Dim curItem As System.Windows.Forms.ListViewItem
        Dim curCount As Long
        Dim curI As Long
        Dim m_chainNo As String
        m_chainNo = Trim(Me.ComboBox1.Text)
        If m_chainNo <> "<所有>" Then
            curCount = InStr(m_chainNo, "|")
            If curCount > 0 Then
                m_chainNo = Mid(m_chainNo, 1, curCount - 1)
            Else
                m_chainNo = ""
            End If
        End If
        sqlstr = "Select Chain_No,Type_Name,Room_Price From QUAVOTIX_Room_Type Where Chain_No='" + Replace(m_chainNo, "'", "''") + "'"
        sqlstr = sqlstr + " Order By Chain_No,Type_Name ASC"
        mds = GetDateSet(sqlstr, p_blnKey)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                curCount = mds.Tables(0).Rows.Count
                If curCount > 0 Then
                    curCount = curCount - 1
                    For curI = 0 To curCount
                        curItem = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(curI)("Type_Name")) = False Then
                            curItem.Text = mds.Tables(0).Rows(curI)("Type_Name")
                        Else
                            curItem.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Room_Price")) = False Then
                            curItem.SubItems.Add(Trim(mds.Tables(0).Rows(curI)("Room_Price").ToString))
                        Else
                            curItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Chain_No")) = False Then
                            curItem.Tag = mds.Tables(0).Rows(curI)("Chain_No")
                        Else
                            curItem.Tag = ""
                        End If
                        Me.ListView1.Items.Add(curItem)
                    Next curI
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView1.Items.Count > curIndex Then
            Me.ListView1.Items(curIndex).Selected = True
        End If
        Call Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Clears ListView2 and refills it with the price cases that match the Chain_No in the selected
    ''' type's Tag and the type's name, ordered by WeekDay and then Case_Day. Each row shows, in
    ''' order, a day label, the price, the Enabled mark, the DoFlag state, the CaseFlag mark and the
    ''' remarks. The ListNo goes in the Tag.
    ''' </summary>
    Private Sub RefreshRoomPriceCaseItem(ByVal p_blnKey As Boolean)
        '------------------------------------------------------------------------------------------
        '过程:应用报表
        '参数:Boolean
        '说明:应用报表
        '------------------------------------------------------------------------------------------
        On Error GoTo L1
        Dim curIndex As Integer
        Dim dateT As Date
        Dim moneyT As Double
        Dim intT As Integer
        Dim strT As String
        curIndex = 0
        ' The case list's selected index is saved so the same position can be selected again after
        ' the reload.
        If Me.ListView2.SelectedItems.Count > 0 Then
            curIndex = Me.ListView2.SelectedItems(0).Index
        End If
        Me.ListView2.Items.Clear()
        ' Both checks come after Clear, so with no types or no selected type the case list is left
        ' empty.
        If Me.ListView1.Items.Count < 1 Then
            Exit Sub
        End If
        If Me.ListView1.SelectedItems.Count < 1 Then
            Exit Sub
        End If    '没有选中项
        Dim m_typeName As String
        Dim m_chainNo As String   '分店
        m_typeName = Trim(Me.ListView1.SelectedItems(0).Text)  '客房类型
        m_chainNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        sqlstr = "SELECT * FROM QUAVOTIX_Room_Price_Case Where Chain_No='" + Replace(m_chainNo, "'", "''") + "' And Type_Name='" + Replace(m_typeName, "'", "''") + "'"
        sqlstr = sqlstr + " Order By WeekDay,Case_Day Asc"
        mds = GetDateSet(sqlstr, p_blnKey)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                Dim curI As Long
                Dim curCount As Long
                Dim curItem As System.Windows.Forms.ListViewItem
                curCount = mds.Tables(0).Rows.Count
                If curCount > 0 Then
                    curCount = curCount - 1
                    For curI = 0 To curCount
                        If IsDBNull(mds.Tables(0).Rows(curI)("Case_Day")) = False Then
                            dateT = mds.Tables(0).Rows(curI)("Case_Day")
                        Else
                            ' A null Case_Day falls back to a fixed date, which shows as "01月01日"
                            ' when the row has no weekday.
                            dateT = CDate("2001-01-01")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("WeekDay")) = False Then
                            intT = mds.Tables(0).Rows(curI)("WeekDay")
                        Else
                            intT = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Case_Price")) = False Then
                            moneyT = mds.Tables(0).Rows(curI)("Case_Price")
                        Else
                            ' A null WeekDay counts as 0, which means the row is shown by date,
                            ' and a null Case_Price is shown as 0.
                            moneyT = 0
                        End If
                        ' A positive WeekDay marks a weekly case: 1 shows 周日, 2 shows 周一 and so on
                        ' up to 7, which shows 周六, and any value above 7 keeps "未知". Otherwise the
                        ' row is a dated case, shown as a two-digit month and day, so the fifth of
                        ' March reads "03月05日".
                        If intT > 0 Then
                            strT = "未知"
                            Select Case intT
                                Case 1
                                    strT = "周日"
                                Case 2
                                    strT = "周一"
                                Case 3
                                    strT = "周二"
                                Case 4
                                    strT = "周三"
                                Case 5
                                    strT = "周四"
                                Case 6
                                    strT = "周五"
                                Case 7
                                    strT = "周六"
                            End Select
                        Else
                            strT = dateT.Month.ToString("00") + "月" + dateT.Day.ToString("00") + "日"
                        End If
                        curItem = New System.Windows.Forms.ListViewItem
                        curItem.Text = strT
                        curItem.SubItems.Add(moneyT.ToString)
                        If IsDBNull(mds.Tables(0).Rows(curI)("Enabled")) = False Then
                            ' Enabled, DoFlag and CaseFlag are all treated the same way: a value
                            ' above 0 is on, and 0, a negative value or null is off. DoFlag shows
                            ' 应用 or 正常, and the other two show √ or X.
                            If mds.Tables(0).Rows(curI)("Enabled") > 0 Then
                                curItem.SubItems.Add("√")
                            Else
                                curItem.SubItems.Add("X")
                            End If
                        Else
                            curItem.SubItems.Add("X")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("DoFlag")) = False Then
                            If mds.Tables(0).Rows(curI)("DoFlag") > 0 Then
                                curItem.SubItems.Add("应用")
                            Else
                                curItem.SubItems.Add("正常")
                            End If
                        Else
                            curItem.SubItems.Add("正常")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("CaseFlag")) = False Then
                            If mds.Tables(0).Rows(curI)("CaseFlag") > 0 Then
                                curItem.SubItems.Add("√")
                            Else
                                curItem.SubItems.Add("X")
                            End If
                        Else
                            curItem.SubItems.Add("X")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(curI)("Remarks")) = False Then
                            curItem.SubItems.Add(mds.Tables(0).Rows(curI)("Remarks"))
                        Else
                            curItem.SubItems.Add(" ")
                        End If
                        ' ListNo is kept as trimmed text in the Tag, and a null ListNo becomes
                        ' "0".
                        If IsDBNull(mds.Tables(0).Rows(curI)("ListNo")) = False Then
                            curItem.Tag = Trim(mds.Tables(0).Rows(curI)("ListNo").ToString)
                        Else
                            curItem.Tag = "0"
                        End If
                        Me.ListView2.Items.Add(curItem)
                    Next curI
                End If
            End If
            mds.Clear()
        End If
        ' As in RefreshReport, the old index is selected again only when the new list still has
        ' that many rows.
        If Me.ListView2.Items.Count > curIndex Then
            Me.ListView2.Items(curIndex).Selected = True
        End If
        Exit Sub
' Errors are reported to the user. Rows already added stay in the list.
L1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each change of the type selection reloads the case list, passing True as the GetDateSet
    ''' flag.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        '选择改变
        Call RefreshRoomPriceCaseItem(True)
    End Sub

    ''' <summary>
    ''' The query button reloads the cases for the type that is already selected, and it does not
    ''' reload the type list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '查询
        Call RefreshRoomPriceCaseItem(True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '关闭
        Call Me.Close()
    End Sub
End Class
