' Lists the supplier records (table Pos_Company) for the current chain and a chosen point of sale
' in ListView1, and lets the user add, edit, delete, print and open account records for them. Load
' fills the locked chain combo and starts Timer1, whose single tick fills the point-of-sale combo
' with InitBasic, loads the list with RefreshPOSCompany, and then enables Button2 to Button5 only
' for the permissions the user holds. RefreshPOSCompany reads its filters back out of both combos
' through GetSelChainNo. Each row keeps its List_No in Tag, which the edit and delete actions use
' as the record key. Every query shares the module-level sqlstr and mds.
Option Strict Off
Option Explicit On
Public Class frmPosCompany
    ''' <summary>
    ''' Set True in Load and cleared only once the first timer tick has finished loading.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean      '是否第一次刷新

    Private Sub frmPosCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the close button's handler, so it behaves exactly like Button8.
            Call Button8_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        m_blnIsFristRef = True

        ' The chain combo holds a single "No|Name" entry, and GetSelChainNo(False) later cuts the
        ' chain number out of it.
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ' Locked, so every query stays on the chain selected elsewhere in the program.
        ComboBox3.Enabled = False
        ' Loading is deferred to the timer tick instead of running inside Load.
        Timer1.Enabled = True
    End Sub

    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes the tick run only once.
        Timer1.Enabled = False

        ' All four action buttons start disabled so that only those passing their GetUserLimits
        ' check below become usable.
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False

        '初始化基础类别
        Call InitBasic()

        '刷新供应商基础信息
        Call RefreshPOSCompany()

        If GetUserLimits("men_bar134") = True Then
            Button2.Enabled = True
        End If

        If GetUserLimits("men_bar135") = True Then
            Button3.Enabled = True
        End If

        If GetUserLimits("men_bar136") = True Then
            Button4.Enabled = True
        End If

        If GetUserLimits("men_bar137") = True Then
            Button5.Enabled = True
        End If

        m_blnIsFristRef = False
    End Sub

    Private Sub InitBasic()
        On Error GoTo Errorhandle

        '初始化营业点
        ComboBox2.Items.Clear()
        ' "<所有>" must stay the first entry; GetSelChainNo turns it into an empty number, which
        ' removes the Pos_No filter.
        ComboBox2.Items.Add("<所有>")

        Dim l_lngCount As Long, i As Long
        Dim l_strType As String

        ' The local point of sale is added directly, so it appears even if the query below returns
        ' nothing.
        Dim l_strItem As String = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Items.Add(l_strItem)

        '初始化营业点信息
        sqlstr = "Select 1 As IdTemp,'营业点' As Basic_Type,Pos_Name As ItemText,Pos_No As ItemNo From Pos_Infor"
        sqlstr = sqlstr + " Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        ' The local point of sale is excluded here because it was already added above.
        sqlstr = sqlstr + " And Pos_No<>'" & Replace(Trim(main_ParamList.m_strLocalPosNo), "'", "''") & "'"
        sqlstr = sqlstr + " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) Then
                            l_strType = Trim(mds.Tables(0).Rows(i)("Basic_Type"))
                        Else
                            l_strType = ""
                        End If

                        ' The query sets Basic_Type to the constant '营业点' on every row, so each
                        ' returned row takes this branch.
                        Select Case l_strType
                            Case "营业点"   '营业点
                                l_strItem = "" : If Not IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) Then l_strItem = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                ' Each entry has the form "No|Name"; a null name still leaves the
                                ' trailing "|" that GetSelChainNo needs.
                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemText")) Then l_strItem = l_strItem + "|" + Trim(mds.Tables(0).Rows(i)("ItemText").ToString) Else l_strItem = l_strItem + "|"
                                ComboBox2.Items.Add(l_strItem)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        '当前营业点
        l_strItem = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ' Selecting the local point of sale makes the first refresh show only its suppliers, not
        ' all of them.
        ComboBox2.Text = l_strItem

        Exit Sub
