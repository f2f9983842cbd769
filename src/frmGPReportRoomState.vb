''' <summary>
''' Shows a live room-state report for one branch or for all branches. On load it fills the branch
''' combo box with the current branch first and the other branches after it. When the data-source
''' setting is 0 it builds the report at once; otherwise the query button builds it. RefreshReport
''' reads the rooms sorted by state, type and room number and writes grouped rows into ListView1: a
''' highlighted state header, a header for each type, and wrapped lines of room numbers, with each
''' header's count written back by index once its group ends. InitBasic and RefreshReport share
''' sqlstr and mds, and each clears the dataset after reading it.
''' </summary>
Public Class frmGPReportRoomState
    ''' <summary>
    ''' 加载参数设置
    ''' </summary>
    Private Sub frmGPReportRoomState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        Call InitBasic()
        ' The combo box can change branch only when both the all-chain flag and the
        ' report-can-select flag are set; otherwise it stays on the current branch that InitBasic
        ' put in it.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                Me.ComboBox1.Enabled = True
            Else
                Me.ComboBox1.Enabled = False
            End If
        Else
            Me.ComboBox1.Enabled = False
        End If
        ' InitBasic must run before this, because RefreshReport takes the branch number from the
        ' combo box text.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub
    Private Sub ReSizeForm()
        ' Fixed pixel margins keep the group boxes and list view inside the form; the second group
        ' box fills the height below its top edge.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Errors here are not reported: the wait display is closed and the combo box keeps
        ' whatever entries were added before the failure.
        On Error GoTo L0
        Dim lngRecordNum As Long
        Dim strValue As String
        Dim lngI As Long

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ' Each entry has the form "number|name". RefreshReport splits on the first "|" to get the
        ' branch number, so this shape must be kept.
        strValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox1.Items.Add(strValue)
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is left out because it is already the first entry. Quotes are doubled
        ' so that an apostrophe in the branch number stays inside the SQL literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecordNum = mds.Tables(0).Rows.Count
                If lngRecordNum > 0 Then
                    lngRecordNum = lngRecordNum - 1
                    For lngI = 0 To lngRecordNum
                        ' A null number or name becomes an empty side, so an entry may read
                        ' "|name" or "number|".
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemNo")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngI).Item("ItemNo").ToString)
                        Else
                            strValue = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("ItemText")) = False Then
                            strValue = strValue & "|" & Trim(mds.Tables(0).Rows(lngI).Item("ItemText").ToString)
                        Else
                            strValue = strValue & "|"
                        End If
                        Me.ComboBox1.Items.Add(strValue)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Setting Text selects the current branch even when the query returned no other branches.
        strValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox1.Text = strValue
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        ' Any failure closes the wait display and shows the error. The list keeps whatever rows were built before
        ' the error.
        On Error GoTo L0
        Dim lngTotalRoomNum As Integer    '当前时间控制的总房数
        Dim dblRoomNum As Double            '分类房数
        Dim intRoomNum As Integer
        Dim strTemp As String
        Dim lngRecordNum As Long
        Dim lngI As Long
        Dim strValue As String
        Dim strLastValue As String
        Dim m_objItem As System.Windows.Forms.ListViewItem
        Dim intLastIndex As Integer
        Dim intCurrentIndex As Integer
        Dim intThisTotalNum As Integer
        Dim strSel As String
        Dim intSelValue As Integer
        Dim strTotalValue As String
        Dim strLastTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is saved before the list is cleared and restored at the end, so a
        ' refresh keeps the user's place when the new list is long enough. With no selection, the
        ' first row is selected.
        intSelValue = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelValue = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        '获取查询分店
        strValue = Trim(Me.ComboBox1.Text)
        ' Text before the first "|" is the branch number. Text with no "|" becomes empty. Both an
        ' empty value and "<所有>" leave the query without a Where clause, so the rooms of every
        ' branch are read.
        If strValue <> "<所有>" Then
            lngRecordNum = InStr(strValue, "|")
            If lngRecordNum > 0 Then
                strValue = Mid(strValue, 1, lngRecordNum - 1)
            Else
                strValue = "" '用此特殊字串返回所有分店的信息
            End If
        End If

        sqlstr = "Select Room_No,Room_Floor,Type_Name,State_No,State_Name From QUAVOTIX_Room_Inform"
        If Trim(strValue) <> "" And Trim(strValue) <> "<所有>" Then
            sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(strValue), "'", "''") & "'"
        End If
        ' The grouping below depends on this order. All rows of one state, and within it one type,
        ' must be adjacent, or a state or type would appear as several separate groups.
        sqlstr = sqlstr & " Order By State_Name ASC,Type_Name ASC,Room_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        ' Room-number lines are indented by these eight spaces beneath their type header.
        strSel = Space(8)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecordNum = mds.Tables(0).Rows.Count
                ' This total counts every room read across all states and is the denominator of
                ' each state's percentage.
                lngTotalRoomNum = lngRecordNum    '可订总房数
                If lngRecordNum > 0 Then
                    lngRecordNum = lngRecordNum - 1
                    ' The first row only seeds the previous state and type and creates the first
                    ' two headers. The loop then starts again at row 0, finds the same state and
                    ' type, and counts that row normally. Since the list was cleared, the first
                    ' state header sits at index 0, which is why intLastIndex starts at 0.
                    lngI = 0
                    If IsDBNull(mds.Tables(0).Rows(lngI).Item("State_Name")) = False Then
                        strValue = mds.Tables(0).Rows(lngI).Item("State_Name")
                    Else
                        strValue = ""
                    End If
                    strLastValue = strValue
                    m_objItem = New System.Windows.Forms.ListViewItem
                    m_objItem.BackColor = Color.NavajoWhite
                    m_objItem.Text = Trim(strLastValue)
                    ListView1.Items.Add(m_objItem)

                    If IsDBNull(mds.Tables(0).Rows(lngI).Item("Type_Name")) = False Then
                        strTemp = mds.Tables(0).Rows(lngI).Item("Type_Name")
                    Else
                        strTemp = ""
                    End If
                    strLastTemp = strTemp
                    m_objItem = New System.Windows.Forms.ListViewItem
                    ' This header text is a placeholder. It is replaced with the indented type
                    ' name and its count when the type or state changes, or when the loop ends.
                    m_objItem.Text = Trim(strTemp) & ":"
                    ListView1.Items.Add(m_objItem)
                    intCurrentIndex = m_objItem.Index
                    intLastIndex = 0
                    intRoomNum = 0
                    intThisTotalNum = 0
                    strTotalValue = ""
                    For lngI = 0 To lngRecordNum
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("State_Name")) = False Then
                            strValue = mds.Tables(0).Rows(lngI).Item("State_Name")
                        Else
                            strValue = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Type_Name")) = False Then
                            strTemp = mds.Tables(0).Rows(lngI).Item("Type_Name")
                        Else
                            strTemp = ""
                        End If
                        ' intRoomNum counts the rows in the current state and intThisTotalNum the
                        ' rows in the current type, including rows whose room number is null.
                        If strLastValue = strValue Then
                            '与前相同
                            If strLastTemp <> strTemp Then
                                m_objItem = New System.Windows.Forms.ListViewItem
                                m_objItem.Text = strSel & strTotalValue
                                ListView1.Items.Add(m_objItem)
                                strTotalValue = ""
                                If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) = False Then
                                    strTotalValue = strTotalValue & mds.Tables(0).Rows(lngI).Item("Room_No") & ", "
                                End If
                                ListView1.Items(intCurrentIndex).Text = "    " & strLastTemp & ": " & Trim(Str(intThisTotalNum)) & " 间"
                                strLastTemp = strTemp
                                m_objItem = New System.Windows.Forms.ListViewItem
                                m_objItem.Text = "    " & strLastTemp & ":"
                                ListView1.Items.Add(m_objItem)
                                intCurrentIndex = m_objItem.Index
                                intThisTotalNum = 1
                            Else
                                ' The length is checked before appending, so a line can pass 90
                                ' characters by one entry. With five-character entries such as
                                ' "101, ", 18 rooms make 90 characters, the 19th makes 95, and the
                                ' 20th starts a new line, so each line holds 19 rooms.
                                If strTotalValue.Length > 90 Then
                                    m_objItem = New System.Windows.Forms.ListViewItem
                                    m_objItem.Text = strSel & strTotalValue
                                    ListView1.Items.Add(m_objItem)
                                    strTotalValue = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) = False Then
                                    strTotalValue = strTotalValue & mds.Tables(0).Rows(lngI).Item("Room_No") & ", "
                                End If
                                intThisTotalNum = intThisTotalNum + 1
                            End If
                            intRoomNum = intRoomNum + 1
                        Else
                            '汇总入账户
                            m_objItem = New System.Windows.Forms.ListViewItem
                            m_objItem.Text = strSel & strTotalValue
                            ListView1.Items.Add(m_objItem)
                            '修改统计数据
                            If lngTotalRoomNum = 0 Then
                                dblRoomNum = 0
                            Else
                                ' Share of the rooms read, rounded to 2 places. For example, 3
                                ' of 12 rooms give 25. Str puts a leading space before positive
                                ' numbers, hence the Trim.
                                dblRoomNum = Math.Round((intRoomNum * 100) / lngTotalRoomNum, 2)
                            End If
                            ListView1.Items(intLastIndex).Text = strLastValue & ": " & Trim(Str(intRoomNum)) & " 间,总房数的 " & Trim(Str(dblRoomNum)) & "%"
                            ListView1.Items(intCurrentIndex).Text = "    " & strLastTemp & ": " & Trim(Str(intThisTotalNum)) & " 间"
                            strTotalValue = ""
                            intRoomNum = 0
                            intThisTotalNum = 0
                            strLastValue = strValue
                            m_objItem = New System.Windows.Forms.ListViewItem
                            m_objItem.Text = strValue
                            m_objItem.BackColor = Color.NavajoWhite
                            ListView1.Items.Add(m_objItem)
                            intLastIndex = m_objItem.Index
                            strLastTemp = strTemp
                            m_objItem = New System.Windows.Forms.ListViewItem
                            m_objItem.Text = Trim(strLastTemp) & ":"
                            ListView1.Items.Add(m_objItem)
                            intCurrentIndex = m_objItem.Index
                            intThisTotalNum = intThisTotalNum + 1
                            If IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) = False Then
                                strTotalValue = mds.Tables(0).Rows(lngI).Item("Room_No") & ", "
                            Else
                                strTotalValue = ", "
                            End If
                            intRoomNum = intRoomNum + 1
                        End If
                    Next
                    ' After the loop the last state and type groups are still open, so their
                    ' headers are completed here and the remaining room numbers become the final
                    ' line.
                    If lngTotalRoomNum = 0 Then
                        dblRoomNum = 0
                    Else
                        dblRoomNum = Math.Round((intRoomNum * 100) / lngTotalRoomNum, 2)
                    End If
                    ListView1.Items(intLastIndex).Text = strLastValue & ": " & Trim(Str(intRoomNum)) & " 间,总房数的 " & Trim(Str(dblRoomNum)) & "%"
                    ListView1.Items(intCurrentIndex).Text = "    " & strLastTemp & ": " & Trim(Str(intThisTotalNum)) & " 间"
                    m_objItem = New System.Windows.Forms.ListViewItem
                    m_objItem.Text = strSel & strTotalValue
                    ListView1.Items.Add(m_objItem)
                End If
            End If
            mds.Clear()
        End If

        If ListView1.Items.Count > intSelValue Then
            ListView1.Items(intSelValue).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印报表
        Dim m_objFrm As frmListViewPrintSet

        ' The dialog receives the list view itself, so it prints the rows as currently shown. The
        ' subtitle uses the current combo box text, which can differ from the branch of the last
        ' refresh if the selection changed without a new query.
        m_objFrm = New frmListViewPrintSet
        m_objFrm.m_objListView = Me.ListView1
        m_objFrm.m_strReportTitle = "分店实时房态统计"
        m_objFrm.m_strReportSubTitle = "分店:" & Trim(Me.ComboBox1.Text)
        m_objFrm.ShowDialog()
        ' ShowDialog is modal, so the dialog is disposed only after the user closes it.
        m_objFrm.Dispose()
        m_objFrm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the report for the branch now shown in the combo box, using the same path as the
    ''' load-time refresh.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '查询
        Call RefreshReport()
    End Sub
End Class
