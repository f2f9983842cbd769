' Shows a two-level item catalogue. A branch selector (ComboBox3) filters the item types in
' ListView2, and the items of the selected type, with prices, flags and stock limits, fill
' ListView1. Every refresh flows from branch to types to items: Load fills the branches and then
' calls RefreshItemType, which ends by calling RefreshItemList. GetSelChainNo reads the selections
' back, parsing the branch number from the combo text and, when asked, caching the selected type
' in two fields. Add and edit open frmItemListEdit modally and reload only on a reported update,
' while delete runs its SQL directly; each query overwrites the shared sqlstr and mds.
Option Explicit On

Public Class frmItemList
    '首次引用属性
    Private m_blnIsFristRef As Boolean
    '选择的项目类型名称
    Private m_strSelItemTypeName As String
    ''' <summary>
    ''' Holds the Tag (List_No text) of the type selected in ListView2, cached by
    ''' GetSelChainNo(True) and empty when no type is selected; the add, edit and delete handlers
    ''' read this field rather than the list itself.
    ''' </summary>
    Private m_strSelItemTypeNo As String


    '按键事件处理
    Private Sub frmItemList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as Button4.
        If (e.KeyCode = Keys.Escape) Then Button4_Click(sender, e)
    End Sub

    '窗体载入事件
    Private Sub frmItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗体图标
        mdlPublic.SetFormIcon(Me)
        ' Set before any control is filled so the SelectedIndexChanged handlers of ComboBox3 and
        ' ListView2 skip their own refreshes while InitBasic sets the combo text and
        ' RefreshItemType selects a type; RefreshItemType is then called once explicitly.
        m_blnIsFristRef = True
        '初始化基本信息
        Call InitBasic()
        '刷新项目类型信息
        Call RefreshItemType()
        ' Unless the all-branch parameter is set, the selector stays fixed on the current branch,
        ' so every type query is filtered to that branch.
        If main_ParamList.m_blnIsAllChain Then
            Me.ComboBox3.Enabled = True
        Else
            Me.ComboBox3.Enabled = False
        End If

        ' Cleared last; from here on, user selections in either control trigger refreshes.
        m_blnIsFristRef = False
    End Sub

    '初始化基本信息
    Private Sub InitBasic()
        ' Any runtime error jumps to ERR_PROC and is discarded, leaving the combo with whatever
        ' entries were added before the failure.
        On Error GoTo ERR_PROC

        Dim lngCnt As Long
        Dim lngLoop As Long
        Dim strType As String
        Dim strItemText As String

        Me.ComboBox3.Items.Clear()
        ' Entry order is fixed: "<所有>" first (no branch filter), then the current branch, then the
        ' other branches from Chain_Infor. Each branch entry has the form number|name, which
        ' GetSelChainNo splits at the first pipe.
        Me.ComboBox3.Items.Add("<所有>")

        strItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Items.Add(item:=strItemText)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is excluded because it was already added above; single quotes are
        ' doubled so the number stays inside the SQL literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCnt = mds.Tables(0).Rows.Count
                If lngCnt > 0 Then
                    lngCnt = lngCnt - 1
                    For lngLoop = 0 To lngCnt
                        'Basic_Type
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Basic_Type")) Then
                            strType = Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Basic_Type")))
                        Else
                            strType = ""
                        End If
                        ' The query labels every row 分店名称, so this case handles each row. A null
                        ' number or name leaves that side empty, e.g. number 002 with a null name
                        ' gives "002|".
                        Select Case strType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemNo")) Then
                                    strItemText = Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemNo").ToString)
                                Else
                                    strItemText = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText")) Then
                                    strItemText = strItemText & "|" & Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText").ToString)
                                Else
                                    strItemText = strItemText & "|"
                                End If
                                Me.ComboBox3.Items.Add(item:=strItemText)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        strItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Selects the current branch by its text; m_blnIsFristRef is still True, so any resulting
        ' index change does not trigger a refresh.
        Me.ComboBox3.Text = strItemText

        Exit Sub
ERR_PROC:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the branch number from the combo text: "001|Main" gives "001", while "&lt;所有&gt;" or
    ''' text without a pipe gives "", which callers treat as no filter. With p_blnIsType True it
    ''' also refreshes the cached type number and name from the first selected ListView2 item,
    ''' clearing both when nothing is selected.
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_blnIsType As Boolean) As String
        On Error GoTo ERR_PROC

        Dim strReturn As String
        Dim lngIdx As Long
        Dim strItemText As String

        strReturn = ""

        'SELECT 分店编号
        strItemText = Trim(Me.ComboBox3.Text)
        If Trim(strItemText) = "<所有>" Then
            strItemText = ""
        Else
            lngIdx = InStr(strItemText, "|")
            If lngIdx > 0 Then
                strItemText = Mid(strItemText, 1, CInt(lngIdx - 1))
            Else
                strItemText = ""
            End If
        End If

        strReturn = strItemText

        If p_blnIsType Then
            Me.m_strSelItemTypeNo = ""
            Me.m_strSelItemTypeName = ""
            If Me.ListView2.Items.Count > 0 Then
                If Me.ListView2.SelectedItems.Count > 0 Then
                    Me.m_strSelItemTypeNo = Trim(CStr(Me.ListView2.SelectedItems.Item(0).Tag))
                    Me.m_strSelItemTypeName = Trim(Me.ListView2.SelectedItems.Item(0).Text)
                End If
            End If
        End If

        ' Returning here keeps the normal path out of ERR_PROC; on error, strReturn is returned
        ' and is still empty if the failure came before the number was parsed.
        Return strReturn

