''' <summary>
''' Lists, adds, renames and deletes the depot names for one chain and one pos, both taken from
''' main_ParamList and shown in two disabled combo boxes. Load fills those boxes and starts Timer1.
''' The timer's single tick runs RefreshPosDepot, and the query button runs it again on demand. Each
''' depot row keeps its trimmed name in Tag, and the rename and delete handlers use that Tag as the
''' key of the row to change. A closing summary row whose text is "合计:" is ignored by selection,
''' rename and delete.
''' </summary>
Public Class frmPosDepot
    ' 仓库信息设置: 本分店本营业点的仓库(Pos_Depot),库存单据与库存报表按仓库名称选用
    Dim m_blnIsFristRef As Boolean      '是否第一次刷新

    Private Sub frmPosDepot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the close button's handler, so the key and the button close the
            ' form the same way.
            Call Button8_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosDepot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        m_blnIsFristRef = True

        ' The chain combo gets exactly one "no|name" entry, the same text written into each row's
        ' second column. Disabling it keeps every query bound to m_strSelChainNo.
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False
        ComboBox2.Items.Add(Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName))
        ComboBox2.Text = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Enabled = False
        TextBox1.Text = ""
        ' The first refresh is deferred to the timer so Load can return and the form can paint
        ' before the wait panel and remote query appear. The tick disables the timer, so the
        ' refresh runs only once.
        Timer1.Enabled = True
    End Sub

    Private Sub ReSizeForm()
        ' Keeps both group boxes as wide as the form and lets GroupBox2 and the list grow downward
        ' from GroupBox2's own Top as the form is resized.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosDepot_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        '刷新仓库信息
        Call RefreshPosDepot()
        m_blnIsFristRef = False
    End Sub

    '刷新仓库信息
    Private Sub RefreshPosDepot()
        ' Any error jumps to Errorhandle, which closes the wait panel and clears the error without
        ' a message, so a failed query leaves the list empty or partly filled.
        On Error GoTo Errorhandle

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim l_lngGetIndex As Integer = 0
        ' Remembers the selected position so the same index is reselected after reloading. With
        ' nothing selected it defaults to 0, the first row.
        If ListView1.SelectedItems.Count > 0 Then l_lngGetIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long

        sqlstr = "Select Depot_Name,Chain_No,Pos_No From Pos_Depot Where Chain_No=? And Pos_No=? Order By Depot_Name ASC"
        ' Parameters bind to the ? markers in order: the chain number first, then the pos number.
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    ' The count becomes the last index for the inclusive loop. For example, 4 rows
                    ' give i = 0..3, and the summary row shows l_lngCount + 1 = 4.
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        l_litem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Depot_Name")) Then
                            l_litem.Text = Trim(mds.Tables(0).Rows(i)("Depot_Name").ToString)
                        Else
                            ' A NULL name still gets a visible row with a single space, and its
                            ' Tag becomes "" after Trim.
                            l_litem.Text = " "
                        End If
                        l_litem.SubItems.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
                        l_litem.SubItems.Add(Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName))
                        ' The Tag is the key that rename and delete put into their WHERE clauses,
                        ' so editing TextBox1 never changes which depot is targeted.
                        l_litem.Tag = Trim(l_litem.Text)
                        ListView1.Items.Add(l_litem)
                    Next

                    '加入一行合计
                    l_litem = New ListViewItem
                    ' The other handlers recognise the summary row only by this exact text. Its
                    ' empty Tag and the count it shows exclude the row itself.
                    l_litem.Text = "合计:"
                    l_litem.SubItems.Add("仓库数:" + Trim((l_lngCount + 1).ToString))
                    l_litem.SubItems.Add(" ")
                    l_litem.Tag = ""
                    ListView1.Items.Add(l_litem)
                End If
            End If
            ' The dataset rows are cleared once they have been copied into the list.
            mds.Clear()
        End If

        ' Items.Count includes the summary row. If the list came back shorter than the old index,
        ' nothing is selected.
        If ListView1.Items.Count > l_lngGetIndex Then
            ListView1.Items(l_lngGetIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
Errorhandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '同名仓库是否已存在
    Private Function HaveDepotName(ByVal p_strDepotName As String) As Boolean
        On Error GoTo Errorhandle
        ' The function returns True only when the exact chain, pos and name combination returns at
        ' least one row. A query error leaves it False.
        HaveDepotName = False
        sqlstr = "Select Depot_Name From Pos_Depot Where Chain_No=? And Pos_No=? And Depot_Name=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), p_strDepotName}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then HaveDepotName = True
            End If
            mds.Clear()
        End If
        Exit Function
Errorhandle:
        Err.Clear()
    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            ' The summary row is excluded so "合计:" is never copied into the name box. Selecting a
            ' depot loads its Tag for editing.
            If Trim(ListView1.SelectedItems(0).Text) <> "合计:" Then TextBox1.Text = Trim(ListView1.SelectedItems(0).Tag)
        End If
    End Sub

    '查询
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshPosDepot()
    End Sub

    '添加仓库
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Errorhandle
        Dim l_strDepotName As String = Trim(TextBox1.Text)
        If l_strDepotName = "" Then
            MsgBox("请输入仓库名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        ' The duplicate check is a separate query run before the insert. Only after a successful
        ' insert is the list reloaded and the action logged.
        If HaveDepotName(l_strDepotName) Then
            MsgBox("已经存在仓库名为 " & l_strDepotName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        sqlstr = "Insert Into Pos_Depot(Depot_Name,Chain_No,Pos_No) Values(?,?,?)"
        If RunCommSql(sqlstr, New Object() {l_strDepotName, Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo)}, False, False) = True Then
            Call RefreshPosDepot()
            Call WriteUsedInform(False, "添加仓库:" & l_strDepotName)
        End If
        Exit Sub
Errorhandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '修改仓库
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Errorhandle
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的仓库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Selecting the summary row makes the rename silently do nothing.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        Dim l_strOldName As String = Trim(ListView1.SelectedItems(0).Tag)
        Dim l_strDepotName As String = Trim(TextBox1.Text)
        If l_strDepotName = "" Then
            MsgBox("请输入仓库名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        ' An unchanged name exits early. Otherwise HaveDepotName would find the depot itself and
        ' report it as a duplicate.
        If l_strDepotName = l_strOldName Then Exit Sub
        If HaveDepotName(l_strDepotName) Then
            MsgBox("已经存在仓库名为 " & l_strDepotName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' The new name binds to the first marker. The chain, pos and old name then locate the row.
        sqlstr = "Update Pos_Depot Set Depot_Name=? Where Chain_No=? And Pos_No=? And Depot_Name=?"
        If RunCommSql(sqlstr, New Object() {l_strDepotName, Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), l_strOldName}, False, False) = True Then
            Call RefreshPosDepot()
            Call WriteUsedInform(False, "修改仓库:" & l_strOldName & "->" & l_strDepotName)
        End If
        Exit Sub
Errorhandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '删除仓库
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Errorhandle
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的仓库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        Dim l_strDepotName As String = Trim(ListView1.SelectedItems(0).Tag)
        ' Any answer other than Yes cancels the delete.
        If MsgBox("确实要删除仓库 " & l_strDepotName & " 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        sqlstr = "Delete From Pos_Depot Where Chain_No=? And Pos_No=? And Depot_Name=?"
        If RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), l_strDepotName}, True, False) = True Then
            ' The name box is cleared because the name it showed no longer exists.
            TextBox1.Text = ""
            Call RefreshPosDepot()
            Call WriteUsedInform(False, "删除仓库:" & l_strDepotName)
        End If
        Exit Sub
Errorhandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '打印
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The print form receives the ListView itself, summary row included, and is disposed once
        ' its dialog closes.
        Dim NewOrderForm As New frmListViewPrintSet
        NewOrderForm.m_objListView = ListView1
        NewOrderForm.m_strReportTitle = "仓库信息"
        NewOrderForm.m_strReportSubTitle = "打印时间:" + CStr(Now)
        NewOrderForm.m_blnPageVerTypeFlg = True
        NewOrderForm.ShowDialog()
        NewOrderForm.Dispose()
        NewOrderForm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub
End Class
