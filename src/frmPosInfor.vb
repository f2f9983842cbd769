Option Strict Off
Option Explicit On
''' <summary>
''' 营业点设置: 本分店的营业点(Pos_Infor)列表, 在上方输入框中添加、修改, 删除所选营业点。
''' 营业点号在分店内唯一; 行的Tag保存营业点号, 修改和删除按它定位。
''' </summary>
Public Class frmPosInfor

    Private Sub frmPosInfor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses Button5's close handler.
            Call Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosInfor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' There is a single disabled chain entry, and every query on this form filters by
        ' m_strSelChainNo.
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False

        TextBox1.Text = ""
        TextBox2.Text = ""
        ' The rate box starts at "0" so a new pos passes the IsNumeric check in SavePosInfor
        ' without a rate being typed.
        TextBox3.Text = "0"
        ' Loading is deferred to the timer, whose tick disables it, so the list loads once after
        ' the form appears.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call RefreshPosInfor()
    End Sub

    '刷新营业点列表
    Private Sub RefreshPosInfor()
        Dim l_lngCount As Long, i As Long
        Dim l_litem As ListViewItem
        Dim l_intSelIndex As Integer

        ' Errors jump to L0, which closes the wait panel and clears the error silently. The list
        ' keeps whatever rows were added before the failure.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        l_intSelIndex = 0
        ' Keeps the selected position so the same index is reselected after reloading, or the
        ' first row when nothing was selected.
        If ListView1.SelectedItems.Count > 0 Then l_intSelIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        sqlstr = "Select Pos_No,Pos_Name,Pos_RetRate From Pos_Infor Where Chain_No=? Order By Pos_No ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    ' Turns the row count into the last index for the inclusive loop, so 3 rows
                    ' give i = 0..2.
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        l_litem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_No")) Then
                            l_litem.Text = Trim(mds.Tables(0).Rows(i)("Pos_No").ToString)
                        Else
                            l_litem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_Name")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Pos_Name").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Pos_RetRate")) Then
                            ' Converting through CDbl shows the rate as a number, so a stored 0.50
                            ' appears as "0.5". A NULL rate shows as "0".
                            l_litem.SubItems.Add(Trim(CDbl(mds.Tables(0).Rows(i)("Pos_RetRate")).ToString))
                        Else
                            l_litem.SubItems.Add("0")
                        End If
                        ' The Tag keeps the pos number as loaded. SavePosInfor and the delete
                        ' handler use it as the key, so typing a new number in TextBox1 does not
                        ' change which row is updated.
                        l_litem.Tag = Trim(l_litem.Text)
                        ListView1.Items.Add(l_litem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If ListView1.Items.Count > l_intSelIndex Then
            ListView1.Items(l_intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            ' Columns 0, 1 and 2 are number, name and rate, which are copied into the three edit
            ' boxes.
            TextBox1.Text = Trim(ListView1.SelectedItems(0).Text)
            TextBox2.Text = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            TextBox3.Text = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        End If
    End Sub

    '保存营业点: p_blnNewFlag为True时添加, 否则修改所选营业点
    Private Function SavePosInfor(ByVal p_blnNewFlag As Boolean) As Boolean
        ' The old number is set only when modifying and stays "" when adding.
        Dim l_strOldPosNo As String = ""
        Dim l_blnHave As Boolean = False

        On Error GoTo L0
        SavePosInfor = False

        If p_blnNewFlag = False Then
            If ListView1.SelectedItems.Count < 1 Then
                MsgBox("请选择要修改的营业点！", MsgBoxStyle.Information, "提示")
                Exit Function
            End If
            l_strOldPosNo = Trim(ListView1.SelectedItems(0).Tag)
        End If
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入营业点号！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入营业点名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Function
        End If
        ' IsNumeric guards the later CDbl calls: "abc" is rejected, while "0.05" passes.
        If Not IsNumeric(Trim(TextBox3.Text)) Then
            MsgBox("请输入正确的提成比率！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Function
        End If

        '检查营业点号是否已经存在
        If p_blnNewFlag = True Or l_strOldPosNo <> Trim(TextBox1.Text) Then
            sqlstr = "Select Pos_No From Pos_Infor Where Chain_No=? And Pos_No=?"
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(TextBox1.Text)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then l_blnHave = True
                End If
                mds.Clear()
            End If
            If l_blnHave = True Then
                MsgBox("已经存在营业点号为 " & Trim(TextBox1.Text) & " 的营业点！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
        End If

        If p_blnNewFlag = True Then
            sqlstr = "Insert Into Pos_Infor(Chain_No,Pos_No,Pos_Name,Pos_RetRate) Values(?,?,?,?)"
            ' The function returns RunCommSql's result. The log entry is written only on success,
            ' and the button handlers refresh the list only when True is returned.
            SavePosInfor = RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(TextBox1.Text), Trim(TextBox2.Text), CDbl(Trim(TextBox3.Text))}, True, False)
            If SavePosInfor = True Then
                Call WriteUsedInform(False, "添加营业点:" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
            End If
        Else
            sqlstr = "Update Pos_Infor Set Pos_No=?,Pos_Name=?,Pos_RetRate=? Where Chain_No=? And Pos_No=?"
            ' The new number, name and rate bind first, then the chain and old number locate the
            ' row. Changing the number therefore rewrites that row's key.
            SavePosInfor = RunCommSql(sqlstr, New Object() {Trim(TextBox1.Text), Trim(TextBox2.Text), CDbl(Trim(TextBox3.Text)), Trim(main_ParamList.m_strSelChainNo), l_strOldPosNo}, True, False)
            If SavePosInfor = True Then
                Call WriteUsedInform(False, "修改营业点:" & l_strOldPosNo & "=>" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
            End If
        End If
        Exit Function
L0:
        ' The function returns whatever was last assigned: False unless the save had already
        ' succeeded before the error.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    '添加营业点
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The list is reloaded only after a successful save and keeps the previously selected
        ' index.
        If SavePosInfor(True) = True Then
            Call RefreshPosInfor()
        End If
    End Sub

    '修改营业点
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SavePosInfor(False) = True Then
            Call RefreshPosInfor()
        End If
    End Sub

    '删除营业点
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim l_strPosNo As String, l_strPosName As String

        On Error GoTo L0

        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的营业点！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The key comes from the Tag. The name comes from column 1 and is used for the
        ' confirmation and the log.
        l_strPosNo = Trim(ListView1.SelectedItems(0).Tag)
        l_strPosName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)

        If MsgBox("确实要删除选择的营业点吗？" & vbCrLf & vbCrLf & "营业点:" & l_strPosNo & "|" & l_strPosName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        sqlstr = "Delete From Pos_Infor Where Chain_No=? And Pos_No=?"
        If RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), l_strPosNo}, True, False) = True Then
            Call WriteUsedInform(False, "删除营业点:" & l_strPosNo & "|" & l_strPosName)
            Call RefreshPosInfor()
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '打印
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim obj As New frmListViewPrintSet

        ' The print form receives the ListView, and the subtitle adds the chain shown in
        ' ComboBox3.
        obj.m_objListView = ListView1
        obj.m_strReportTitle = "营业点信息"
        obj.m_strReportSubTitle = "分店:" & Trim(ComboBox3.Text) & ", 打印时间:" & Now()
        obj.ShowDialog()
        obj.Dispose()
        obj = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class
