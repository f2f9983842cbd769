''' <summary>
''' Shows the sales staff of the selected chain and sales point in a list, with handlers to add,
''' edit, delete and print them. On load, the chain box is fixed to the current chain and InitBasic
''' fills the sales-point box; Timer1 then fires once to run the first RefreshPOSCustom.
''' RefreshPOSCustom builds the list from the two boxes through GetSelChainNo, and every add, edit
''' or delete that succeeds calls it again. Each item's Tag holds the row's List_No, which the edit
''' and delete handlers read back. Database work goes through the shared sqlstr and mds values and
''' the GetDateSet and RunCommSql helpers.
''' </summary>
Public Class frmPosSaler
    ''' <summary>
    ''' Set True when the form loads and cleared to False once the timer-driven first refresh has
    ''' run.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean
    '*************************************************************************************
    '函数名：Button5_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：按钮事件，关闭窗体
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    '*************************************************************************************
    '函数名：frmPosSaler_KeyDown
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：当按下Esc按钮后关闭窗体
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub frmPosSaler_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc goes through the same close path as the close button.
        If e.KeyCode = Keys.Escape Then
            Call Button5_Click(sender, e)
        End If
    End Sub

    '*************************************************************************************
    '函数名：frmPosInfor_Load
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：窗体初始化函数
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub frmPosInfor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' The chain box holds only the current chain as "No|Name" and is disabled, so
        ' GetSelChainNo(True) always reads this chain.
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False

        ' Fills the sales-point box before the timer runs the first list refresh.
        Call InitBasic()
        m_blnIsFristRef = True
        ' The list is not filled here; Timer1_Tick does it on its first tick, after Load has
        ' returned.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Stretches the group boxes and list with the form; GroupBox2 takes the height left below its
    ''' own top, and the list fills GroupBox2.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    '*************************************************************************************
    '函数名：frmPosInfor_Resize
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：窗体自适应
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub frmPosInfor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    '*************************************************************************************
    '函数名：Timer1_Tick
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：timer控件的定时事件
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes this a single-shot startup refresh.
        Timer1.Enabled = False
        ' InitBasic clears the sales-point box before refilling it, so this second call does not
        ' duplicate the entries added during Load.
        Call InitBasic()
        Call RefreshPOSCustom()

        m_blnIsFristRef = False

    End Sub
    '*************************************************************************************
    '函数名：Button4_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：打印事件
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim obj As New frmListViewPrintSet

        ' The print dialog gets the list control itself, including the "合计:" total row.
        obj.m_objListView = ListView1
        obj.m_strReportTitle = "销售人员信息"
        obj.m_strReportSubTitle = "打印时间:" & Now()

        obj.ShowDialog()
        ' ShowDialog is modal, so the dialog is disposed only after the user closes it.
        obj.Dispose()

        obj = Nothing
    End Sub

    '*************************************************************************************
    '函数名：InitBasic
    '输  入：
    '输  出：
    '功能描述：初始化基本信息
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Sub InitBasic()
        Dim m_lngCountID, m_lngID As Long
        Dim m_strTmp, m_strBasicType As String

        ' Any error jumps to the end and is cleared silently, which can leave the box partly
        ' filled.
        On Error GoTo InitBasic_Error

        ' Item order is "<所有>", then the local sales point, then the chain's other sales points
        ' from the query.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        m_strTmp = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Items.Add(m_strTmp)
        ' IdTemp and Basic_Type are constants, so every returned row matches the "营业点" case below.
        ' The query returns the chain's other sales points, since the local one is added above.
        sqlstr = "Select 1 As IdTemp,'营业点' As Basic_Type,Pos_Name As ItemText,Pos_No As ItemNo From Pos_Infor"
        ' Single quotes are doubled so the chain and sales-point numbers stay inside their SQL
        ' string literals.
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Pos_No<>'" & Replace(Trim(main_ParamList.m_strLocalPosNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngCountID = mds.Tables(0).Rows.Count
                If m_lngCountID > 0 Then
                    m_lngCountID = m_lngCountID - 1
                    For m_lngID = 0 To m_lngCountID
                        ' Each field is checked for DBNull before it is trimmed; a null type gives
                        ' "" and the row matches no case.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Basic_Type")) Then
                            m_strBasicType = Trim(mds.Tables(0).Rows(m_lngID).Item("Basic_Type"))
                        Else
                            m_strBasicType = ""
                        End If
                        Select Case m_strBasicType
                            Case "营业点"
                                ' Builds "ItemNo|ItemText", the same format GetSelChainNo later
                                ' splits on the first "|"; a null part leaves that side empty.
                                If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("ItemNo")) Then
                                    m_strTmp = Trim(mds.Tables(0).Rows(m_lngID).Item("ItemNo").ToString)
                                Else
                                    m_strTmp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("ItemText")) Then
                                    m_strTmp = m_strTmp & "|" & Trim(mds.Tables(0).Rows(m_lngID).Item("ItemText").ToString)
                                Else
                                    m_strTmp = m_strTmp & "|"
                                End If
                                ComboBox2.Items.Add(m_strTmp)
                        End Select
                    Next
                End If
            End If
            ' Clears the shared dataset's tables so the next query starts empty.
            mds.Clear()
        End If

        ' The box always starts on the local sales point, not on "<所有>".
        m_strTmp = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Text = m_strTmp


        Exit Sub
InitBasic_Error:
        Err.Clear()
    End Sub 'End InitBasic

    '*************************************************************************************
    '函数名：GetSelChainNo
    '输  入：p_blnIsChain-布尔型，是否只提取连锁号
    '输  出：
    '返  回：字符串,提取到的连锁号、分店号
    '功能描述：从信息展示中提取连锁号或者营业点号
    '设计日期：2010年07月13日
    '修改说明：
    '*************************************************************************************
    Private Function GetSelChainNo(ByVal p_blnIsChain As Boolean) As String
        ' Returns the number before the first "|" in the chain box (True) or the sales-point box
        ' (False); "<所有>" or text without a "|" gives "".
        Dim m_lngLen As Long
        Dim m_strTmp As String

        On Error GoTo GetSelChainNo_Error

        ' The error path returns this value, so any failure gives "".
        GetSelChainNo = ""
        If p_blnIsChain = True Then
            m_strTmp = Trim(ComboBox3.Text)
        Else
            m_strTmp = Trim(ComboBox2.Text)
        End If
        If Trim(m_strTmp) = "<所有>" Then
            m_strTmp = ""
        Else
            ' Example: "001|Central" gives InStr 4 and Mid(…, 1, 3) returns "001".
            m_lngLen = InStr(m_strTmp, "|")
            If m_lngLen > 0 Then
                m_strTmp = Mid(m_strTmp, 1, m_lngLen - 1)
            Else
                m_strTmp = ""
            End If
        End If
        ' The normal path returns here, before the error label.
        Return (m_strTmp)

GetSelChainNo_Error:
        Err.Clear()
        Return GetSelChainNo
    End Function



    '*************************************************************************************
    '函数名：RefreshPOSCustom
    '输  入：
    '输  出：
    '功能描述：刷新营销员信息列表
    '设计日期：2010年08月04日
    '修改说明：
    '*************************************************************************************
    Private Sub RefreshPOSCustom()
        ' The index of the selected row is kept so the same position can be selected again after
        ' the reload.
        Dim m_lngPreFocus As Integer
        Dim m_lngCount, m_lngID As Long
        Dim m_strChainNo, m_strPosNo As String
        Dim m_lisItem As ListViewItem

        On Error GoTo RefreshPOSCustom_Error

        ' The wait indicator must be closed on both exit paths below, including the error label.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_lngPreFocus = 0
        If ListView1.SelectedItems.Count > 0 Then
            m_lngPreFocus = ListView1.SelectedItems(0).Index
        End If

        '加载数据到表中
        ListView1.Items.Clear()
        ' "<所有>" gives an empty sales-point number, so the Pos_No filter is left out and every
        ' sales point of the chain is listed.
        m_strChainNo = Trim(GetSelChainNo(True))
        m_strPosNo = Trim(GetSelChainNo(False))
        sqlstr = "Select * From Pos_Saler"
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(m_strChainNo), "'", "''") & "'"
        If Trim(m_strPosNo) <> "" Then
            sqlstr = sqlstr & " And Pos_No='" & Replace(Trim(m_strPosNo), "'", "''") & "'"
        End If
        ' Each row becomes one list item: Pos_No as the text, then name, ReturnPer, phone, address
        ' and remarks as sub-items.
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngCount = mds.Tables(0).Rows.Count
                If m_lngCount > 0 Then
                    ' The count is turned into the last index; with 3 rows the loop runs 0 to 2
                    ' and the total row shows "人数:3".
                    m_lngCount = m_lngCount - 1
                    For m_lngID = 0 To m_lngCount
                        m_lisItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Pos_No")) Then
                            m_lisItem.Text = mds.Tables(0).Rows(m_lngID).Item("Pos_No").ToString
                        Else
                            ' Nulls become a single space, which Trim turns back into "", so the
                            ' delete handler rejects a row with a null Pos_No.
                            m_lisItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Saler_Name")) Then
                            m_lisItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngID).Item("Saler_Name").ToString))
                        Else
                            m_lisItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("ReturnPer")) Then
                            m_lisItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngID).Item("ReturnPer").ToString))
                        Else
                            m_lisItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Tel_No")) Then
                            m_lisItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngID).Item("Tel_No").ToString))
                        Else
                            m_lisItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Address")) Then
                            m_lisItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngID).Item("Address").ToString))
                        Else
                            m_lisItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngID).Item("Remarks")) Then
                            m_lisItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngID).Item("Remarks").ToString))
                        Else
                            m_lisItem.SubItems.Add(" ")
                        End If
                        ' List_No is read without a DBNull check; a null gives an empty tag, which
                        ' the delete handler's IsNumeric test rejects.
                        m_lisItem.Tag = Trim(mds.Tables(0).Rows(m_lngID).Item("List_No").ToString)
                        ListView1.Items.Add(m_lisItem)
                    Next

                    ' A total row is added only when rows came back; an empty result leaves the
                    ' list empty.
                    m_lisItem = New ListViewItem
                    m_lisItem.Text = "合计:"
                    m_lisItem.SubItems.Add("人数:" & Trim((m_lngCount + 1).ToString))
                    m_lisItem.SubItems.Add(" ")
                    m_lisItem.SubItems.Add(" ")
                    m_lisItem.SubItems.Add(" ")
                    m_lisItem.SubItems.Add(" ")
                    ' Tag "0" marks the total row, and the edit and delete handlers recognise it
                    ' by its "合计:" text.
                    m_lisItem.Tag = "0"
                    ListView1.Items.Add(m_lisItem)
                End If
            End If
            mds.Clear()
        End If

        ' If the list is now shorter, for example 4 items when index 5 was selected, nothing is
        ' selected.
        If ListView1.Items.Count > m_lngPreFocus Then
            ListView1.Items(m_lngPreFocus).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On error the wait indicator is still closed, and the list keeps whatever was added before the
' failure.
RefreshPOSCustom_Error:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '*************************************************************************************
    '函数名：Button1_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：添加营销员
    '设计日期：2010年08月04日
    '修改说明：
    '*************************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m_frmPosSalerEdit As New frmPosSalerEdit

        ' List_No "0" together with m_blnNewFlag asks the edit form for a new record.
        m_frmPosSalerEdit.m_strListNo = "0"
        m_frmPosSalerEdit.m_blnNewFlag = True
        m_frmPosSalerEdit.ShowDialog()
        ' The list is reloaded only when the edit form reports a saved change.
        If m_frmPosSalerEdit.m_blnUpdateFlag = True Then
            '刷新数据列表
            Call RefreshPOSCustom()
        End If

        m_frmPosSalerEdit.Dispose()
        m_frmPosSalerEdit = Nothing
    End Sub


    '*************************************************************************************
    '函数名：Button6_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：查询营销员信息
    '设计日期：2010年08月04日
    '修改说明：
    '*************************************************************************************
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call RefreshPOSCustom()
    End Sub

    '*************************************************************************************
    '函数名：Button2_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：编辑营销员信息
    '设计日期：2010年08月04日
    '修改说明：
    '*************************************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的营销员！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The total row has no saler record behind it, so editing it is ignored.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        Dim m_frmPosSalerEdit As New frmPosSalerEdit

        m_frmPosSalerEdit.m_blnNewFlag = False
        ' The selected item's Tag holds its List_No and tells the edit form which record to load.
        m_frmPosSalerEdit.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        m_frmPosSalerEdit.ShowDialog()
        If m_frmPosSalerEdit.m_blnUpdateFlag = True Then
            '刷新列表
            Call RefreshPOSCustom()
        End If

        m_frmPosSalerEdit.Dispose()
        m_frmPosSalerEdit = Nothing
    End Sub

    '*************************************************************************************
    '函数名：Button3_Click
    '输  入：sender-触发该事件的对象
    '       ：e-事件参数
    '输  出：
    '功能描述：删除营销员
    '设计日期：2010年08月04日
    '修改说明：
    '*************************************************************************************
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim m_strPosNo As String
        Dim m_strPosName As String
        Dim m_strListNo As String

        ' Errors here are shown to the user, unlike the silent handlers in the load and refresh
        ' code.
        On Error GoTo Button3_Click_Error

        If ListView1.SelectedItems.Count > 0 Then
            ' Values are read before the checks so that the audit text below can name the sales
            ' point and the saler.
            m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            m_strPosNo = Trim(ListView1.SelectedItems(0).Text)
            m_strPosName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的营销员信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        ' The total row is skipped without a message.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        If Trim(m_strPosNo) = "" Then
            MsgBox("请选择要删除的营销员信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        ' Nothing is deleted unless the user answers Yes.
        If MsgBox("确实要删除选择的营销员信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No Then Exit Sub

        ' List_No is put into the SQL without quotes, so only a numeric tag is let through; an
        ' empty tag fails here and nothing happens.
        If Not IsNumeric(Trim(m_strListNo)) Then Exit Sub
        sqlstr = "Delete Pos_Saler Where List_No=" & Trim(m_strListNo)
        ' The list is reloaded and the log entry written only when RunCommSql reports success.
        If RunCommSql(sqlstr, True, False) Then
            '刷新信息列表
            Call RefreshPOSCustom()
            ' Logs the deletion with the sales point and the name taken before the reload.
            Call WriteUsedInform(False, "删除营销人员:营业点" & Trim(m_strPosNo) & ",名称:" & Trim(m_strPosName))
        End If

        Exit Sub
Button3_Click_Error:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking edits only while the edit button is enabled.
        If Button2.Enabled = True Then
            Call Button2_Click(sender, e)
        End If
    End Sub
End Class