ERR_PROC:
        Err.Clear()
        Return strReturn
    End Function

    '刷新项目类型信息
    Private Sub RefreshItemType()
        On Error GoTo ERR_PROC

        Dim lngRowCnt As Long
        Dim lngLoop As Long
        Dim lstView As ListViewItem
        Dim int_Select As Integer
        Dim strchainno As String

        ' The position is remembered, not the item: after reloading, the same index is reselected,
        ' defaulting to 0 (the first type). If the old index is past the new count, say 3 with
        ' only 2 types, nothing is selected and the item list is cleared.
        int_Select = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            int_Select = Me.ListView2.SelectedItems.Item(0).Index
        End If

        Me.ListView2.Items.Clear()
        strchainno = GetSelChainNo(False)
        sqlstr = "SELECT Type_Name,List_No FROM Item_Type"
        ' An empty branch number (the <所有> entry) drops the Where clause, so types of all branches
        ' are listed, ordered by branch and then by name.
        If strchainno <> "" Then sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(strchainno), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Chain_No ASC,Type_Name ASC"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngRowCnt = mds.Tables(0).Rows.Count
                If lngRowCnt > 0 Then
                    lngRowCnt = lngRowCnt - 1
                    For lngLoop = 0 To lngRowCnt
                        lstView = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Type_Name")) Then
                            lstView.Text = Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Type_Name")))
                        Else
                            lstView.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("List_No")) Then
                            lstView.Tag = mds.Tables(0).Rows(CInt(lngLoop)).Item("List_No").ToString
                        Else
                            ' A null List_No becomes "0", which is not empty, so selecting such a
                            ' type still runs the item query with Type_ListNo=0 instead of
                            ' clearing the list.
                            lstView.Tag = "0"
                        End If
                        lstView.ImageIndex = 1
                        Me.ListView2.Items.Add(lstView)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If Me.ListView2.Items.Count > int_Select Then
            Me.ListView2.Items(int_Select).Selected = True
        End If

        ' Loads the items of the selected type, or clears ListView1 when no type ended up
        ' selected.
        If Me.ListView2.SelectedItems.Count > 0 Then
            '刷新列表
            Call RefreshItemList(strTypeListNo:=CStr(Me.ListView2.SelectedItems.Item(0).Tag))
        Else
            '刷新列表
            Call RefreshItemList(strTypeListNo:="")
        End If

        Exit Sub
