''' <summary>
''' Maintains the Pmbasic_Inform lookup items, grouped by Basic_Type. The left list holds a fixed
''' set of types; selecting one stores it in m_strBasicType and reloads the right list with that
''' type's items: text from Item_Value, a subitem from Item_Temp, and List_No in the Tag, with a
''' null List_No becoming "0". Load selects the first type, which runs that reload through
''' SelectedIndexChanged. Add and edit pass type, text, remark and List_No to frmBasicEdit and
''' reload only when it reports a save; delete needs a numeric List_No and a confirmation, then logs
''' the type and text. A wait indicator covers each query and is closed on the error path too.
''' </summary>
Public Class frmBasic
    Private m_strBasicType As String        '当前选择的基础数据类型

    Private Sub frmBasic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub frmBasic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗体图标
        SetFormIcon(Me)

        '初始化类型列表(销售员在营销员设置中维护)
        Dim litem As ListViewItem
        For Each strType As String In New String() {"付款方式", "会员状态", "省份", "地区", "城市", "所属级别", "审批项目类型", "开房机名称", "维护类型", "库存经办人"}
            litem = New ListViewItem(strType)
            litem.ImageIndex = 0
            Me.ListView1.Items.Add(litem)
        Next
        m_strBasicType = ""
        Me.ListView1.Items(0).Selected = True
    End Sub

    Private Sub RefreshItemList(ByVal p_strItemType As String)
        On Error GoTo Err_RefreshItemList

        '记录当前选择行
        Dim m_iSelect As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            m_iSelect = ListView2.SelectedItems(0).Index
        End If

        Me.ListView2.Items.Clear()
        If Trim(p_strItemType) = "" Then Exit Sub

        Dim litem As ListViewItem
        Dim iCount As Long
        Dim i As Long

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        sqlstr = "SELECT * FROM Pmbasic_Inform Where Basic_Type=? Order By Item_Value ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(p_strItemType)}, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        litem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) = False Then
                            litem.Text = mds.Tables(0).Rows(i)("Item_Value").ToString
                        Else
                            litem.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("List_No")) = False Then
                            litem.Tag = mds.Tables(0).Rows(i)("List_No").ToString
                        Else
                            litem.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Temp")) = False Then
                            litem.SubItems.Add(mds.Tables(0).Rows(i)("Item_Temp").ToString)
                        Else
                            litem.SubItems.Add("")
                        End If
                        litem.ImageIndex = 1
                        Me.ListView2.Items.Add(litem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If Me.ListView2.Items.Count > m_iSelect Then
            Me.ListView2.Items(m_iSelect).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()

        Exit Sub
Err_RefreshItemList:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '添加
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(m_strBasicType) = "" Then
            MsgBox("没有选择项目类型,不能添加项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim m_frmItemMagEdit As New frmBasicEdit
        m_frmItemMagEdit.m_blnNewFlag = True
        m_frmItemMagEdit.m_strItemType = m_strBasicType
        m_frmItemMagEdit.m_strItemText = ""
        m_frmItemMagEdit.m_strItemTemp = ""
        m_frmItemMagEdit.m_strListNo = "0"
        m_frmItemMagEdit.ShowDialog()
        If m_frmItemMagEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList(m_strBasicType)
        End If
        m_frmItemMagEdit.Dispose()
        m_frmItemMagEdit = Nothing
    End Sub

    '修改
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim m_strListNo As String
        If Me.ListView2.SelectedItems.Count > 0 Then
            m_strListNo = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
        Else
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(m_strListNo) = "" Or Not IsNumeric(m_strListNo) Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim m_frmItemMagEdit As New frmBasicEdit
        m_frmItemMagEdit.m_blnNewFlag = False
        m_frmItemMagEdit.m_strItemType = m_strBasicType
        m_frmItemMagEdit.m_strItemText = Trim(Me.ListView2.SelectedItems.Item(0).Text)
        m_frmItemMagEdit.m_strItemTemp = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Text)
        m_frmItemMagEdit.m_strListNo = m_strListNo
        m_frmItemMagEdit.ShowDialog()
        If m_frmItemMagEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList(m_strBasicType)
        End If
        m_frmItemMagEdit.Dispose()
        m_frmItemMagEdit = Nothing
    End Sub

    '删除
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim m_strListNo As String
        Dim m_strOldText As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            m_strListNo = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
            m_strOldText = Trim(Me.ListView2.SelectedItems.Item(0).Text)
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(m_strListNo) = "" Or Not IsNumeric(m_strListNo) Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete Pmbasic_Inform Where List_No=?"
        If RunCommSql(sqlstr, New Object() {CLng(m_strListNo)}, True, False) Then
            Call RefreshItemList(m_strBasicType)
            Call WriteUsedInform(False, "删除基础信息:" & m_strBasicType & ":" & m_strOldText)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If Me.ListView1.SelectedItems.Count > 0 Then
            m_strBasicType = Trim(Me.ListView1.SelectedItems(0).Text)
            Call RefreshItemList(m_strBasicType)
        End If
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyValue = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If
    End Sub
End Class
