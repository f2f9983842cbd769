''' <summary>
''' 添加或编辑一个会员类型(VIP_Type)。不是所有分店通用时,适用的分店保存在VIP_Type_Chain中。
''' </summary>
Public Class frmVipTypeEdit
    ''' <summary>
    ''' Set by the caller before the form is shown. True adds a new type and lets the name be typed.
    ''' False edits the type named in m_strItemType.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' In edit mode this name is the key of the Update and of the VIP_Type_Chain rows, because
    ''' TextBox1 is locked.
    ''' </summary>
    Public m_strItemType As String          '类型名称
    ''' <summary>
    ''' The price, rate and balance fields are passed in as text. They are only converted, with
    ''' StringToDouble, when saving.
    ''' </summary>
    Public m_strItemPrice As String         '售卡价格
    Public m_strItemRate As String          '积分比率
    Public m_blnAllChainFlg As Boolean      '所有分店通用
    Public m_blnCanTouchVIP As Boolean      '开房机可使用
    Public m_strItemTemp As String          '备注说明
    Public m_strItemBanlceVal As String     '保底金额
    Public m_blnIsDefault As Boolean        '网上注册默认类型
    ''' <summary>
    ''' A stored plan name that is no longer in VIP_PayForCase is still added to the list on load,
    ''' so the current value stays visible.
    ''' </summary>
    Public m_strPayForCase As String        '充值方案名称
    ''' <summary>
    ''' Cleared on load and set True only after SaveItem succeeds, so the caller can tell whether to
    ''' reload its list.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' F1 saves and Escape closes, through the same handlers the buttons use.
    ''' </summary>
    Private Sub frmVipTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to L0, which clears it silently. The form then shows whatever was filled
        ' in before the failing step.
        On Error GoTo L0
        Dim i As Long
        Dim itemA As ListViewItem
        Dim lstChain As New List(Of String)

        Call SetFormIcon(Me)

        TextBox1.Text = Trim(m_strItemType)
        TextBox2.Text = Trim(m_strItemPrice)
        TextBox3.Text = Trim(m_strItemRate)
        TextBox4.Text = Trim(m_strItemBanlceVal)
        TextBox5.Text = Trim(m_strItemTemp)
        CheckBox1.Checked = m_blnAllChainFlg
        CheckBox2.Checked = m_blnCanTouchVIP
        CheckBox3.Checked = m_blnIsDefault
        '类型名称是关键字,编辑时不能修改
        TextBox1.Enabled = m_blnNewFlag

        '充值方案
        ComboBox1.Items.Add("")
        ' The blank first item lets a type be saved with no recharge plan. Plan names follow in
        ' name order.
        sqlstr = "Select CaseName From VIP_PayForCase Order By CaseName"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("CaseName").ToString))
                Next
            End If
            ' Each result is read into controls and cleared before sqlstr and mds are reused for
            ' the next query.
            mds.Clear()
        End If
        ' Example: the type stores plan "P1" but no such plan row exists. "P1" is appended so that
        ' setting ComboBox1.Text still shows it.
        If Trim(m_strPayForCase) <> "" And ComboBox1.Items.IndexOf(Trim(m_strPayForCase)) < 0 Then ComboBox1.Items.Add(Trim(m_strPayForCase))
        ComboBox1.Text = Trim(m_strPayForCase)

        '适用分店
        If m_blnNewFlag = False Then
            ' Only an existing type can have branch rows. Their Chain_No values are collected to
            ' tick the matching items in the branch list below.
            sqlstr = "Select Chain_No From VIP_Type_Chain Where Type_Name=?"
            mds = GetDateSet(sqlstr, New Object() {Trim(m_strItemType)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    For i = 0 To mds.Tables(0).Rows.Count - 1
                        lstChain.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_No").ToString))
                    Next
                End If
                mds.Clear()
            End If
        End If
        ' Every branch is listed in number order. It is ticked when its number was found for this
        ' type, e.g. rows A01 and A03 tick just those two items.
        sqlstr = "Select Chain_No,Chain_Name From Chain_Infor Order By Chain_No"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itemA = New ListViewItem(Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_No").ToString))
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_Name").ToString))
                    itemA.Checked = lstChain.Contains(itemA.Text)
                    ListView1.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If
        ' With "all branches" ticked, the list is disabled but keeps its ticks. SaveItem then
        ' writes no branch rows.
        ListView1.Enabled = Not CheckBox1.Checked

        m_blnUpdateFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ListView1.Enabled = Not CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Validates the form, writes VIP_Type, keeps the online-default flag on only this type, then
    ''' rewrites the branch rows. It returns True only when the main insert or update succeeded and
    ''' every step ran without error.
    ''' </summary>
    Private Function SaveItem() As Boolean
        On Error GoTo Err_Handle

        Dim strType As String
        Dim intAll As Integer, intTouch As Integer, intDefault As Integer
        Dim lstChain As New List(Of String)

        SaveItem = False
        strType = Trim(TextBox1.Text)
        If strType = "" Then
            MsgBox("请输入会员类型名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' Ticked branches are gathered even when "all branches" is on; they are only written when
        ' it is off.
        For Each itemA As ListViewItem In ListView1.Items
            If itemA.Checked Then lstChain.Add(itemA.Text)
        Next
        If CheckBox1.Checked = False And lstChain.Count = 0 Then
            MsgBox("请选择该会员类型适用的分店！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' Check boxes are stored as 1 or 0.
        If CheckBox1.Checked Then intAll = 1 Else intAll = 0
        If CheckBox2.Checked Then intTouch = 1 Else intTouch = 0
        If CheckBox3.Checked Then intDefault = 1 Else intDefault = 0

        ' Duplicate names are only checked when adding, since the name cannot be changed while
        ' editing.
        If m_blnNewFlag Then
            '类型名称不能重复
            sqlstr = "Select Type_Name From VIP_Type Where Type_Name=?"
            mds = GetDateSet(sqlstr, New Object() {strType}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在会员类型 " & strType & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            sqlstr = "Insert Into VIP_Type(Type_Name,Type_Price,Type_IntegRate,Type_All,Type_Touch,IsDefType,Type_Remarks,BalanceValue,PayForCase) Values(?,?,?,?,?,?,?,?,?)"
        Else
            sqlstr = "Update VIP_Type Set Type_Price=?,Type_IntegRate=?,Type_All=?,Type_Touch=?,IsDefType=?,Type_Remarks=?,BalanceValue=?,PayForCase=? Where Type_Name=?"
        End If
        ' The values are in Update order, with the name last. For Insert the name moves to the
        ' front to match the column list, e.g. edit gives [price, rate, all, touch, default,
        ' remark, balance, plan, name].
        Dim objValues As New List(Of Object) From {main_ParamList.StringToDouble(TextBox2.Text), main_ParamList.StringToDouble(TextBox3.Text), intAll, intTouch, intDefault, _
                                                   Trim(TextBox5.Text), main_ParamList.StringToDouble(TextBox4.Text), Trim(ComboBox1.Text)}
        If m_blnNewFlag Then objValues.Insert(0, strType) Else objValues.Add(strType)
        ' If the main write fails, nothing else is changed and the form stays open.
        If RunCommSql(sqlstr, objValues.ToArray(), True, False) = False Then Exit Function

        '网上注册默认类型只有一个
        If intDefault = 1 Then
            ' Clears the default flag on every other type. This runs after the main write so that
            ' only this type keeps IsDefType=1.
            sqlstr = "Update VIP_Type Set IsDefType=0 Where Type_Name<>?"
            RunCommSql(sqlstr, New Object() {strType}, False, False)
        End If

        '适用分店
        sqlstr = "Delete From VIP_Type_Chain Where Type_Name=?"
        ' Old branch rows are always deleted first, then written again from the ticks. A type for
        ' all branches ends with no rows.
        RunCommSql(sqlstr, New Object() {strType}, False, False)
        If intAll = 0 Then
            For Each strChainNo As String In lstChain
                sqlstr = "Insert Into VIP_Type_Chain(Type_Name,Chain_No) Values(?,?)"
                RunCommSql(sqlstr, New Object() {strType, strChainNo}, False, False)
            Next
        End If

        If m_blnNewFlag Then
            Call WriteUsedInform(False, "添加会员类型:" & strType)
        Else
            Call WriteUsedInform(False, "修改会员类型:" & strType)
        End If
        SaveItem = True
        Exit Function
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only on a successful save; a failed validation keeps the user's input.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
