''' <summary>
''' Maintains item types (Item_Type rows) per chain: listing, adding, renaming and deleting them in
''' one window. ComboBox3 chooses a chain or "&lt;所有&gt;". RefreshItemType reloads ListView2 for
''' that choice, and each row carries Type_Name as its text, List_No in Tag and Chain_No as its
''' first subitem. The buttons act on the selected row or on TextBox1, then reload the list after a
''' successful write. m_blnIsFristRef mutes the chain-change handler while Load builds the list
''' itself. Users whose login is not for all chains have the chain list disabled, which fixes it on
''' the login chain.
''' </summary>
Public Class frmItemType
    ''' <summary>
    ''' True only while Load runs. InitBasic's selection raises SelectedIndexChanged, and this flag
    ''' stops that handler from reloading before Load calls RefreshItemType itself.
    ''' </summary>
    Private m_blnIsFristRef As Boolean      '是否第一次引用

    Private Sub frmItemType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗体图标
        SetFormIcon(Me)
        m_blnIsFristRef = True

        ' InitBasic must run first, because RefreshItemType reads the chain chosen in ComboBox3.
        Call InitBasic()
        Call RefreshItemType()
        '非总部只能维护当前分店
        If main_ParamList.m_blnIsAllChain Then
            Me.ComboBox3.Enabled = True
        Else
            Me.ComboBox3.Enabled = False
        End If
        m_blnIsFristRef = False
    End Sub

    '初始化分店下拉列表
    Private Sub InitBasic()
        On Error GoTo Err_InitBasic

        Dim iCount As Long
        Dim i As Long
        Dim m_strChainTemp As String

        Me.ComboBox3.Items.Clear()
        ' Order is "<所有>" first, then the login chain, then the remaining chains by number; the
        ' query excludes the login chain so it is not listed twice.
        Me.ComboBox3.Items.Add("<所有>")
        m_strChainTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Items.Add(m_strChainTemp)

        sqlstr = "Select Chain_No,Chain_Name From Chain_Infor Where Chain_No<>? Order By Chain_No"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        m_strChainTemp = Trim(mds.Tables(0).Rows(i)("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(i)("Chain_Name").ToString)
                        Me.ComboBox3.Items.Add(m_strChainTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If

        '选择当前登录分店
        Me.ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)

        Exit Sub
Err_InitBasic:
        Err.Clear()
    End Sub

    '取所选分店编号,"<所有>"返回""
    Private Function GetSelChainNo() As String
        Dim m_strChainTemp As String
        Dim ID As Integer
        m_strChainTemp = Trim(ComboBox3.Text)
        ID = InStr(m_strChainTemp, "|")
        ' An empty result means no chain filter to RefreshItemType, and Button1 refuses to add a
        ' type for it.
        If m_strChainTemp = "<所有>" Or ID <= 0 Then
            Return ""
        End If
        ' For "002|North" the result is "002". The text was trimmed above, so no further trim is
        ' done.
        Return Mid$(m_strChainTemp, 1, ID - 1)
    End Function

    '刷新项目类型
    Private Sub RefreshItemType()
        On Error GoTo Err_RefreshItemType

        ' The selection is remembered by position, not by List_No. After a change, the row at the
        ' same index is selected again, which may be a different type because the list is sorted
        ' by chain and name.
        Dim m_iSelect As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            m_iSelect = ListView2.SelectedItems(0).Index
        End If
        Me.ListView2.Items.Clear()

        Dim litem As ListViewItem
        Dim iCount As Long
        Dim i As Long
        Dim m_strChainNo As String

        ' The wait indicator is closed on both the normal path and the error path.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        m_strChainNo = GetSelChainNo()
        If m_strChainNo = "" Then
            sqlstr = "SELECT List_No,Type_Name,Chain_No FROM Item_Type Order By Chain_No ASC,Type_Name ASC"
            mds = GetDateSet(sqlstr, True)
        Else
            sqlstr = "SELECT List_No,Type_Name,Chain_No FROM Item_Type Where Chain_No=? Order By Chain_No ASC,Type_Name ASC"
            mds = GetDateSet(sqlstr, New Object() {m_strChainNo}, True)
        End If
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        litem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i)("Type_Name")) = False Then
                            litem.Text = Trim(mds.Tables(0).Rows(i)("Type_Name").ToString)
                        Else
                            litem.Text = ""
                        End If
                        ' Button2 and Button3 convert this Tag with CLng, and they read the
                        ' subitem added next as the type's chain for duplicate checks and logging.
                        litem.Tag = mds.Tables(0).Rows(i)("List_No").ToString
                        If IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Chain_No").ToString))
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

        ' If the list shrank past the remembered index, nothing is selected. For example, deleting
        ' the fifth of five rows leaves four rows, so index 4 is not below 4.
        If Me.ListView2.Items.Count > m_iSelect Then
            Me.ListView2.Items(m_iSelect).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()

        Exit Sub
Err_RefreshItemType:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '同一分店中是否已有此类型名称(p_strListNo为"0"时不排除任何记录)
    Private Function ExistsTypeName(ByVal p_strChainNo As String, ByVal p_strTypeName As String, ByVal p_strListNo As String) As Boolean
        ExistsTypeName = False
        sqlstr = "Select List_No From Item_Type Where Chain_No=? And Type_Name=? And List_No<>?"
        ' There is no error handler here: a CLng failure or query error passes to the caller's
        ' Err_Handle.
        mds = GetDateSet(sqlstr, New Object() {p_strChainNo, p_strTypeName, CLng(p_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ExistsTypeName = True
                End If
            End If
            mds.Clear()
        End If
    End Function

    '添加类型
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        Dim m_strChainNo As String
        Dim m_strTypeName As String

        m_strChainNo = GetSelChainNo()
        m_strTypeName = Trim(TextBox1.Text)
        ' A new type must belong to one chain, so the add is refused while "<所有>" is chosen.
        If m_strChainNo = "" Then
            MsgBox("请选择要添加项目类型的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If m_strTypeName = "" Then
            MsgBox("请输入项目类型名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        If ExistsTypeName(m_strChainNo, m_strTypeName, "0") Then
            MsgBox("已经存在项目类型 " & m_strTypeName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        sqlstr = "Insert Into Item_Type(Type_Name,Chain_No) Values(?,?)"
        ' On success the name box is cleared and the list reloaded. Only deletions are written to
        ' the usage log.
        If RunCommSql(sqlstr, New Object() {m_strTypeName, m_strChainNo}, False, False) Then
            TextBox1.Text = ""
            Call RefreshItemType()
        End If
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '修改类型名称
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_Handle
        Dim m_strListNo As String
        Dim m_strChainNo As String
        Dim m_strTypeName As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            m_strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
            ' The chain comes from the row rather than ComboBox3, so under "<所有>" the duplicate
            ' check still uses the type's own chain.
            m_strChainNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
        Else
            MsgBox("请选择要修改的项目类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        m_strTypeName = Trim(TextBox1.Text)
        If m_strTypeName = "" Then
            MsgBox("请输入项目类型名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        If ExistsTypeName(m_strChainNo, m_strTypeName, m_strListNo) Then
            MsgBox("已经存在项目类型 " & m_strTypeName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' Only the name changes; the type keeps its chain and List_No, so its items stay attached.
        sqlstr = "Update Item_Type Set Type_Name=? Where List_No=?"
        If RunCommSql(sqlstr, New Object() {m_strTypeName, CLng(m_strListNo)}, False, False) Then
            Call RefreshItemType()
        End If
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '删除类型
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_Handle
        Dim m_strListNo As String
        Dim m_strOldText As String
        Dim m_strChainNo As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            m_strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
            m_strOldText = Trim(Me.ListView2.SelectedItems(0).Text)
            m_strChainNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的项目类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '类型下还有项目时不能删除
        sqlstr = "Select List_No From Item_List Where Type_ListNo=?"
        mds = GetDateSet(sqlstr, New Object() {CLng(m_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("项目类型 " & m_strOldText & " 中还有项目信息,不能删除！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
            End If
            mds.Clear()
        End If

        If MsgBox("确实要删除选择的项目类型吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete Item_Type Where List_No=?"
        ' The list is reloaded before logging, and the log records the name and chain read from
        ' the row before deletion.
        If RunCommSql(sqlstr, New Object() {CLng(m_strListNo)}, True, False) Then
            Call RefreshItemType()
            Call WriteUsedInform(False, "删除项目类型:" & m_strOldText & ",分店号:" & m_strChainNo)
        End If
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If Me.ListView2.SelectedItems.Count > 0 Then
            ' Copying the name into TextBox1 lets Button2 rename it; Button1 reads the same box as
            ' a new type name.
            TextBox1.Text = Trim(Me.ListView2.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Ignores the change raised while Load sets up the list; later changes reload the types
        ' for the new chain.
        If m_blnIsFristRef = True Then Exit Sub
        Call RefreshItemType()
    End Sub
End Class
