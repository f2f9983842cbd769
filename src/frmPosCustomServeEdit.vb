Option Strict Off
Option Explicit On
''' <summary>
''' 添加或编辑一条客户维护记录(Pos_Custom_MPList)。新记录时m_strDefCustomNo为默认客户编号,
''' 也可通过选择客户(frmPosCustomSel)另选; 保存为已处理时记下处理人。营业账单管理使用本窗体的
''' 默认实例。
''' </summary>
Public Class frmPosCustomServeEdit
    Public m_blnNewFlag As Boolean          '新建信息的标志
    Public m_strDefCustomNo As String       '新记录的默认客户编号
    ''' <summary>
    ''' Passed through Val as the update key, and used by InitServeInfor to load the record when
    ''' m_blnNewFlag is False.
    ''' </summary>
    Public m_strListNo As String            '记录编号("0"为新记录)
    ''' <summary>
    ''' Only Button1_Click sets this to True, after a successful save. Load resets it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '信息是否更新的标志
    ''' <summary>
    ''' Holds the handler already stored on the record, so re-saving a handled record keeps the
    ''' original handler instead of the current user.
    ''' </summary>
    Private m_strDoWithUser As String       '已记录的处理人

    Private Sub frmPosCustomServeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCustomServeEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim l_datNow As Date

        Call SetFormIcon(Me)

        ' InitBasic fills the type list before InitServeInfor sets ComboBox1.Text from the record.
        Call InitBasic()
        ComboBox2.Items.Add("未处理")
        ComboBox2.Items.Add("已处理")
        ComboBox2.Text = "未处理"

        ' Both pickers start at the value from GetServerDate. InitServeInfor replaces each one
        ' only when the record's value is not null.
        l_datNow = GetServerDate(True)
        DateTimePicker1.Value = l_datNow
        DateTimePicker2.Value = l_datNow
        TextBox1.Text = ""
        ' Tag "0" means no customer is chosen. SaveServeInfor refuses to save while Val(Tag) is 0.
        TextBox1.Tag = "0"
        m_strDoWithUser = ""
        Label9.Text = "登记人: " & Trim(main_ParamList.m_strUserName)

        If m_blnNewFlag = True Then
            If Trim(m_strDefCustomNo) <> "" Then Call InitCustomInfor()
        Else
            ' The customer cannot be changed while editing, and the update statement does not
            ' write Custom_ListNo either.
            Button3.Enabled = False
            Call InitServeInfor()
        End If
        m_blnUpdateFlag = False
    End Sub

    '初始化维护类型
    Private Sub InitBasic()
        Dim l_lngCount As Long, i As Long

        On Error GoTo errProc
        ComboBox1.Items.Clear()
        sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='维护类型' And Item_Temp=? Order By Item_Value"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Value").ToString))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '按默认客户编号取客户
    Private Sub InitCustomInfor()
        ' Looks up the default number as an exact Custom_No in the local chain and stores that
        ' customer's List_No in TextBox1.Tag. With no match the box stays empty and the Tag stays
        ' "0".
        On Error GoTo errProc
        sqlstr = "Select List_No,Custom_No,Custom_Name From Pos_Custom_Infor Where Chain_No=? And Custom_No=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strLocalChainNo), Trim(m_strDefCustomNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    TextBox1.Text = Trim(mds.Tables(0).Rows(0)("Custom_No").ToString) & "|" & Trim(mds.Tables(0).Rows(0)("Custom_Name").ToString)
                    TextBox1.Tag = Trim(mds.Tables(0).Rows(0)("List_No").ToString)
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '读取维护记录
    Private Sub InitServeInfor()
        ' Loads the record joined with its customer. If no row matches, the controls keep the
        ' defaults set in Load. Errors are shown and swallowed.
        On Error GoTo errProc
        sqlstr = "Select a.*,b.Custom_No,b.Custom_Name From Pos_Custom_MPList a,Pos_Custom_Infor b Where a.Custom_ListNo=b.List_No And a.List_No=?"
        mds = GetDateSet(sqlstr, New Object() {Val(m_strListNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        TextBox1.Text = Trim(.Item("Custom_No").ToString) & "|" & Trim(.Item("Custom_Name").ToString)
                        TextBox1.Tag = Trim(.Item("Custom_ListNo").ToString)
                        TextBox2.Text = Trim(.Item("MP_Name").ToString)
                        ComboBox1.Text = Trim(.Item("MP_Type").ToString)
                        If Not IsDBNull(.Item("MP_Time")) Then DateTimePicker1.Value = CDate(.Item("MP_Time"))
                        TextBox3.Text = Trim(.Item("MP_Remarks").ToString)
                        ' The state changes only when the stored value is "已处理". Any other value
                        ' leaves the "未处理" set in Load.
                        If Trim(.Item("MP_State").ToString) = "已处理" Then ComboBox2.Text = "已处理"
                        If Not IsDBNull(.Item("DoWith_Time")) Then DateTimePicker2.Value = CDate(.Item("DoWith_Time"))
                        TextBox4.Text = Trim(.Item("DoWith_Result").ToString)
                        m_strDoWithUser = Trim(.Item("DoWith_User").ToString)
                        ' Replaces the current-user text set in Load with the original registrar,
                        ' then appends the registration time and the handler when they are
                        ' present.
                        Label9.Text = "登记人: " & Trim(.Item("Trade_User").ToString)
                        If Not IsDBNull(.Item("Trade_Time")) Then Label9.Text = Label9.Text & "  登记时间: " & CDate(.Item("Trade_Time")).ToString("yyyy-MM-dd HH:mm")
                        If m_strDoWithUser <> "" Then Label9.Text = Label9.Text & "  处理人: " & m_strDoWithUser
                    End With
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only after RunCommSql reports success. Validation failures and errors return
    ''' False and keep the dialog open.
    ''' </summary>
    Private Function SaveServeInfor() As Boolean
        Dim l_objDoWithTime As Object = Nothing
        Dim l_strDoWithUser As String = ""

        On Error GoTo errProc
        SaveServeInfor = False
        If Val(TextBox1.Tag) = 0 Then
            MsgBox("请选择客户！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入维护项目！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Function
        End If

        '已处理的记录记下处理时间和处理人(已有处理人时保留)
        If ComboBox2.Text = "已处理" Then
            ' While the state is "未处理", l_objDoWithTime stays Nothing and l_strDoWithUser stays
            ' "". Saving an edited record back to unprocessed therefore clears its handling time
            ' and handler.
            l_objDoWithTime = DateTimePicker2.Value
            l_strDoWithUser = m_strDoWithUser
            If l_strDoWithUser = "" Then l_strDoWithUser = Trim(main_ParamList.m_strUserName)
        End If

        If m_blnNewFlag = True Then
            sqlstr = "Insert Into Pos_Custom_MPList(Custom_ListNo,Chain_No,Trade_Time,Trade_User,MP_Name,MP_Time,MP_Type,MP_State,MP_Remarks"
            ' Trade_Time comes from the database's GetDate(), not the client clock. Trade_User is
            ' the current user.
            sqlstr = sqlstr & ",DoWith_Time,DoWith_User,DoWith_Result) Values(?,?,GetDate(),?,?,?,?,?,?,?,?,?)"
            ' Chain_No comes from the selected chain, which frmPosCustomServe filters on. The 11
            ' values follow the 11 placeholders in order.
            SaveServeInfor = RunCommSql(sqlstr, New Object() {CInt(Val(TextBox1.Tag)), Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strUserName), Trim(TextBox2.Text), DateTimePicker1.Value, Trim(ComboBox1.Text), Trim(ComboBox2.Text), Trim(TextBox3.Text), l_objDoWithTime, l_strDoWithUser, Trim(TextBox4.Text)}, True, False)
            If SaveServeInfor = True Then
                Call WriteUsedInform(False, "添加客户维护:" & Trim(TextBox1.Text) & "," & Trim(TextBox2.Text))
            End If
        Else
            ' The update leaves the customer, chain and registration fields unchanged.
            sqlstr = "Update Pos_Custom_MPList Set MP_Name=?,MP_Time=?,MP_Type=?,MP_State=?,MP_Remarks=?,DoWith_Time=?,DoWith_User=?,DoWith_Result=? Where List_No=?"
            SaveServeInfor = RunCommSql(sqlstr, New Object() {Trim(TextBox2.Text), DateTimePicker1.Value, Trim(ComboBox1.Text), Trim(ComboBox2.Text), Trim(TextBox3.Text), l_objDoWithTime, l_strDoWithUser, Trim(TextBox4.Text), Val(m_strListNo)}, True, False)
            If SaveServeInfor = True Then
                Call WriteUsedInform(False, "修改客户维护:" & Trim(TextBox1.Text) & "," & Trim(TextBox2.Text))
            End If
        End If
        Exit Function
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveServeInfor() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '选择客户
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the customer picker starting from the default number. Only a confirmed choice
        ' replaces the box text, and the Tag with the chosen customer's List_No.
        Dim frmPosCustomSelInfo As New frmPosCustomSel

        frmPosCustomSelInfo.m_strSelCustomNo = Trim(m_strDefCustomNo)
        frmPosCustomSelInfo.ShowDialog()
        If frmPosCustomSelInfo.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(frmPosCustomSelInfo.m_strSelCustomNo) & "|" & Trim(frmPosCustomSelInfo.m_strSelCustomName)
            TextBox1.Tag = Trim(frmPosCustomSelInfo.m_strSelCustomListNo)
        End If
        frmPosCustomSelInfo.Dispose()
        frmPosCustomSelInfo = Nothing
    End Sub
End Class
