''' <summary>
''' Lets a user view and change which system functions each user group may use, stored as Use_Flag
''' values in Sys_Group_Quanxian. Loading is deferred to the first Timer1 tick, which fills the
''' branch list (ComboBox3), then the group lists, then the function tree for the selected group.
''' ComboBox1 holds group names and ComboBox2 holds group numbers at matching indexes, so the
''' selected index in ComboBox1 is used to read the group number from ComboBox2. The tree's check
''' boxes are written back when saving, and m_blnUpdateFlag records that a save succeeded.
''' </summary>
Public Class frmLoadLimit

    '//是否更新标记
    Public m_blnUpdateFlag As Boolean


    ''' <summary>
    ''' True from Load until the first Timer1 tick finishes. While it is set, the combo box change
    ''' handlers return at once, so the selection changes made during initial loading do not trigger
    ''' duplicate refreshes.
    ''' </summary>
    Private m_blnFristRef As Boolean

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub frmLoadLimit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape, which closes the form the same way as Button3.
        If e.KeyCode = 27 Then
            Button3_Click(sender, e)
        End If
    End Sub
    Private Sub frmLoadLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

        m_blnFristRef = True

        ' The data loading runs on the first tick rather than here, and the tick disables the
        ' timer so it runs only once.
        Timer1.Enabled = True

        m_blnUpdateFlag = False

        ' The branch selector is enabled only for users who hold the men_bar80 right. RefreshItem
        ' also reads this Enabled state to hide the men_bar80, men_bar81 and men_bar82 functions
        ' from users without that right.
        If GetUserLimits("men_bar80") Then

            '//分店设置
            ComboBox3.Enabled = True

        Else
            ComboBox3.Enabled = False
            '//分店设置
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False


        '//加载基础数据
        Call InitBasic()


        '//获取组数据
        Call RefreshGroupInfo()

        '//刷新权限项
        If ComboBox1.Items.Count > 0 Then
            ' Uses ComboBox1's index to read the parallel group number in ComboBox2.
            ' RefreshGroupInfo has already selected index 0 whenever any group exists.
            Call RefreshItem(Trim(ComboBox2.Items.Item(ComboBox1.SelectedIndex)))
        End If

        ' Clearing the flag only after the first full load lets later user selections trigger
        ' refreshes.
        Me.m_blnFristRef = False
    End Sub
    Private Sub InitBasic()
        On Error GoTo L0
        Dim m_lngT1 As Long, m_lngI As Long
        Dim m_strType As String, m_strTemp As String

        '加载基础数据

        ComboBox3.Items.Clear()
        ' The first two entries are fixed filter choices that RefreshGroupInfo recognises by their
        ' exact text. The entries added after them use the "ChainNo|ChainName" form.
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("<控制所有>")


        '//添加主链分店
        m_strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Items.Add(m_strTemp)
        '//加入分店名称
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current chain was already added above, so it is excluded here to avoid a duplicate
        ' entry.
        sqlstr = sqlstr & " Where Chain_No<>'" & SqlText(Trim(main_ParamList.m_strSelChainNo)) & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngT1 = mds.Tables(0).Rows.Count
                If m_lngT1 > 0 Then
                    m_lngT1 = m_lngT1 - 1
                    For m_lngI = 0 To m_lngT1
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngI).Item("Basic_Type")) Then
                            m_strType = Trim(mds.Tables(0).Rows(m_lngI).Item("Basic_Type"))
                        Else
                            m_strType = ""
                        End If
                        ' Every row carries the constant Basic_Type from the query, so only this
                        ' branch is taken. A row with null ItemNo or ItemText still adds an entry
                        ' with an empty part on that side of the "|".
                        Select Case m_strType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(m_lngI).Item("ItemNo")) Then
                                    m_strTemp = Trim(mds.Tables(0).Rows(m_lngI).Item("ItemNo").ToString)
                                Else
                                    m_strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(m_lngI).Item("ItemText")) Then
                                    m_strTemp = m_strTemp & "|" & Trim(mds.Tables(0).Rows(m_lngI).Item("ItemText").ToString)
                                Else
                                    m_strTemp = m_strTemp & "|"
                                End If
                                ComboBox3.Items.Add(m_strTemp)

                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If


        '添加当前选择分店
        m_strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Selects the current chain by its text. m_blnFristRef is still True here, so the change
        ' does not reload groups.
        ComboBox3.Text = m_strTemp

        Exit Sub
L0:
        ' Any error is cleared silently, which leaves whatever entries were added before it.
        Err.Clear()
    End Sub
    Private Sub RefreshGroupInfo()
        On Error GoTo L0
        Dim m_intT1 As Long, m_lngI As Long, m_strFilter As String

        ' Maps the branch text to a chain filter. "<所有>" becomes empty, which loads all groups.
        ' "<控制所有>" becomes the literal "<所有>", matching groups stored with that Chain_No.
        ' "001|Main" becomes "001". Text with no "|" becomes empty, which also loads all groups.
        m_strFilter = Trim(ComboBox3.Text)
        If m_strFilter <> "<所有>" Then
            If m_strFilter = "<控制所有>" Then
                m_strFilter = "<所有>"
            Else
                m_intT1 = InStr(m_strFilter, "|")
                If m_intT1 > 0 Then
                    m_strFilter = Mid(m_strFilter, 1, m_intT1 - 1)
                Else
                    m_strFilter = ""
                End If
            End If

        Else
            m_strFilter = ""

        End If


        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        '//清空组
        Me.TreeView1.Nodes.Clear()

        If m_strFilter = "" Then
            sqlstr = "SELECT * FROM User_Group ORDER BY Group_No ASC"
        ElseIf m_strFilter = "<>" Then
            sqlstr = "SELECT * FROM User_Group Where Chain_No='" & "<所有>" & "' ORDER BY Group_No ASC"
        Else
            sqlstr = "SELECT * FROM User_Group Where Chain_No='" & SqlText(m_strFilter) & "' ORDER BY Group_No ASC"
        End If

        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_intT1 = mds.Tables(0).Rows.Count
                If m_intT1 > 0 Then
                    m_intT1 = m_intT1 - 1
                    For m_lngI = 0 To m_intT1
                        '//添加组名
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngI).Item("Group_Name")) Then
                            Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(m_lngI).Item("Group_Name").ToString))
                            ' Group numbers are added in the same step as names, so both lists
                            ' keep the same indexes. Rows with a null Group_Name are skipped in
                            ' both lists.
                            Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(m_lngI).Item("Group_No").ToString)) '//记录组ID
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Selecting index 0 raises ComboBox1_SelectedIndexChanged, which reloads the tree for that
        ' group once initial loading is finished.
        If Me.ComboBox1.Items.Count > 0 Then Me.ComboBox1.SelectedIndex = 0



        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshItem(ByVal p_strGroupNo As String)

        On Error GoTo L0
        Dim n, m As Long
        Dim m_blnFlag As Boolean, m_lngType As Integer
        Dim m_strName As String, m_strTitle As String, m_strText As String
        Dim m_objT1 As System.Windows.Forms.TreeNode

        '//清空组
        TreeView1.Nodes.Clear()
        m_objT1 = TreeView1.Nodes.Add("Root", "系统全部功能", 0, 0)
        sqlstr = "Select a.Modul_Name,a.Modul_Caption,a.Use_Flag,b.Parent_Modul From Sys_Group_Quanxian a,"
        sqlstr = sqlstr & " Sys_Menu_List b Where a.Modul_Name=b.Modul_Name And a.Group_No=" & SqlNumber(Trim(p_strGroupNo))
        ' When the branch selector is disabled, the three branch-setting functions are left out of
        ' the tree, so they can be neither shown nor saved by this user.
        If Me.ComboBox3.Enabled = False Then
            sqlstr = sqlstr & " AND a.Modul_Name<>'men_bar80' AND a.Modul_Name<>'men_bar81' AND a.Modul_Name<>'men_bar82'"
        End If
        sqlstr = sqlstr & " AND b.App_TypeID=0 Order By b.Order_List ASC"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    n = n - 1
                    For m = 0 To n
                        ' A null Parent_Modul makes the row a first-level node under Root.
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Parent_Modul")) Then
                            m_strTitle = mds.Tables(0).Rows(m).Item("Parent_Modul")
                        Else
                            m_strTitle = "Root"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Modul_Name")) Then
                            m_strName = mds.Tables(0).Rows(m).Item("Modul_Name")
                        Else
                            m_strName = ""
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Modul_Caption")) Then
                            m_strText = mds.Tables(0).Rows(m).Item("Modul_Caption")
                        Else
                            m_strText = ""
                        End If
                        m_blnFlag = False
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Use_Flag")) Then
                            ' Any Use_Flag greater than zero counts as granted and checks the
                            ' node. Null or zero leaves it unchecked.
                            If mds.Tables(0).Rows(m).Item("Use_Flag") > 0 Then
                                m_blnFlag = True
                            End If
                        End If
                        If m_strTitle = "Root" Then
                            m_lngType = 1
                            m_objT1 = TreeView1.Nodes("Root").Nodes.Add(m_strName, m_strText, m_lngType, m_lngType)
                        Else
                            m_lngType = 2
                            ' A child is attached to the Root child whose key equals its
                            ' Parent_Modul, so the parent row must already have been added as a
                            ' direct child of Root, relying on Order_List ordering. If no such
                            ' parent exists, an error jumps to L0, which shows the message and
                            ' leaves the remaining rows unadded.
                            m_objT1 = TreeView1.Nodes("Root").Nodes(m_strTitle).Nodes.Add(m_strName, m_strText, m_lngType, m_lngType)
                        End If
                        m_objT1.Tag = m_strName
                        m_objT1.Checked = m_blnFlag
                    Next
                End If
            End If
            mds.Clear()
        End If


        TreeView1.ExpandAll()
        Exit Sub
L0:

        ' The partial tree built before the error is still expanded and shown.
        TreeView1.ExpandAll()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    '保存权限
    Private Function SaveUserLimit(ByVal p_strGroupNo As String) As Boolean
        On Error GoTo L0
        Dim m_isOk1, m_isOk2 As Boolean
        Dim m_strSqlT1, m_strSqlT2 As String
        Dim n, m, m_n1, m_m1 As Integer

        m_strSqlT1 = "" : m_strSqlT2 = ""
        SaveUserLimit = False

        '//处理主项目
        n = TreeView1.Nodes.Count
        ' Only the two levels under the Root node are walked, matching the depth RefreshItem
        ' builds. The Root node itself is never saved.
        If n > 0 Then
            n = TreeView1.Nodes(0).Nodes.Count
            If n > 0 Then
                n = n - 1
                For m_n1 = 0 To n
                    ' Each node's Tag holds its Modul_Name. Checked nodes are collected for
                    ' Use_Flag=1 and unchecked nodes for Use_Flag=0, each as a chain of " Or
                    ' Modul_Name='x'" terms.
                    If TreeView1.Nodes(0).Nodes(m_n1).Checked = True Then
                        m_strSqlT1 = m_strSqlT1 & " Or Modul_Name='" & SqlText(Trim(TreeView1.Nodes(0).Nodes(m_n1).Tag)) & "'"
                    Else
                        m_strSqlT2 = m_strSqlT2 & " Or Modul_Name='" & SqlText(Trim(TreeView1.Nodes(0).Nodes(m_n1).Tag)) & "'"
                    End If

                    '第二层
                    m = TreeView1.Nodes(0).Nodes(m_n1).Nodes.Count
                    If m > 0 Then
                        m = m - 1
                        For m_m1 = 0 To m
                            If TreeView1.Nodes(0).Nodes(m_n1).Nodes(m_m1).Checked = True Then
                                m_strSqlT1 = m_strSqlT1 & " Or Modul_Name='" & SqlText(Trim(TreeView1.Nodes(0).Nodes(m_n1).Nodes(m_m1).Tag)) & "'"
                            Else
                                m_strSqlT2 = m_strSqlT2 & " Or Modul_Name='" & SqlText(Trim(TreeView1.Nodes(0).Nodes(m_n1).Nodes(m_m1).Tag)) & "'"
                            End If
                        Next
                    End If
                Next
            End If
        End If

        ' Mid from position 4 removes the leading " Or". For example, " Or Modul_Name='a' Or
        ' Modul_Name='b'" becomes " Modul_Name='a' Or Modul_Name='b'", ready to be wrapped in
        ' parentheses.
        If m_strSqlT1.Length > 5 Then
            m_strSqlT1 = Mid(m_strSqlT1, 4)
        End If
        If m_strSqlT2.Length > 5 Then
            m_strSqlT2 = Mid(m_strSqlT2, 4)
        End If


        m_isOk1 = False
        m_isOk2 = False
        ' An empty list skips its update and counts as success, so a tree with every node checked
        ' runs only the first update.
        If m_strSqlT1.Length > 5 Then
            sqlstr = "Update Sys_Group_Quanxian Set Use_Flag=1 Where Group_No=" & SqlNumber(Trim(p_strGroupNo))
            sqlstr = sqlstr & " And (" & m_strSqlT1 & ")"
            m_isOk1 = RunCommSql(sqlstr, True, False)
        Else
            m_isOk1 = True
        End If

        If m_strSqlT2.Length > 5 Then
            sqlstr = "Update Sys_Group_Quanxian Set Use_Flag=0 Where Group_No=" & SqlNumber(Trim(p_strGroupNo))
            sqlstr = sqlstr & " And (" & m_strSqlT2 & ")"
            m_isOk2 = RunCommSql(sqlstr, False, False)
        Else
            m_isOk2 = True
        End If


        ' Success requires both updates to succeed. Otherwise the function falls through and
        ' returns the False set at its start.
        If m_isOk1 And m_isOk2 Then
            Return True
        End If


        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
        Return False
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Me.ComboBox1.Items.Count > 0 Then
            Dim m_strID As String
            ' Saves the checks for the group selected in ComboBox1, using its parallel number in
            ' ComboBox2.
            m_strID = Trim(Me.ComboBox2.Items.Item(Me.ComboBox1.SelectedIndex))
            If SaveUserLimit(m_strID) Then
                ' The public flag is set only after a successful save, so code holding this form
                ' can tell whether any save happened.
                Me.m_blnUpdateFlag = True
                MsgBox("保存权限设置成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Me.m_blnFristRef Then Exit Sub
        If Me.ComboBox1.Items.Count > 0 Then
            Call RefreshItem(Trim(Me.ComboBox2.Items.Item(Me.ComboBox1.SelectedIndex)))
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.ComboBox1.Items.Count > 0 Then
            ' Reloads the tree from the database, which discards any check changes that have not
            ' been saved.
            Call RefreshItem(Trim(Me.ComboBox2.Items.Item(Me.ComboBox1.SelectedIndex)))
        End If
    End Sub


    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Me.m_blnFristRef Then Exit Sub
        ' Reloads the groups for the new branch. The SelectedIndex change made there then
        ' refreshes the tree.
        Call RefreshGroupInfo()
    End Sub

    '//SQL 文本值转义
    Private Function SqlText(ByVal p_strValue As String) As String
        ' Doubles each single quote so the value can sit inside a quoted SQL string literal. For
        ' example, O'Neil becomes O''Neil.
        Return Replace(p_strValue, "'", "''")
    End Function

    '//SQL 数值
    Private Function SqlNumber(ByVal p_strValue As String) As String
        ' Val reads only the leading numeric part, so "12ab" gives "12" and empty or non-numeric
        ' text gives "0". The result is therefore always a number that can be placed unquoted in
        ' SQL.
        Return CStr(Val(p_strValue))
    End Function
End Class