ERR_PROC:
        Err.Clear()
    End Sub

    '刷新列表
    Private Sub RefreshItemList(ByVal strTypeListNo As String)
        On Error GoTo ERR_PROC

        Dim lngRowCnt As Long
        Dim lngLoop As Long
        Dim lstView As ListViewItem
        Dim int_Select As Integer

        ' Uses the same position-based reselection as RefreshItemType: after reloading, the row at
        ' the old index is selected if it still exists.
        int_Select = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            int_Select = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()
        ' An empty type number clears the items and returns before any query runs, so no item
        ' remains selected.
        If Trim(strTypeListNo) = "" Then
            Exit Sub
        End If
        ' Val converts the tag to a number, so the value is not quoted; a non-numeric tag becomes
        ' 0.
        sqlstr = "SELECT * FROM Item_List Where Type_ListNo=" & Val(Trim(strTypeListNo))
        sqlstr = sqlstr & " Order By Type_ListNo ASC,Item_No ASC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                '记录数
                lngRowCnt = mds.Tables(0).Rows.Count
                If lngRowCnt > 0 Then
                    lngRowCnt = lngRowCnt - 1
                    For lngLoop = 0 To lngRowCnt
                        ' The item number is the row text and List_No is the Tag. Subitems must
                        ' follow the ListView1 column order: name, unit, price, member price, four
                        ' flags, low and high stock limits, remarks. Button3 reads the name back
                        ' as SubItems(1).
                        lstView = New ListViewItem()
                        '项目编号
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_No")) Then
                            lstView.Text = Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_No")))
                        Else
                            lstView.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("List_No")) Then
                            lstView.Tag = mds.Tables(0).Rows(CInt(lngLoop)).Item("List_No").ToString
                        Else
                            lstView.Tag = "0"
                        End If
                        '项目名称
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Name")) Then
                            lstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Name"))))
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '单位
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Unite")) Then
                            lstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Unite"))))
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '价格
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Price")) Then
                            lstView.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Price").ToString))
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '会员价
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_PriceVIP")) Then
                            lstView.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_PriceVIP").ToString))
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '折扣
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_RateFlg")) Then
                            ' Each flag column shows √ for a value above 0 and X for 0 or less,
                            ' while a null flag leaves the cell empty.
                            If mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_RateFlg") > 0 Then
                                lstView.SubItems.Add("√")
                            Else
                                lstView.SubItems.Add("X")
                            End If
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '积分
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_IntegFlg")) Then
                            If mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_IntegFlg") > 0 Then
                                lstView.SubItems.Add("√")
                            Else
                                lstView.SubItems.Add("X")
                            End If
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '改价
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_PriceFlg")) Then
                            If mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_PriceFlg") > 0 Then
                                lstView.SubItems.Add("√")
                            Else
                                lstView.SubItems.Add("X")
                            End If
                        Else
                            lstView.SubItems.Add("")
                        End If
                        '库存标示
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("StockFlag")) Then
                            If mds.Tables(0).Rows(CInt(lngLoop)).Item("StockFlag") > 0 Then
                                lstView.SubItems.Add("√")
                            Else
                                lstView.SubItems.Add("X")
                            End If
                        Else
                            ' Unlike the other flags, a null StockFlag shows X, and the null
                            ' limits below show 0, so the stock columns are never blank.
                            lstView.SubItems.Add("X")
                        End If
                        '下限
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("StockLow")) Then
                            lstView.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("StockLow").ToString))
                        Else
                            lstView.SubItems.Add("0")
                        End If
                        '上限
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("StockUp")) Then
                            lstView.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("StockUp").ToString))
                        Else
                            lstView.SubItems.Add("0")
                        End If
                        '备注
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Remarks")) Then
                            lstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngLoop)).Item("Remarks"))))
                        Else
                            lstView.SubItems.Add("")
                        End If

                        Me.ListView1.Items.Add(lstView)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If Me.ListView1.Items.Count > int_Select Then
            Me.ListView1.Items(int_Select).Selected = True
        End If

        Exit Sub
