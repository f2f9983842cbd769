Option Strict Off
Option Explicit On
''' <summary>
''' 客户资料管理: 本店营业客户(Pos_Custom_Infor)的查询、添加、编辑、删除和打印; 维护记录打开
''' 该客户的客户维护管理(frmPosCustomServe)。客户按本地分店(m_strLocalChainNo)保存, 与营业账单管理
''' 和选择客户的读取一致。行的Tag保存客户的List_No, 合计行的Tag为"0"。
''' </summary>
Public Class frmPosCustom

    Private Sub frmPosCustom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button8_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The chain box holds only the local chain and is locked, matching the Chain_No the query
    ''' filters on; loading the data is left to Timer1 so it starts after Load returns.
    ''' </summary>
    Private Sub frmPosCustom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        ComboBox3.Items.Add(Trim(main_ParamList.m_strLocalChainNo) + "|" + Trim(main_ParamList.m_strLocalChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strLocalChainNo) + "|" + Trim(main_ParamList.m_strLocalChainName)
        ComboBox3.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub ReSizeForm()
        ' Fixed pixel offsets keep both group boxes as wide as the form and let the list fill what
        ' remains below GroupBox2's top.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosCustom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled on the first tick, so the permission check and the first load run only once.
        Timer1.Enabled = False

        '维护记录需要客户维护管理的权限
        Button5.Enabled = GetUserLimits("men_bar119")

        Call RefreshPosCustom()
    End Sub

    '刷新客户信息
    Private Sub RefreshPosCustom()
        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long
        Dim l_intSelIndex As Integer
        Dim l_strFind As String

        On Error GoTo Errorhandle

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        l_intSelIndex = 0
        ' The selected position, not the customer, is kept: with row 5 selected and a search
        ' leaving 3 customers plus the total row, 4 items is not more than 5 and nothing is
        ' reselected.
        If ListView1.SelectedItems.Count > 0 Then l_intSelIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        l_strFind = Trim(TextBox1.Text)
        sqlstr = "Select List_No,Custom_No,Custom_Name,Custom_TelNo,Custom_IDNo,Custom_CarNo,Custom_CarType,Custom_CarColor"
        sqlstr = sqlstr & ",Custom_Address,VIP_No,BX_Company,BX_EndDay,BX_Remarks,Custom_Remarks"
        sqlstr = sqlstr & " From Pos_Custom_Infor Where Chain_No=?"
        ' The six Like parameters below follow this placeholder order; ID number and phone get a
        ' prefix pattern and the rest a contains pattern, so "138" finds phones starting with 138
        ' and names containing it anywhere.
        If l_strFind <> "" Then
            sqlstr = sqlstr & " And (Custom_No Like ? Or Custom_Name Like ? Or Custom_IDNo Like ? Or Custom_TelNo Like ?"
            sqlstr = sqlstr & " Or Custom_Address Like ? Or Custom_CarNo Like ?)"
        End If
        sqlstr = sqlstr & " Order By Custom_No ASC"
        If l_strFind <> "" Then
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strLocalChainNo), "%" & l_strFind & "%", "%" & l_strFind & "%", l_strFind & "%", l_strFind & "%", "%" & l_strFind & "%", "%" & l_strFind & "%"}, True)
        Else
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strLocalChainNo)}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    ' Turned into the last row index for the loop; the total row adds 1 back to
                    ' show the count.
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        l_litem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_No")) Then
                            l_litem.Text = mds.Tables(0).Rows(i)("Custom_No").ToString
                        Else
                            ' A single space instead of empty text, as AddTextItem does for the
                            ' other columns.
                            l_litem.Text = " "
                        End If
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_Name"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_TelNo"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_IDNo"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_CarNo"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_CarType"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_CarColor"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_Address"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("VIP_No"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("BX_Company"))
                        If Not IsDBNull(mds.Tables(0).Rows(i)("BX_EndDay")) Then
                            ' BX_EndDay is shown as its date only, yyyy-MM-dd.
                            l_litem.SubItems.Add(CDate(mds.Tables(0).Rows(i)("BX_EndDay")).ToString("yyyy-MM-dd"))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("BX_Remarks"))
                        Call AddTextItem(l_litem, mds.Tables(0).Rows(i)("Custom_Remarks"))
                        ' Edit and delete pass on this List_No from the Tag, while the
                        ' service-record button uses the visible Custom_No.
                        l_litem.Tag = Trim(mds.Tables(0).Rows(i)("List_No").ToString)
                        ListView1.Items.Add(l_litem)
                    Next

                    '加入一行合计
                    l_litem = New ListViewItem
                    ' The total row is added only when at least one customer came back, and its
                    ' Tag "0" makes edit, delete and service records ignore it.
                    l_litem.Text = "合计:"
                    l_litem.SubItems.Add("客户数:" + Trim((l_lngCount + 1).ToString))
                    l_litem.Tag = "0"
                    ListView1.Items.Add(l_litem)
                End If
            End If
            ' The shared result set is emptied once its rows are copied into the list.
            mds.Clear()
        End If

        If ListView1.Items.Count > l_intSelIndex Then
            ListView1.Items(l_intSelIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
Errorhandle:
        ' Any error ends the refresh quietly; rows added before it stay in the list.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '空值的列以" "占位, 保持各列对齐
    Private Sub AddTextItem(ByVal p_litem As ListViewItem, ByVal p_objValue As Object)
        If IsDBNull(p_objValue) Then
            p_litem.SubItems.Add(" ")
        Else
            p_litem.SubItems.Add(Trim(p_objValue.ToString))
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button3_Click(sender, e)
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same query as Button1.
            Call RefreshPosCustom()
        End If
    End Sub

    '查询
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshPosCustom()
    End Sub

    '添加客户
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NewForm As New frmPosCustomEdit

        ' List_No "0" with the new flag is passed to the edit form; the list is reloaded only when
        ' its m_blnUpdateFlag comes back True.
        NewForm.m_strListNo = "0"
        NewForm.m_blnNewFlag = True
        NewForm.ShowDialog()
        If NewForm.m_blnUpdateFlag = True Then
            Call RefreshPosCustom()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    '编辑客户
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要编辑的客户！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The total row is skipped without a message.
        If Trim(CStr(ListView1.SelectedItems(0).Tag)) = "0" Then Exit Sub

        Dim NewForm As New frmPosCustomEdit

        NewForm.m_blnNewFlag = False
        NewForm.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        NewForm.ShowDialog()
        If NewForm.m_blnUpdateFlag = True Then
            Call RefreshPosCustom()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    '删除客户
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim l_strCustomNo As String, l_strCustomName As String, l_strListNo As String

        On Error GoTo Errorhandle

        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的客户资料！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        l_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        If l_strListNo = "0" Then Exit Sub
        ' Column 0 is Custom_No and SubItems(1) is Custom_Name; both appear in the confirmation
        ' and the log line.
        l_strCustomNo = Trim(ListView1.SelectedItems(0).Text)
        l_strCustomName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)

        If MsgBox("确实要删除选择的客户资料吗？" & vbCrLf & vbCrLf & "客户:" & l_strCustomNo & "|" & l_strCustomName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        sqlstr = "Delete From Pos_Custom_Infor Where List_No=?"
        ' The Tag holds a List_No read from the database, so CInt can convert it; the deletion is
        ' logged and the list reloaded only after the statement succeeds.
        If RunCommSql(sqlstr, New Object() {CInt(l_strListNo)}, True, False) = True Then
            Call WriteUsedInform(False, "删除客户资料:" & l_strCustomNo & "|" & l_strCustomName & ",ID:" & l_strListNo)
            Call RefreshPosCustom()
        End If
        Exit Sub
Errorhandle:
        ' Errors are shown as a message and the list is left as it was.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '维护记录
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim NewForm As Form

        On Error GoTo Errorhandle
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要查看维护记录的客户！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(CStr(ListView1.SelectedItems(0).Tag)) = "0" Then Exit Sub

        '只保留一个客户维护管理窗口, 已打开时换成所选客户
        For Each NewForm In frmMain.MdiChildren
            ' Only the first frmPosCustomServe child found is closed.
            If TypeOf (NewForm) Is frmPosCustomServe Then
                NewForm.Close()
                Exit For
            End If
        Next
        ' The service window is built from the Custom_No in column 0, not the List_No Tag, and is
        ' maximized after Show makes it an MDI child of frmMain.
        NewForm = New frmPosCustomServe(Trim(ListView1.SelectedItems(0).Text))
        NewForm.MdiParent = frmMain
        NewForm.Show()
        NewForm.WindowState = FormWindowState.Maximized
        Exit Sub
Errorhandle:
        ' Any error, such as a failure creating the window, is dropped without a message.
        Err.Clear()
    End Sub

    '打印
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim NewForm As New frmListViewPrintSet

        ' The ListView itself is handed over, so the printout holds exactly the rows on screen,
        ' total row included, for the current search.
        NewForm.m_objListView = ListView1
        NewForm.m_strReportTitle = "客户资料信息"
        ' The subtitle records the locked chain and the time of printing.
        NewForm.m_strReportSubTitle = "分店:" & Trim(ComboBox3.Text) & ", 打印时间:" + CStr(Now)
        NewForm.m_blnPageVerTypeFlg = True
        NewForm.ShowDialog()
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub
End Class
