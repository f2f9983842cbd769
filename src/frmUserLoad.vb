''' <summary>
''' Shows user groups and their users as a two-level tree, filtered by the branch chosen in
''' ComboBox1, and lets the operator add, rename or delete groups and add, edit or delete users. On
''' load, permission checks enable the buttons. InitBasic then fills ComboBox1 with two special
''' entries plus "No|Name" branch entries, and RefreshItem builds the tree from the combo text.
''' Handlers that change data call RefreshItem again afterward. Each call rereads groups into m_mds1
''' and users into m_mds2, then clears both once the tree is built. m_blnFristRef stops the combo's
''' change event from triggering a refresh while the form is still loading.
''' </summary>
Public Class frmUserLoad
    ''' <summary>
    ''' Set True only by Button5 after a user edit succeeds, and reset to False at the end of Load;
    ''' it is public, so code outside the form can read it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean           '数量是否变化
    Public m_mds1 As DataSet = New DataSet      '数据集
    Public m_mds2 As DataSet = New DataSet
    ''' <summary>
    ''' True only while Load runs, so selection changes made while InitBasic fills and sets
    ''' ComboBox1 do not rebuild the tree before RefreshItem runs.
    ''' </summary>
    Private m_blnFristRef As Boolean            '第一次刷新

    Private Sub frmUserLoad_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Any error while releasing the datasets is swallowed, so disposal never raises.
        On Error GoTo err_Renamed
        m_mds1.Dispose()
        m_mds2.Dispose()
        m_mds1 = Nothing
        m_mds2 = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmUserLoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape goes through the same handler as Button7, which closes the form.
                Call Button7_Click(sender, e)
        End Select
    End Sub

    Private Sub frmUserLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        m_blnFristRef = True

        ' Permissions are applied first; they only change the Enabled state of buttons, so the
        ' later steps do not depend on them.
        Call InitUserLimit()            '初始权限
        Call InitBasic()
        ' RefreshItem reads ComboBox1.Text, so it must run after InitBasic has set that text to
        ' the current branch.
        Call RefreshItem()

        ' Without the men_bar80 right the combo is locked, so the tree stays on the branch
        ' InitBasic selected.
        If GetUserLimits("men_bar80") = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        ' From here on, a change in ComboBox1 rebuilds the tree.
        m_blnFristRef = False
        m_blnUpdateFlag = False

    End Sub

    ''' <summary>
    ''' Each permission key maps to exactly one of Button1, Button2 and Button3; Button4 to Button6
    ''' are not touched here.
    ''' </summary>
    Private Sub InitUserLimit()
        '功能：初始化用户权限
        '******************************************************************************************************

        If GetUserLimits("men_bar96") = True Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If

        If GetUserLimits("men_bar97") = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If

        If GetUserLimits("men_bar98") = True Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the combo list in a fixed order: "&lt;所有&gt;", "&lt;控制所有&gt;", the current branch,
    ''' then every other branch in Chain_Infor. Every branch entry uses the form "No|Name", which
    ''' RefreshItem and the button handlers split at the first "|".
    ''' </summary>
    Private Sub InitBasic()
        '功能:初始化基本信息
        On Error GoTo err_Renamed

        Dim lngCount, J As Long
        Dim strCode, strInfo As String

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("<控制所有>")

        strInfo = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strInfo)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is excluded because it was already added above, so it is not listed
        ' twice. Any single quote is doubled to keep the SQL literal intact.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    ' Turns the row count into the last index; for example, 3 rows give J from 0
                    ' to 2.
                    lngCount = lngCount - 1

                    For J = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("Basic_Type")) Then
                            strCode = Trim(CStr(mds.Tables(0).Rows(J).Item("Basic_Type")))
                        Else
                            strCode = ""
                        End If

                        ' The query sets Basic_Type to "分店名称" on every row, so each non-error row
                        ' is added. A null ItemNo yields "|Name" and a null ItemText yields "No|".
                        Select Case strCode
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(J).Item("ItemNo")) Then
                                    strInfo = Trim(mds.Tables(0).Rows(J).Item("ItemNo").ToString)
                                Else
                                    strInfo = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) Then
                                    strInfo = strInfo & "|" & Trim(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                Else
                                    strInfo = strInfo & "|"
                                End If
                                ComboBox1.Items.Add(strInfo)
                        End Select
                    Next
                End If
            End If
            ' Clear empties the tables but keeps the shared mds object for later queries.
            mds.Clear()
        End If

        strInfo = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' If an error jumps past this line, the combo keeps whatever items were added and its text
        ' is not set.
        ComboBox1.Text = strInfo

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Derives a branch filter from the combo text and loads the matching groups and the users
    ''' joined to those groups. It then nests each user under the group node whose Group_No matches.
    ''' </summary>
    Private Sub RefreshItem()
        '功能：刷新项目数据

        Dim objTmp1, objTmp2, objRoot As TreeNode
        Dim lngCount, J, K, lngCounter As Long
        Dim strGroupNo, strCurrentChaingNo As String

        On Error GoTo err_Renamed

        strCurrentChaingNo = Trim(ComboBox1.Text)

        ' "<所有>" and "<控制所有>" pass through unchanged; otherwise the text before the first "|" is
        ' kept, so "001|Main" gives "001". Text without "|" gives "", which then queries
        ' Chain_No=''.
        Select Case strCurrentChaingNo
            Case "<所有>"

            Case "<控制所有>"
                strCurrentChaingNo = "<控制所有>"
            Case Else
                lngCount = InStr(strCurrentChaingNo, "|")

                If lngCount > 0 Then
                    strCurrentChaingNo = Mid(strCurrentChaingNo, 1, lngCount - 1)
                Else
                    strCurrentChaingNo = ""
                End If
        End Select

        TreeView1.Nodes.Clear()
        ' The root is tagged TVROOT, group nodes TVMID, and user nodes carry their Use_No.
        ' Button2, Button3, Button5 and Button6 use these tags to tell what is selected.
        objRoot = TreeView1.Nodes.Add("tvgroupr", "系统登录管理", 0, 0)
        objRoot.Tag = "TVROOT"

        Select Case strCurrentChaingNo
            Case "<所有>"
                sqlstr = "SELECT * FROM User_Group ORDER BY Group_No ASC"
            Case "<控制所有>"
                ' "<控制所有>" selects the groups whose stored Chain_No is literally "<所有>", not every
                ' group.
                sqlstr = "SELECT * FROM User_Group Where Chain_No='<所有>' ORDER BY Group_No ASC"
            Case Else
                sqlstr = "SELECT * FROM User_Group Where Chain_No='" & Replace(strCurrentChaingNo, "'", "''") & "' ORDER BY Group_No ASC"
        End Select

        m_mds1 = GetDateSet(sqlstr, True)

        Select Case strCurrentChaingNo
            Case "<所有>"
                sqlstr = "Select * From User_QuanXian ORDER BY Group_No ASC"
            Case "<控制所有>"
                sqlstr = "Select a.* From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
                sqlstr = sqlstr & " And b.Chain_No='<所有>' ORDER BY a.Group_No ASC"
            Case Else
                sqlstr = "Select a.* From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
                sqlstr = sqlstr & " And b.Chain_No='" & Replace(strCurrentChaingNo, "'", "''") & "' ORDER BY a.Group_No ASC"
        End Select

        m_mds2 = GetDateSet(sqlstr, False)

        ' A value of -1 means no user rows, and the inner loop below is skipped.
        lngCounter = -1
        If Not m_mds2 Is Nothing Then
            If m_mds2.Tables.Count > 0 Then
                lngCounter = m_mds2.Tables(0).Rows.Count
                lngCounter = lngCounter - 1
            End If
        End If

        If Not m_mds1 Is Nothing Then
            If m_mds1.Tables.Count > 0 Then
                lngCount = m_mds1.Tables(0).Rows.Count

                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For J = 0 To lngCount
                        ' A group with a null Group_Name gets no node, so its users are not shown
                        ' either.
                        If Not IsDBNull(m_mds1.Tables(0).Rows(J).Item("Group_Name")) Then
                            objTmp2 = objRoot.Nodes.Add("tvmid", Trim(m_mds1.Tables(0).Rows(J).Item("Group_Name").ToString), 1, 1)
                            objTmp2.Tag = "TVMID"
                            strGroupNo = Trim(m_mds1.Tables(0).Rows(J).Item("Group_No").ToString)

                            If lngCounter >= 0 Then
                                ' Every user row is scanned for each group, so the work is groups
                                ' × users.
                                For K = 0 To lngCounter
                                    If Not IsDBNull(m_mds2.Tables(0).Rows(K).Item("Group_No")) Then
                                        If strGroupNo = Trim(CStr(m_mds2.Tables(0).Rows(K).Item("Group_No"))) Then
                                            objTmp1 = objTmp2.Nodes.Add("tvitem", Trim(m_mds2.Tables(0).Rows(K).Item("Use_Name").ToString), 2, 2)
                                            objTmp1.Tag = Trim(m_mds2.Tables(0).Rows(K).Item("Use_No").ToString)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
            ' After this point the data lives only in the tree nodes; both datasets are emptied.
            m_mds1.Clear()
        End If

        If Not m_mds2 Is Nothing Then m_mds2.Clear()
        objRoot.ExpandAll()

        Exit Sub

err_Renamed:
        ' On error the tree keeps whatever nodes were already added, and both datasets are still
        ' cleared.
        If Not m_mds1 Is Nothing Then m_mds1.Clear()
        If Not m_mds2 Is Nothing Then m_mds2.Clear()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the new-group dialog with a branch taken from the combo text: "&lt;所有&gt;" gives an
    ''' empty branch, "&lt;控制所有&gt;" gives number "&lt;所有&gt;" with name "&lt;控制所有&gt;", and
    ''' otherwise "No|Name" is split.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lngCount As Integer
        Dim strChainName As String = ""
        Dim strChainNo As String
        Dim frmLoad As frmLoadAddGroup

        On Error GoTo err_Renamed

        strChainNo = Trim(ComboBox1.Text)

        Select Case strChainNo
            Case "<所有>"
                strChainNo = ""

            Case "<控制所有>"
                strChainNo = "<控制所有>"

            Case Else
                lngCount = InStr(strChainNo, "|")
                ' The name is taken before the "|" check. With no "|", InStr returns 0 and Mid
                ' from 1 returns the whole text, but the number becomes "", so the first Case
                ' below blanks both fields.
                strChainName = Mid(strChainNo, lngCount + 1)

                If lngCount > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngCount - 1)
                Else
                    strChainNo = ""
                End If
        End Select

        frmLoad = New frmLoadAddGroup
        frmLoad.m_blnNewFlag = True

        Select Case strChainNo
            Case "<所有>", ""
                frmLoad.m_strChainNo = ""
                frmLoad.m_strChainName = ""

            Case "<控制所有>"
                frmLoad.m_strChainNo = "<所有>"
                frmLoad.m_strChainName = "<控制所有>"

            Case Else
                frmLoad.m_strChainNo = strChainNo
                frmLoad.m_strChainName = strChainName
        End Select

        frmLoad.m_strGroupName = ""

        frmLoad.ShowDialog()

        ' The dialog reports a change through its own m_blnUpdateFlag; the tree is rebuilt only
        ' then.
        If frmLoad.m_blnUpdateFlag = True Then
            Call RefreshItem()
        End If

        frmLoad.Dispose()
        frmLoad = Nothing

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmLoad As frmLoadAddGroup

        On Error GoTo err_Renamed

        If TreeView1.Nodes.Count <= 0 Then Exit Sub
        ' Only group nodes, tagged TVMID, can be renamed.
        If TreeView1.SelectedNode.Tag <> "TVMID" Then
            MsgBox("请选择要修改的用户组名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        frmLoad = New frmLoadAddGroup
        frmLoad.m_strChainNo = ""
        frmLoad.m_strChainName = ""
        frmLoad.m_blnNewFlag = False
        ' The dialog identifies the group by its displayed name, with the branch fields left
        ' blank.
        frmLoad.m_strGroupName = Trim(TreeView1.SelectedNode.Text)

        frmLoad.ShowDialog()

        If frmLoad.m_blnUpdateFlag = True Then
            ' On success only the selected node's text is updated; the tree is not reloaded.
            TreeView1.SelectedNode.Text = Trim(frmLoad.m_strGroupName)
        End If

        frmLoad.Dispose()
        frmLoad = Nothing

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strTemp As String
        Dim blnResult As Boolean

        On Error GoTo err_Renamed

        If TreeView1.Nodes.Count <= 0 Then Exit Sub
        If TreeView1.SelectedNode.Tag <> "TVMID" Then
            MsgBox("请选择要删除的用户组名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' The prompt warns that deleting a group removes all of its users; this handler itself
        ' only issues the User_Group delete.
        If MsgBox("确实要删除选择的用户组吗？" & vbCr & vbCr & "一旦删除,该用户组下的所有用户将自动删除！请谨慎操作！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        strTemp = Trim(TreeView1.SelectedNode.Text)

        ' The delete matches on Group_Name, so it removes every User_Group row with that name,
        ' whatever its branch.
        sqlstr = "Delete User_Group Where Group_Name='" & Replace(strTemp, "'", "''") & "'"
        blnResult = RunCommSql(sqlstr, True, False)
        ' The tree refresh and the log entry happen only when RunCommSql reports success.
        If blnResult = True Then
            Call RefreshItem()
            Call WriteUsedInform(False, "删除用户组:用户组:" & Trim(strTemp))
        End If

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the new-user dialog with no group or user preset. Here "&lt;控制所有&gt;" maps straight to
    ''' chain number "&lt;所有&gt;", and "&lt;所有&gt;" maps to "".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim lngCount As Integer
        Dim frmLoad As frmLoadAddUser
        Dim strChainNo As String

        On Error GoTo err_Renamed

        strChainNo = Trim(ComboBox1.Text)

        Select Case strChainNo
            Case "<所有>"
                strChainNo = ""

            Case "<控制所有>"
                strChainNo = "<所有>"

            Case Else
                lngCount = InStr(strChainNo, "|")

                If lngCount > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngCount - 1)
                Else
                    strChainNo = ""
                End If
        End Select

        frmLoad = New frmLoadAddUser
        frmLoad.m_blnNewFlag = True
        frmLoad.m_strChainNo = strChainNo
        frmLoad.m_strGroupName = ""
        frmLoad.m_strUserName = ""
        frmLoad.m_strUserNo = ""

        frmLoad.ShowDialog()

        If frmLoad.m_blnUpdateFlag = True Then
            Call RefreshItem()
        End If

        frmLoad.Dispose()
        frmLoad = Nothing

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Edits the selected user. The node's Tag holds the Use_No, and the parent node's text gives
    ''' the group name.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lngCount As Integer
        Dim strChainNo As String

        Dim frmLoad As frmLoadAddUser
        Dim strStatus As String

        On Error GoTo err_Renamed

        strChainNo = Trim(ComboBox1.Text)

        Select Case strChainNo
            Case "<所有>"
                strChainNo = ""

            Case "<控制所有>"
                strChainNo = "<所有>"
            Case Else
                lngCount = InStr(strChainNo, "|")

                If lngCount > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngCount - 1)
                Else
                    strChainNo = ""
                End If
        End Select

        ' This check comes after the combo parsing, so an empty tree exits without using
        ' strChainNo.
        If TreeView1.Nodes.Count <= 0 Then Exit Sub

        strStatus = Trim(CStr(TreeView1.SelectedNode.Tag))
        Select Case strStatus
            Case "TVROOT", "TVMID"
                MsgBox("请选择要修改的用户名称！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
        End Select

        frmLoad = New frmLoadAddUser
        frmLoad.m_strChainNo = strChainNo
        frmLoad.m_blnNewFlag = False
        frmLoad.m_strGroupName = Trim(TreeView1.SelectedNode.Parent.Text)
        frmLoad.m_strUserName = Trim(TreeView1.SelectedNode.Text)
        frmLoad.m_strUserNo = strStatus

        frmLoad.ShowDialog()

        If frmLoad.m_blnUpdateFlag = True Then
            Call RefreshItem()
            ' This is the only place that sets the form-level flag.
            m_blnUpdateFlag = True
        End If

        frmLoad.Dispose()
        frmLoad = Nothing

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim strStatus, strUseName As String

        On Error GoTo err_Renamed

        If TreeView1.Nodes.Count <= 0 Then Exit Sub

        ' For a user node the Tag is its Use_No, which becomes the delete key below.
        strStatus = Trim(CStr(TreeView1.SelectedNode.Tag))
        strUseName = Trim(TreeView1.SelectedNode.Text)

        Select Case strStatus
            Case "TVROOT", "TVMID"
                MsgBox("请选择要删除的用户名称！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
        End Select

        If MsgBox("确实要删除选择的用户吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' This removes only the User_QuanXian rows with that Use_No; User_Group is untouched.
        sqlstr = "Delete User_QuanXian Where Use_No='" & Replace(Trim(strStatus), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False) Then
            Call RefreshItem()
            Call WriteUsedInform(False, "删除用户:用户号:" & Trim(strStatus) & ",用户名:" & Trim(strUseName))
        End If

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_Renamed

        ' Ignored during Load, when RefreshItem is called directly instead.
        If m_blnFristRef = True Then Exit Sub

        Call RefreshItem()
        ' Focus moves to the tree so the rebuilt list can be navigated straight away.
        TreeView1.Focus()

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub
End Class
