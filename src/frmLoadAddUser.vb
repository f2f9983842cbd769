''' <summary>
''' 添加或修改登录用户(User_QuanXian):工号与名称均不可重复,用户组按调用者的分店筛选,密码经CipherString保存.
''' 修改时工号不可改,密码留空则不变.
''' </summary>
Public Class frmLoadAddUser
    ''' <summary>
    ''' True opens the form to add a user with an editable 工号. False opens it to edit one, and the
    ''' caller must first set m_strUserNo, m_strUserName and m_strGroupName. m_strChainNo limits
    ''' which groups are listed.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_strChainNo As String
    Public m_strGroupName As String
    Public m_strUserName As String
    Public m_strUserNo As String
    ''' <summary>
    ''' Load resets this to False. Only a successful save sets it to True, so the caller can read it
    ''' after the dialog closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    '用户组编号,与ComboBox1的项目一一对应
    Private m_lstGroupNo As New List(Of String)

    ''' <summary>
    ''' F1 and Escape run the same handlers as the save and cancel buttons.
    ''' </summary>
    Private Sub frmLoadAddUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmLoadAddUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        Dim lngRow As Long

        Call SetFormIcon(Me)
        m_blnUpdateFlag = False

        '用户组:与用户管理中的分店筛选相同
        ComboBox1.Items.Clear()
        m_lstGroupNo.Clear()
        ' A blank or all-space chain number lists every group. Any other value lists only that
        ' branch's groups.
        If Trim(m_strChainNo) = "" Then
            mds = GetDateSet("Select Group_No,Group_Name From User_Group Order By Group_No ASC", True)
        Else
            mds = GetDateSet("Select Group_No,Group_Name From User_Group Where Chain_No=? Order By Group_No ASC", New Object() {Trim(m_strChainNo)}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Both lists are filled in the same loop, so item i of ComboBox1 belongs to
                ' m_lstGroupNo(i). Keep them in step, because SaveUser looks up the group number
                ' by SelectedIndex.
                For lngRow = 0 To mds.Tables(0).Rows.Count - 1
                    ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Group_Name").ToString))
                    m_lstGroupNo.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Group_No").ToString))
                Next
            End If
            mds.Clear()
        End If

        If m_blnNewFlag Then
            TextBox1.ReadOnly = False
        Else
            TextBox1.ReadOnly = True
            TextBox1.Text = Trim(m_strUserNo)
            TextBox2.Text = Trim(m_strUserName)
            ' The group is matched by display name. If no item matches, IndexOf gives -1 and
            ' nothing is selected, so saving is refused until a group is chosen. If two groups
            ' share a name, the first one is taken.
            ComboBox1.SelectedIndex = ComboBox1.Items.IndexOf(Trim(m_strGroupName))
        End If
        Exit Sub
' Load errors are swallowed, and the form opens with whatever had been filled in by then.
Err_Handle:
        If Not mds Is Nothing Then mds.Clear()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' True when the query returns a row.
    ''' </summary>
    Private Function HaveRecord(ByVal p_strSql As String, ByVal p_objValues() As Object) As Boolean
        ' Uses and then clears the shared mds. Returns False when the dataset is Nothing or has no
        ' tables.
        HaveRecord = False
        mds = GetDateSet(p_strSql, p_objValues, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                HaveRecord = (mds.Tables(0).Rows.Count > 0)
            End If
            mds.Clear()
        End If
    End Function

    Private Function SaveUser() As Boolean
        On Error GoTo Err_Handle
        Dim strUserNo As String
        Dim strUserName As String
        Dim strGroupNo As String

        ' The checks run in order: number, name, group, then password match. The first one that
        ' fails shows its message and returns False.
        SaveUser = False
        strUserNo = Trim(TextBox1.Text)
        strUserName = Trim(TextBox2.Text)
        If strUserNo = "" Then
            MsgBox("请输入用户工号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strUserName = "" Then
            MsgBox("请输入用户名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("请选择用户所属的用户组！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' The boxes are compared as typed, without Trim, so two empty boxes count as a match.
        If TextBox3.Text <> TextBox4.Text Then
            MsgBox("两次输入的密码不一致！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' CInt is applied to this value in the writes below. A Group_No that is not numeric raises
        ' an error, which goes to Err_Handle and makes SaveUser return False.
        strGroupNo = m_lstGroupNo(ComboBox1.SelectedIndex)

        '工号与名称不能重复
        If m_blnNewFlag Then
            ' The duplicate-number check runs only when adding, because the number cannot be
            ' changed when editing.
            If HaveRecord("Select Use_No From User_QuanXian Where Use_No=?", New Object() {strUserNo}) Then
                MsgBox("已经存在工号为 " & strUserNo & " 的用户！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
        End If
        ' Rows with the same Use_No are excluded, so keeping a user's own name is not a clash. For
        ' example, editing 001 named A is blocked only if another number, such as 002, is also
        ' named A.
        If HaveRecord("Select Use_No From User_QuanXian Where Use_Name=? And Use_No<>?", New Object() {strUserName, strUserNo}) Then
            MsgBox("已经存在名称为 " & strUserName & " 的用户！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' There are three write paths. Add inserts with the cipher of TextBox3, even when it is
        ' empty. Edit with an empty TextBox3 keeps the stored password. Edit with a value replaces
        ' it. If RunCommSql returns False, the function exits with SaveUser False.
        If m_blnNewFlag Then
            If Not RunCommSql("Insert Into User_QuanXian(Use_No,Use_Name,Group_No,User_Password) Values(?,?,?,?)", New Object() {strUserNo, strUserName, CInt(strGroupNo), CipherString(TextBox3.Text)}, True, False) Then Exit Function
        ElseIf TextBox3.Text = "" Then
            If Not RunCommSql("Update User_QuanXian Set Use_Name=?,Group_No=? Where Use_No=?", New Object() {strUserName, CInt(strGroupNo), strUserNo}, True, False) Then Exit Function
        Else
            If Not RunCommSql("Update User_QuanXian Set Use_Name=?,Group_No=?,User_Password=? Where Use_No=?", New Object() {strUserName, CInt(strGroupNo), CipherString(TextBox3.Text), strUserNo}, True, False) Then Exit Function
        End If

        '修改的是当前登录的用户时,同时更新当前的用户信息(权限随之刷新)
        If Not m_blnNewFlag And strUserNo = Trim(main_ParamList.m_strUserNo) Then
            main_ParamList.m_strUserName = strUserName
            main_ParamList.m_strUsrGroupNo = strGroupNo
            ' The session keeps the same cipher that was written, so frmLoadPswd's old-password
            ' check matches the new password.
            If TextBox3.Text <> "" Then main_ParamList.m_strUserPswd = CipherString(TextBox3.Text)
        End If

        Call WriteUsedInform(False, IIf(m_blnNewFlag, "添加用户:", "修改用户:") & "用户号:" & strUserNo & ",用户名:" & strUserName & ",用户组:" & ComboBox1.Text)
        SaveUser = True
        Exit Function
Err_Handle:
        ' Any error is shown and SaveUser returns False, so Button1_Click keeps the form open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only after a successful save.
        If SaveUser() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