ERR_PROC:
        Err.Clear()
    End Sub

    '增加项目
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strTypeListNo As String
        Dim strChainNo As String
        Dim frmNew As frmItemListEdit

        ' Passing True refreshes m_strSelItemTypeNo and m_strSelItemTypeName from ListView2 before
        ' they are checked and handed to the editor.
        strChainNo = GetSelChainNo(True)

        strTypeListNo = Me.m_strSelItemTypeNo
        If Trim(strTypeListNo) = "" Then
            MsgBox("请先选择要添加项目的类型！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If

        frmNew = New frmItemListEdit
        frmNew.m_blnNewFlag = True
        frmNew.m_strChainNo = strChainNo
        frmNew.m_strTypeListNo = strTypeListNo
        frmNew.m_strItemType = Me.m_strSelItemTypeName
        ' An empty list number together with m_blnNewFlag True opens the editor for a new item of
        ' the chosen type and branch.
        frmNew.m_strListNo = ""
        frmNew.ShowDialog()
        ' ShowDialog blocks until the editor closes. The items are reloaded only when the editor
        ' reports a change, and the editor is disposed either way.
        If frmNew.m_blnUpdateFlag Then
            Call RefreshItemList(strTypeListNo:=strTypeListNo)
        End If
        frmNew.Dispose()
        frmNew = Nothing
    End Sub

    '修改项目
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim strListNo As String
        Dim strTypeListNo As String
        Dim strChainNo As String
        Dim frmNew As frmItemListEdit

        strChainNo = GetSelChainNo(True)

        strTypeListNo = Me.m_strSelItemTypeNo
        If Trim(strTypeListNo) = "" Then
            MsgBox("请先选择要编辑项目的类型！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If
        ' A missing selection and an empty Tag both get the same message; the Tag holds the item's
        ' List_No.
        If Me.ListView1.SelectedItems.Count > 0 Then
            strListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
        Else
            MsgBox("请选择要修改的项目！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If
        If Trim(strListNo) = "" Then
            MsgBox("请选择要修改的项目！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If

        frmNew = New frmItemListEdit
        frmNew.m_blnNewFlag = False
        frmNew.m_strChainNo = strChainNo
        frmNew.m_strTypeListNo = strTypeListNo
        frmNew.m_strItemType = Me.m_strSelItemTypeName
        ' Reads the Tag again instead of using strListNo; both come from the same selected row.
        frmNew.m_strListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
        frmNew.ShowDialog()
        If frmNew.m_blnUpdateFlag Then
            Call RefreshItemList(strTypeListNo:=strTypeListNo)
        End If
        frmNew.Dispose()
        frmNew = Nothing
    End Sub

    '删除项目
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strTypeListNo As String
        Dim msgRes As MsgBoxResult
        Dim strLName As String
        Dim strItemNo As String
        If Me.ListView1.SelectedItems.Count > 0 Then
            ' This variable holds the selected item's List_No from the Tag. strLName receives the
            ' item number (row text) and strItemNo the item name (first subitem), which is how
            ' they appear in the log text.
            strTypeListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
            strLName = Trim(Me.ListView1.SelectedItems.Item(0).Text)
            strItemNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的项目！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If
        If Trim(strTypeListNo) = "" Then
            MsgBox("请选择要删除的项目！", vbInformation + vbOKOnly, "提示")
            Exit Sub
        End If
        msgRes = MsgBox("确实要删除选择的项目吗？", vbQuestion + vbYesNo, "提示")
        If msgRes <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Deletes the row whose List_No equals the numeric value of the tag; a tag of "0" targets
        ' List_No 0.
        sqlstr = "Delete Item_List Where List_No=" & Val(Trim(strTypeListNo))

        ' When RunCommSql returns False, nothing is refreshed or logged. On success, the type
        ' cache is refreshed first because RefreshItemList is passed m_strSelItemTypeNo, and then
        ' the deletion is logged.
        If Not RunCommSql(sqlstr, True, False) Then
            Exit Sub
        Else
            Call GetSelChainNo(True)
            Call RefreshItemList(Me.m_strSelItemTypeNo)
            Call WriteUsedInform(False, "删除项目信息=>编号:" & strLName & ",名称:" & strItemNo)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking an item behaves like the edit button, including its selection checks.
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListView1.KeyDown
        ' Pressing Enter in the item list also opens the editor for the selected item.
        If e.KeyValue = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Changing the branch reloads the types and then their items; this is skipped during load.
        If Not m_blnIsFristRef Then
            '刷新项目类型信息
            Call RefreshItemType()
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If Not m_blnIsFristRef Then
            ' The event can also fire when the old item is deselected. That pass takes the empty
            ' branch and clears the items until the new selection reloads them.
            If Me.ListView2.SelectedItems.Count > 0 Then
                '刷新列表
                Call RefreshItemList(strTypeListNo:=CStr(Me.ListView2.SelectedItems.Item(0).Tag))
            Else
                '刷新列表
                Call RefreshItemList(strTypeListNo:="")
            End If
        End If
    End Sub
End Class
