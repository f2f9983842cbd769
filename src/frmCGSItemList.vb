''' <summary>
''' 微信项目管理:微信商城所售项目(WX_Item_List)的列表,添加、编辑(frmCGSItemListEdit)与删除.
''' </summary>
Public Class frmCGSItemList

    ''' <summary>
    ''' Escape closes the form by running the same handler as Button4.
    ''' </summary>
    Private Sub frmCGSItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub frmCGSItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The list is filled during Load, so the form opens showing the current WX_Item_List rows.
        Call RefreshItemList()
    End Sub

    Private Sub frmCGSItemList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Errors raised while laying out the controls are cleared, so a resize never shows an
        ' error.
        On Error GoTo errHand

        ' The group boxes stretch to the client area's right and bottom edges, and ListView1 fills
        ' GroupBox2 less a small margin.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = Me.GroupBox2.Width - 4
        ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    '刷新项目列表
    Private Sub RefreshItemList()
        ' The list is reloaded from WX_Item_List in Item_No order behind a wait indicator. On any
        ' error, the indicator is closed and the list keeps whatever rows were added before the
        ' failure.
        On Error GoTo errHand

        Dim lngMax As Long
        Dim lngRecord As Long
        Dim aListItem As ListViewItem
        Dim iiTemp As Integer

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        iiTemp = 0
        ' The selected row's position is remembered, not its key, so after the reload the row at
        ' the same index is selected again. With no selection, index 0 is used.
        If ListView1.SelectedItems.Count > 0 Then
            iiTemp = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        sqlstr = "Select List_No,Item_No,Item_Name,Item_Unite,Item_Price,EnabledFlag,Remarks From WX_Item_List Order By Item_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    ' The row count becomes the last index for the inclusive For loop. An empty
                    ' table skips the loop.
                    lngMax -= 1
                    For lngRecord = 0 To lngMax
                        aListItem = New ListViewItem
                        '项目编号
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Item_No")) Then
                            aListItem.Text = ""
                        Else
                            ' Column order is Item_No as the item text, then SubItems 1 name, 2
                            ' unit, 3 price, 4 enabled mark, 5 remarks. Button3_Click reads the
                            ' name from SubItems(1).
                            aListItem.Text = Trim(mds.Tables(0).Rows(lngRecord).Item("Item_No").ToString)
                        End If
                        ' Tag holds List_No, the key that Button2_Click passes to the editor and
                        ' Button3_Click uses for the delete.
                        aListItem.Tag = mds.Tables(0).Rows(lngRecord).Item("List_No").ToString
                        '项目名称
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Item_Name")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Item_Name").ToString))
                        End If
                        '单位
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Item_Unite")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Item_Unite").ToString))
                        End If
                        '价格
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Item_Price")) Then
                            ' A null price shows "0" rather than a blank cell.
                            aListItem.SubItems.Add("0")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Item_Price").ToString))
                        End If
                        '启用
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("EnabledFlag")) Then
                            aListItem.SubItems.Add("X")
                        ElseIf mds.Tables(0).Rows(lngRecord).Item("EnabledFlag") > 0 Then
                            aListItem.SubItems.Add("√")
                        Else
                            aListItem.SubItems.Add("X")
                        End If
                        '备注
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Remarks")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Remarks").ToString))
                        End If

                        ListView1.Items.Add(aListItem)
                    Next
                End If
            End If
            ' Once its rows are copied into the list, mds is emptied.
            mds.Clear()
        End If
        ' If the list now has no row at the old index, nothing is selected. For example, old index
        ' 5 with only 4 rows leaves no selection.
        If ListView1.Items.Count > iiTemp Then
            ListView1.Items.Item(iiTemp).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
errHand:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '添加项目
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The editor opens in add mode with an empty List_No. The list reloads only if the editor
        ' reports a save through m_blnUpdateFlag.
        Dim frmEdit As New frmCGSItemListEdit

        frmEdit.m_blnNewFlag = True
        frmEdit.m_strListNo = ""
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList()
        End If
        ' The flag is read before Dispose, because it lives on the dialog instance.
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    '编辑项目
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim frmEdit As New frmCGSItemListEdit

        frmEdit.m_blnNewFlag = False
        ' List_No is passed as text taken from the row's Tag. The editor converts it with Val.
        frmEdit.m_strListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    '删除项目
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Errors anywhere in the delete are shown in a message box.
        On Error GoTo errHand
        Dim strListNo As String
        Dim strItemNo As String
        Dim strItemName As String

        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The number and name are captured before the delete because RefreshItemList clears the
        ' list items. They are used in the usage log.
        strListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
        strItemNo = Trim(ListView1.SelectedItems.Item(0).Text)
        strItemName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' List_No goes through CInt(Val()), so a non-numeric Tag becomes 0. The refresh and the
        ' usage log run only when RunCommSql returns True.
        If RunCommSql("Delete WX_Item_List Where List_No=?", New Object() {CInt(Val(strListNo))}, True, False) = True Then
            Call RefreshItemList()
            Call WriteUsedInform(False, "删除微信项目=>编号:" & strItemNo & ",名称:" & strItemName)
        End If
        Exit Sub
errHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row edits it, with the same selection check as Button2.
        Call Button2_Click(sender, e)
    End Sub
End Class
