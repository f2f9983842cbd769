''' <summary>
''' 添加或修改用户组(User_Group):名称(不可重复)、所属分店、登录时读取的各项参数,以及该组可登录的其他分店
''' (User_Group_Chain).新组的权限项(Sys_Group_Quanxian,全部关闭)由数据库在添加时生成,权限管理中再设置.
''' </summary>
Public Class frmLoadAddGroup
    ''' <summary>
    ''' When True, Load only puts m_strGroupName in the name box, and SaveGroup inserts a row and
    ''' reads back its Group_No. When False, Load finds the group by m_strGroupName and SaveGroup
    ''' updates it.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Chain to select for a new group; when editing, the group's stored Chain_No replaces it.
    ''' </summary>
    Public m_strChainNo As String
    Public m_strChainName As String
    Public m_strGroupName As String
    ''' <summary>
    ''' Set True only after a successful save, by which time m_strGroupName holds the saved name.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Holds "0" until Load or an insert supplies the real Group_No, so the Group_No&lt;&gt;?
    ''' duplicate check then leaves out only a group numbered 0.
    ''' </summary>
    Private m_strGroupNo As String = "0"

    Private Sub frmLoadAddGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmLoadAddGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        Dim lngRow As Long
        Dim strItem As String
        Dim strChainNo As String

        Call SetFormIcon(Me)
        m_blnUpdateFlag = False
        ComboBox1.Enabled = GetUserLimits("men_bar80")

        '分店列表
        ComboBox1.Items.Clear()
        ' Index 0 stands for every chain and is saved as "<所有>". Both lists receive the same
        ' "No|Name" strings, so chain numbers are compared through GetChainNoFromCombox.
        ComboBox1.Items.Add("<控制所有>")
        CheckedListBox1.Items.Clear()
        mds = GetDateSet("Select Chain_No,Chain_Name From Chain_Infor Order By Chain_No ASC", True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For lngRow = 0 To mds.Tables(0).Rows.Count - 1
                    strItem = Trim(mds.Tables(0).Rows(lngRow).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(lngRow).Item("Chain_Name").ToString)
                    ComboBox1.Items.Add(strItem)
                    CheckedListBox1.Items.Add(strItem)
                Next
            End If
            mds.Clear()
        End If

        strChainNo = Trim(m_strChainNo)
        If Not m_blnNewFlag Then
            ' The group is found by name; the Group_No read here drives the chain-link query below
            ' and the Where clause of the update.
            mds = GetDateSet("Select * From User_Group Where Group_Name=?", New Object() {Trim(m_strGroupName)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        With mds.Tables(0).Rows(0)
                            m_strGroupNo = Trim(.Item("Group_No").ToString)
                            TextBox1.Text = Trim(.Item("Group_Name").ToString)
                            strChainNo = Trim(.Item("Chain_No").ToString)
                            TextBox2.Text = Trim(.Item("RoomRate1").ToString)
                            TextBox3.Text = Trim(.Item("RoomRate2").ToString)
                            TextBox4.Text = Trim(.Item("ReportDays").ToString)
                            TextBox5.Text = Trim(.Item("CashCheckMax").ToString)
                            TextBox6.Text = Trim(.Item("ReSitedDays").ToString)
                        End With
                    End If
                End If
                mds.Clear()
            End If
            '可登录的其他分店
            mds = GetDateSet("Select Chain_No From User_Group_Chain Where Group_No=?", New Object() {CInt(Val(m_strGroupNo))}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    For lngRow = 0 To mds.Tables(0).Rows.Count - 1
                        For J As Integer = 0 To CheckedListBox1.Items.Count - 1
                            If GetChainNoFromCombox(CheckedListBox1.Items(J).ToString) = Trim(mds.Tables(0).Rows(lngRow).Item("Chain_No").ToString) Then
                                CheckedListBox1.SetItemChecked(J, True)
                            End If
                        Next
                    Next
                End If
                mds.Clear()
            End If
        Else
            TextBox1.Text = Trim(m_strGroupName)
        End If

        '所属分店
        If strChainNo = "<所有>" Then
            ComboBox1.SelectedIndex = 0
        ElseIf strChainNo <> "" Then
            For J As Integer = 1 To ComboBox1.Items.Count - 1
                If GetChainNoFromCombox(ComboBox1.Items(J).ToString) = strChainNo Then ComboBox1.SelectedIndex = J
            Next
        End If
        Exit Sub
Err_Handle:
        ' Clears any data set left loaded when an error skipped the normal cleanup.
        If Not mds Is Nothing Then mds.Clear()
        Err.Clear()
    End Sub

    Private Function SaveGroup() As Boolean
        On Error GoTo Err_Handle
        Dim strChainNo As String
        Dim strName As String

        SaveGroup = False
        strName = Trim(TextBox1.Text)
        If strName = "" Then
            MsgBox("请输入用户组名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("请选择用户组所属分店！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        ElseIf ComboBox1.SelectedIndex = 0 Then
            strChainNo = "<所有>"
        Else
            strChainNo = GetChainNoFromCombox(ComboBox1.Text)
        End If

        '用户组名称不能重复
        mds = GetDateSet("Select Group_No From User_Group Where Group_Name=? And Group_No<>?", New Object() {strName, CInt(Val(m_strGroupNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在用户组 " & strName & " ！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        ' The order matches the update's placeholders, with Group_No last for its Where clause.
        ' Val reads a leading number, so "12.5abc" gives 12.5 and an empty box gives 0.
        Dim objValues() As Object = New Object() {strName, strChainNo, Val(TextBox2.Text), Val(TextBox3.Text), CInt(Val(TextBox4.Text)), Val(TextBox5.Text), CInt(Val(TextBox6.Text)), CInt(Val(m_strGroupNo))}
        If m_blnNewFlag Then
            ' The insert has seven placeholders; keeping indexes 0 through 6 drops Group_No from
            ' the array.
            ReDim Preserve objValues(6)
            If Not RunCommSql("Insert Into User_Group(Group_Name,Chain_No,RoomRate1,RoomRate2,ReportDays,CashCheckMax,ReSitedDays) Values(?,?,?,?,?,?,?)", objValues, True, False) Then Exit Function
            ' The new row's Group_No is read back by name, which the uniqueness check above makes
            ' a single match.
            mds = GetDateSet("Select Group_No From User_Group Where Group_Name=?", New Object() {strName}, True)
            m_strGroupNo = Trim(mds.Tables(0).Rows(0).Item("Group_No").ToString)
            mds.Clear()
        Else
            If Not RunCommSql("Update User_Group Set Group_Name=?,Chain_No=?,RoomRate1=?,RoomRate2=?,ReportDays=?,CashCheckMax=?,ReSitedDays=? Where Group_No=?", objValues, True, False) Then Exit Function
        End If

        '可登录的其他分店
        Call RunCommSql("Delete User_Group_Chain Where Group_No=?", New Object() {CInt(m_strGroupNo)}, True, False)
        For Each objItem As Object In CheckedListBox1.CheckedItems
            ' The owning chain is skipped. For a group owned by "001" with "001" and "002"
            ' checked, only "002" is stored; with "<所有>", every checked chain is stored.
            If GetChainNoFromCombox(objItem.ToString) <> strChainNo Then
                Call RunCommSql("Insert Into User_Group_Chain(Group_No,Chain_No) Values(?,?)", New Object() {CInt(m_strGroupNo), GetChainNoFromCombox(objItem.ToString)}, True, False)
            End If
        Next

        Call WriteUsedInform(False, IIf(m_blnNewFlag, "添加用户组:", "修改用户组:") & strName & ",分店:" & strChainNo)
        m_strGroupName = strName
        SaveGroup = True
        Exit Function
Err_Handle:
        ' SaveGroup stays False, so Button1 leaves the form open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveGroup() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
