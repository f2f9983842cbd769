''' <summary>
''' Lists the VIP_Type_List rows of one VIP type, optionally narrowed to one chain, and opens
''' dialogs to add, modify, delete and print them. Load sets button rights and the chain filter,
''' then starts Timer1; its single tick fills the type combo through InitBasic and loads the list
''' through RefreshItemList. The chain number lives in TextBox1.Tag (empty means all chains), each
''' row's Tag holds its List_No, and SubItems(1).Tag holds the type name. Button2 and Button3 read
''' values back by column index, so the column order built in RefreshItemList must stay in step with
''' them.
''' </summary>
Public Class frmVipTypeModle
    ''' <summary>
    ''' True only when the user lacks men_bar45 but has men_bar112; it narrows the type query in
    ''' InitBasic and is handed on to the edit dialog.
    ''' </summary>
    Private m_blnIsLocalChainModify As Boolean
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    Private Sub frmVipTypeModle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Call Button5_Click(sender, e)
    End Sub
    Private Sub frmVipTypeModle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The database work runs on the first tick, after Load has returned, rather than inside
        ' Load.
        Timer1.Enabled = True
        TextBox1.Text = "<所有>"
        ' An empty Tag means RefreshItemList adds no Chain_No condition.
        TextBox1.Tag = ""
        m_blnIsLocalChainModify = False
        ' men_bar45 enables add, modify and delete. Without it, men_bar112 enables modify only and
        ' locks the chain to the local chain by disabling Button6.
        If GetUserLimits("men_bar45") = True Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
        Else
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            If GetUserLimits("men_bar112") = True Then
                m_blnIsLocalChainModify = True
                '设置为"修改权限",并且按照分店分开授权
                Button2.Enabled = True
                Button6.Enabled = False
                TextBox1.Text = Trim(main_ParamList.m_strLocalChainName)
                TextBox1.Tag = Trim(main_ParamList.m_strLocalChainNo)
            End If
        End If
    End Sub
    Private Sub InitBasic()
        On Error GoTo err_

        ' Placeholder entry that RefreshItemList and Button1 treat as "no type chosen".
        ComboBox1.Items.Add("<未选择>")

        If m_blnIsLocalChainModify = True Then
            ' The first SELECT takes types linked to the local chain through VIP_Type_Chain whose
            ' Type_All is below 1 or null. The UNION adds every type with Type_All > 0, drops
            ' duplicate names, and sorts the combined result by the MyType alias.
            sqlstr = "Select a.Type_Name As MyType From VIP_Type_Chain a,VIP_Type b "
            sqlstr = sqlstr & " Where a.Type_Name = b.Type_Name And (b.Type_All < 1 Or b.Type_All Is Null)"
            ' Single quotes are doubled so the chain number stays one SQL string literal.
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''") & "' UNION"
            sqlstr = sqlstr & " Select Type_Name As MyType From VIP_Type Where Type_All>0 Order By MyType ASC"
        Else
            sqlstr = "Select Type_Name As MyType From VIP_Type Order By MyType ASC"
        End If

        ' sqlstr and mds are shared with RefreshItemList and Button3, so each query overwrites the
        ' previous one.
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For i As Int64 = 0 To mds.Tables(0).Rows.Count - 1
                        ' Rows with a null type name are skipped rather than added as blank
                        ' entries.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MyType")) Then Continue For
                        ComboBox1.Items.Add(mds.Tables(0).Rows(i).Item("MyType").ToString)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Leaving the placeholder selected makes the first RefreshItemList call exit with an empty
        ' list until a type is picked.
        ComboBox1.Text = "<未选择>"

        Exit Sub
err_:

        ' Errors are swallowed, so the combo keeps whatever entries were added before the failure.
        Err.Clear()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick runs only once.
        Timer1.Enabled = False
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        Call InitBasic()
        Call UcWaiterFor1.CloseWaitFor()
        Call RefreshItemList(False)
    End Sub
    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)
        On Error GoTo err_

        Dim intLastIndex As Integer = 0
        ' The selected row index is remembered and reselected after the reload. For example, row 3
        ' stays selected if at least 4 rows come back; with 3 or fewer, nothing is selected.
        If ListView2.SelectedItems.Count > 0 Then intLastIndex = ListView2.SelectedItems(0).Index

        ListView2.Items.Clear()
        Dim item As ListViewItem

        Dim i As Int64
        Dim strChainNo As String = Trim(TextBox1.Tag)
        Dim strType As String = Trim(ComboBox1.Text)
        ' The list is already cleared here, so the placeholder leaves it empty. The exit comes
        ' before ShowWaitFor, so no CloseWaitFor is needed on this path.
        If strType = "<未选择>" Then Exit Sub

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)

        sqlstr = "SELECT * FROM VIP_Type_List Where "
        sqlstr = sqlstr & "Type_Name='" & Replace(Trim(strType), "'", "''") & "'"
        ' Without a chain number, rows of every chain for the type are shown.
        If Trim(strChainNo) <> "" Then sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        ' Rows with larger Modul_Type values come first, then rows are sorted by name.
        sqlstr = sqlstr & " Order By Modul_Type DESC,Modul_Name ASC"

        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To mds.Tables(0).Rows.Count - 1
                        item = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_Name")) = False Then
                            item.Text = mds.Tables(0).Rows(i).Item("Modul_Name").ToString
                        Else
                            item.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("List_No")) = False Then
                            ' List_No is the key that Button2 and Button3 act on. A null becomes
                            ' "0", which passes their empty check.
                            item.Tag = mds.Tables(0).Rows(i).Item("List_No").ToString
                        Else
                            item.Tag = "0"
                        End If
                        ' Column 1 shows "√" when Modul_RateType is above 0, and "X" when it is 0,
                        ' negative or null. Button2 turns this back into 1 or 0.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_RateType")) = False Then
                            If mds.Tables(0).Rows(i).Item("Modul_RateType") > 0 Then
                                item.SubItems.Add("√")
                            Else
                                item.SubItems.Add("X")
                            End If
                        Else
                            item.SubItems.Add("X")
                        End If
                        ' Columns 2 to 7 carry Modul_Rebate, Modul_PriceTop, Modul_Price,
                        ' Modul_PriceZD, Modul_DelayRZTime and Modul_DelayZDTime as text, with ""
                        ' for null. Button2 reads them back by these indices.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_Rebate")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_Rebate").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_PriceTop")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_PriceTop").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_Price")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_Price").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_PriceZD")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_PriceZD").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_DelayRZTime")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_DelayRZTime").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_DelayZDTime")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Modul_DelayZDTime").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        ' Column 8 holds only the chain number, never a chain name.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                            item.SubItems.Add(mds.Tables(0).Rows(i).Item("Chain_No").ToString)
                        Else
                            item.SubItems.Add("")
                        End If
                        ' Column 9 is "√" when Modul_Type > 0; Button2 maps it to m_intItemTypeID.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Modul_Type")) = False Then
                            If mds.Tables(0).Rows(i).Item("Modul_Type") > 0 Then
                                item.SubItems.Add("√")
                            Else
                                item.SubItems.Add("X")
                            End If
                        Else
                            item.SubItems.Add("X")
                        End If
                        ' The type name is stored with the row, so edit and delete use the type
                        ' the list was loaded for even after the combo changes.
                        item.SubItems(1).Tag = Trim(strType)
                        ListView2.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > intLastIndex Then ListView2.Items(intLastIndex).Selected = True

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        ' The error path closes the wait display that the normal path closes above.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strType As String = Trim(ComboBox1.Text)
        ' The placeholder counts as no type and is rejected before the dialog is created.
        If strType = "<未选择>" Then
            MsgBox("请先选择会员类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim frmEdit As New frmVipTypeListEdit
        If Trim(strType) = "" Then
            MsgBox("没有选择项目类型,不能添加项目！", MsgBoxStyle.Information, "提示")
        Else
            frmEdit.m_blnNewFlag = True
            ' The new row gets the current chain filter. That is empty when "<所有>" is shown and
            ' the local chain when Button6 is locked.
            frmEdit.m_strChainNo = Trim(TextBox1.Tag)
            frmEdit.m_strChainName = Trim(TextBox1.Text)
            frmEdit.m_strItemMenShiJ = "0"
            frmEdit.m_strItemType = strType
            frmEdit.m_blnIsLocalChainModify = m_blnIsLocalChainModify
            frmEdit.ShowDialog()
            ' The list reloads only when the dialog reports that it saved something.
            If frmEdit.m_blnUpdateFlag = True Then
                Call RefreshItemList(True)
            End If
            frmEdit.Dispose()
            frmEdit = Nothing
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strListNo As String
        If ListView2.SelectedItems.Count > 0 Then
            ' The row's Tag holds List_No, which RefreshItemList sets from the database or as "0".
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(strListNo) = "" Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim frmEdit As New frmVipTypeListEdit
        frmEdit.m_blnNewFlag = False
        frmEdit.m_strItemType = Trim(ListView2.SelectedItems(0).SubItems(1).Tag)
        frmEdit.m_strItemName = Trim(ListView2.SelectedItems(0).Text)
        ' The "√"/"X" text of column 1 is converted back to the 1/0 flag it came from.
        If Trim(ListView2.SelectedItems(0).SubItems(1).Text) = "√" Then
            frmEdit.m_intItemFlg = 1
        Else
            frmEdit.m_intItemFlg = 0
        End If
        frmEdit.m_strItemRate = Trim(ListView2.SelectedItems(0).SubItems(2).Text)
        frmEdit.m_strItemMenShiJ = Trim(ListView2.SelectedItems(0).SubItems(3).Text)
        frmEdit.m_strItemPrice = Trim(ListView2.SelectedItems(0).SubItems(4).Text)
        frmEdit.m_strItemPriceZD = Trim(ListView2.SelectedItems(0).SubItems(5).Text)
        frmEdit.m_strItemDel1 = Trim(ListView2.SelectedItems(0).SubItems(6).Text)
        frmEdit.m_strItemDel2 = Trim(ListView2.SelectedItems(0).SubItems(7).Text)
        frmEdit.m_strChainNo = Trim(ListView2.SelectedItems(0).SubItems(8).Text)
        ' The list holds no chain name, so the chain number column fills both chain fields.
        frmEdit.m_strChainName = Trim(ListView2.SelectedItems(0).SubItems(8).Text)
        If Trim(ListView2.SelectedItems(0).SubItems(9).Text) = "√" Then
            frmEdit.m_intItemTypeID = 1
        Else
            frmEdit.m_intItemTypeID = 0
        End If
        frmEdit.m_strListNo = strListNo
        frmEdit.m_blnIsLocalChainModify = m_blnIsLocalChainModify
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList(True)
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub
    ''' <summary>
    ''' Only this handler reports errors to the user; the loading routines clear them silently.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err1

        Dim strListNo As String
        Dim strName As String
        Dim strChainNo As String
        Dim strType As String

        If ListView2.SelectedItems.Count > 0 Then
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
            strName = Trim(ListView2.SelectedItems(0).Text)
            strChainNo = Trim(ListView2.SelectedItems(0).SubItems(8).Text)
            strType = Trim(ListView2.SelectedItems(0).SubItems(1).Tag)
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Trim(strListNo) = "" Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' List_No is placed into the statement without quotes, as a numeric value.
        sqlstr = "Delete VIP_Type_List Where List_No=" & Trim(strListNo)
        ' Refresh and logging happen only when RunCommSql returns True. The log text uses values
        ' captured before the reload cleared the list.
        If RunCommSql(sqlstr, True, False) = True Then
            Call RefreshItemList(True)

            Call WriteUsedInform(False, "删除会员类型模块:分店:" & Trim(strChainNo) & ",类型:" & Trim(strType) & ",模块:" & Trim(strName))
        End If

        Exit Sub
err1:
        MsgBox(Err.Description, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmEdit As New frmListViewPrintSet
        ' The ListView itself is passed, so only the rows shown under the current type and chain
        ' are printed.
        frmEdit.m_objListView = ListView2
        frmEdit.m_strReportTitle = "会员类型折扣模块信息"
        ' The subtitle carries the time at which the print dialog was opened.
        frmEdit.m_strReportSubTitle = "打印时间:" & Now()
        frmEdit.ShowDialog()
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Double-click edits only when the user's rights enabled Button2.
        If Button2.Enabled = True Then Call Button2_Click(sender, e)
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Every change of type reloads the list, including a change back to the placeholder, which
        ' empties it.
        Call RefreshItemList(True)
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frmEdit As New frmChainListSel
        frmEdit.m_blnIsChainSel = True
        ' Clearing is allowed so the user can return to showing all chains.
        frmEdit.m_blnCanSelClear = True
        frmEdit.m_strSelChainNo = Trim(TextBox1.Tag)
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(frmEdit.m_strSelChainName)
            TextBox1.Tag = Trim(frmEdit.m_strSelChainNo)
            ' An empty selection restores the "<所有>" display, and the empty Tag removes the chain
            ' filter.
            If Trim(TextBox1.Tag) = "" Then
                TextBox1.Text = "<所有>"
            End If
            Call RefreshItemList(True)
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub
End Class