Errorhandle:
        ' Any error is dropped, leaving the combo with whatever entries were already added.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the text before the first "|" in ComboBox2 when p_blnPosNo is True, or in ComboBox3
    ''' otherwise. For example, "001|Main" gives "001", while "&lt;所有&gt;" or text without a "|"
    ''' gives "".
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_blnPosNo As Boolean) As String
        On Error GoTo Errorhandle

        ' Preset so that an error jumping to the handler still returns an empty string.
        GetSelChainNo = ""

        '分店
        Dim l_strSelChainNo As String
        Dim l_lngLen As Long

        If p_blnPosNo = True Then
            l_strSelChainNo = Trim(ComboBox2.Text)
        Else
            l_strSelChainNo = Trim(ComboBox3.Text)
        End If

        If Trim(l_strSelChainNo) = "<所有>" Then
            l_strSelChainNo = ""
        Else
            l_lngLen = InStr(l_strSelChainNo, "|")
            If l_lngLen > 0 Then
                l_strSelChainNo = Mid(l_strSelChainNo, 1, l_lngLen - 1)
            Else
                l_strSelChainNo = ""
            End If
        End If

        GetSelChainNo = l_strSelChainNo

        Exit Function
Errorhandle:
        Err.Clear()
    End Function

    '刷新供应商基础信息
    Private Sub RefreshPOSCompany()
        On Error GoTo Errorhandle

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '获取要选定的位置索引
        Dim l_lngGetIndex As Integer = 0
        ' Remembers the selected row's position so the same position can be selected again after
        ' the reload.
        If ListView1.SelectedItems.Count > 0 Then l_lngGetIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long
        Dim l_strChainNo As String, l_strPosNo As String

        '分店
        l_strChainNo = Trim(GetSelChainNo(False))

        '营业点
        l_strPosNo = Trim(GetSelChainNo(True))

        ' The chain filter is always applied; an empty chain number still produces Chain_No=''.
        sqlstr = "Select * From Pos_Company Where Chain_No='" + Replace(Trim(l_strChainNo), "'", "''") + "'"
        ' The Pos_No condition is added only for a real point of sale, so "<所有>" lists every
        ' supplier of the chain.
        If Trim(l_strPosNo).Length > 0 Then
            sqlstr = sqlstr + " And Pos_No='" + Replace(Trim(l_strPosNo), "'", "''") + "'"
        End If

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        l_litem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_No")) Then
                            ' Comp_No becomes the row text, which Button4 and Button5 read as the
                            ' supplier code.
                            l_litem.Text = (mds.Tables(0).Rows(i)("Comp_No").ToString)
                        Else
                            ' Null columns get a single space so that every row keeps its sub-item
                            ' positions aligned.
                            l_litem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_Name")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_Name").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_Type")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_Type").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_State")) Then
                            ' Comp_State 1 is shown as 注销; any other value, or null, is shown as
                            ' 在册.
                            If mds.Tables(0).Rows(i)("Comp_State") = 1 Then
                                l_litem.SubItems.Add("注销")
                            Else
                                l_litem.SubItems.Add("在册")
                            End If
                        Else
                            l_litem.SubItems.Add("在册")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_LinkMan")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_LinkMan").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_Tel")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_Tel").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_Address")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_Address").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Comp_Remarks")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Comp_Remarks").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("List_No")) Then
                            ' List_No travels in Tag and is the key that Button3 and Button4 pass
                            ' on.
                            l_litem.Tag = mds.Tables(0).Rows(i)("List_No").ToString
                        Else
                            l_litem.Tag = " "
                        End If
                        ListView1.Items.Add(l_litem)
                    Next

                    '加入一行合计
                    l_litem = New ListViewItem
                    ' The totals row is added only when at least one record was read. Its text
                    ' "合计:" is how the edit, delete and account-record handlers recognise it and
                    ' skip it.
                    l_litem.Text = "合计:"
                    ' l_lngCount was lowered by one for the loop, so one is added back. With 5
                    ' rows, l_lngCount is 4 and the cell reads "公司数:5".
                    l_litem.SubItems.Add("公司数:" + Trim((l_lngCount + 1).ToString))
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    ListView1.Items.Add(l_litem)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects by position only if that position still exists. With the default 0, the first
        ' row is selected whenever the list is not empty.
        If ListView1.Items.Count > l_lngGetIndex Then
            ListView1.Items(l_lngGetIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()

        Exit Sub
Errorhandle:
        ' The wait panel is closed on the error path too, so it cannot stay on screen after a
        ' failed query.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking opens the editor only when the user's permission has enabled Button3.
        If Button3.Enabled = True Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    '刷新
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshPOSCompany()

    End Sub

    '添加供应商
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NewOrderForm As New frmPosCompanyEdit

        ' List number "0" together with m_blnNewFlag asks the editor for a new record.
        NewOrderForm.m_strListNo = "0"
        NewOrderForm.m_blnNewFlag = True
        NewOrderForm.ShowDialog()
        ' The list is reloaded only when the editor reports that it saved something.
        If NewOrderForm.m_blnUpdateFlag = True Then
            Call RefreshPOSCompany()
        End If
        NewOrderForm.Dispose()
        NewOrderForm = Nothing
    End Sub

    '修改供应商
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的供应商！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then
            Exit Sub
        End If

        Dim NewOrderForm As New frmPosCompanyEdit

        NewOrderForm.m_blnNewFlag = False
        ' Tag carries the List_No set by RefreshPOSCompany.
        NewOrderForm.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        NewOrderForm.ShowDialog()
        If NewOrderForm.m_blnUpdateFlag = True Then
            Call RefreshPOSCompany()
        End If
        NewOrderForm.Dispose()
        NewOrderForm = Nothing
    End Sub

    '删除供应商
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Errorhandle

        Dim l_strPosCode As String, l_strPosName As String, l_strListNo As String

        If ListView1.SelectedItems.Count > 0 Then
            l_strPosCode = Trim(ListView1.SelectedItems(0).Text)
            l_strPosName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            l_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        Else
            MsgBox("请选择要删除的供应商资料！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The totals row is ignored without any message.
        If Trim(l_strPosCode) = "合计:" Then Exit Sub
        If Trim(l_strPosCode) = "" Then
            MsgBox("请选择要删除的供应商资料！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的供应商信息吗？" & Chr(13) & Chr(13) & "一旦删除,该供应商下的所有信息将删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        '删除供应商信息
        If Not IsNumeric(Trim(l_strListNo)) Then Exit Sub
        sqlstr = "Delete Pos_Company Where List_No=" & Trim(l_strListNo)
        ' The list is refreshed and the operation logged only when the delete command reports
        ' success; the log records code, name and List_No.
        If RunCommSql(sqlstr, True, False) = True Then
            '刷新(包括记录操作员使用记录)
            Call RefreshPOSCompany()
            Call WriteUsedInform(False, "删除供应商:" + Trim(l_strPosCode) & "|" & Trim(l_strPosName) + ",ID:" + Trim(l_strListNo))
        End If

        Exit Sub
Errorhandle:
        ' Unlike the other handlers, errors here are shown to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '往来记录
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Errorhandle
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要查看往来账的供应商！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then
            Exit Sub
        End If

        Dim l_strCompCode As String, l_strCompName As String
        Dim NewOrderForm As Form

        l_strCompCode = Trim(ListView1.SelectedItems(0).Text)
        l_strCompName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Dim l_strCompKey As String
        l_strCompKey = l_strCompCode & "|" & l_strCompName

        ' Only one account-record window is kept. If one already exists it is brought forward as
        ' it is, without the newly selected supplier key being passed to it.
        For Each NewOrderForm In frmMain.MdiChildren
            If TypeOf (NewOrderForm) Is frmPosCompanyDubt Then
                NewOrderForm.Activate()
                NewOrderForm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        ' The window is created with the "code|name" key of the selected supplier.
        NewOrderForm = New frmPosCompanyDubt(l_strCompKey, "")
        NewOrderForm.MdiParent = frmMain
        NewOrderForm.Show()
        NewOrderForm.WindowState = FormWindowState.Maximized

        Exit Sub
Errorhandle:
        Err.Clear()
    End Sub

    '打印
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim NewOrderForm As New frmListViewPrintSet

        ' The print dialog receives the ListView itself, so the printout matches what is on
        ' screen, totals row included.
        NewOrderForm.m_objListView = ListView1
        NewOrderForm.m_strReportTitle = "供应商资料信息"
        ' The subtitle shows the time the dialog was opened.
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
