Option Explicit On
Option Strict Off
Imports System.Reflection
Public Class frmLoad
    ''' <summary>
    ''' Reset to False in Load and on every lockout path. Set True only in ButtonX1_Click after
    ''' JudgeByUser succeeds, immediately before the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' When non-empty, Load disables the user, chain and password inputs, and Timer1_Tick logs in
    ''' as this user. JudgeByUser then uses the stored password as the input, so the password
    ''' comparison matches.
    ''' </summary>
    Public m_strDefLogUserNo As String = ""

    ''' <summary>
    ''' User rows loaded by RefreshUser. JudgeByUser searches it by Use_No, and the
    ''' ComboBox1/ComboBox2 lists are built from it.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Chain rows loaded by RefreshChain. GetChainTypeFromChain reads it later to find the selected
    ''' chain's type.
    ''' </summary>
    Private m_mdschain As New DataSet
    ''' <summary>
    ''' Stays True until the first Timer1 tick finishes, so ComboBox3 selection changes made while
    ''' the chain list is first filled do not trigger RefreshUser. If that tick exits early or
    ''' fails, it stays True and later chain changes do not reload users.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Consecutive wrong-password count for the user number in m_strLastUserNo. Entering a
    ''' different user number restarts it at 1.
    ''' </summary>
    Private m_intPSWDTryTimes As Integer
    Private m_strLastUserNo As String
    ''' <summary>
    ''' Empties and releases both cached datasets when the form is disposed. Any error during
    ''' cleanup is cleared and ignored.
    ''' </summary>
    Private Sub frmLoad_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo Err_Exit

        If m_mds IsNot Nothing Then m_mds.Clear()
        If m_mdschain IsNot Nothing Then m_mdschain.Clear()

        m_mds.Dispose()
        m_mds = Nothing
        m_mdschain.Dispose()
        m_mdschain = Nothing


        Exit Sub
Err_Exit:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Escape closes the dialog through the same path as the cancel button.
    ''' </summary>
    Private Sub frmLoad_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Resets the login state for this showing of the form. The database work is deferred to
    ''' Timer1_Tick so the form can appear first.
    ''' </summary>
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

        ' Sizes the form to Panel1 plus a two-pixel margin in each direction.
        Me.Width = Panel1.Width + 2
        Me.Height = Panel1.Height + 2

        m_blnIsFristRefresh = True
        m_blnUpdateFlag = False

        m_intPSWDTryTimes = 0
        m_strLastUserNo = ""


        ' A preset login user locks the user, chain and password inputs. ButtonX1_Click re-enables
        ' the user and password inputs if that automatic login fails.
        If Trim(m_strDefLogUserNo).Length > 0 Then
            ComboBox1.Enabled = False
            ComboBox3.Enabled = False
            TextBox1.Enabled = False
        End If


        ' Timer1_Tick disables the timer on its first tick, so the data load runs once.
        Timer1.Enabled = True

    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the user lists for the current chain into m_mds. ComboBox1 receives user names and
    ''' ComboBox2 user numbers, at matching indexes. Label4 is shown while loading, and errors only
    ''' restore the controls.
    ''' </summary>
    Private Sub RefreshUser()
        On Error GoTo Err_Exit

        Dim lngUsrCt As Long
        Dim lngIndex As Long
        Dim lngMax As Long
        Dim lngRet As Long
        Dim lngTemp As Long

        Dim strChainNo As String
        Dim strTemp As String
        Dim strUserNo As String
        Dim strUserName As String
        Dim strArr() As String

        Label4.Visible = True
        Label4.Refresh()

        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()

        ' Both lists start with a blank entry at index 0, which keeps the name at index i in
        ' ComboBox1 paired with the number at index i in ComboBox2.
        Me.ComboBox1.Items.Add("")
        Me.ComboBox2.Items.Add("")

        ' The chain number is taken from the "No|Name" text of ComboBox3 when chain selection is
        ' allowed, and from the configured local chain otherwise. Text without "|" gives an empty
        ' chain number.
        If main_ParamList.m_blnLoadCanSelChain = True Then
            strChainNo = Trim(ComboBox3.Text)
            lngTemp = InStr(strChainNo, "|")
            If lngTemp > 0 Then
                strChainNo = Mid(strChainNo, 1, lngTemp - 1)
            Else
                strChainNo = ""
            End If
            ' First half of the UNION: users whose group belongs to the chain. Second half: users
            ' whose group belongs to another chain but is linked to this chain in
            ' User_Group_Chain. Users whose LockTime is still in the future are excluded from
            ' both.
            sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b"
            sqlstr &= " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "')"
            sqlstr &= " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
            sqlstr &= " UNION Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b,User_Group_Chain c"
            sqlstr &= " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & Replace(strChainNo, "'", "''") & "' AND c.Chain_No='" & Replace(strChainNo, "'", "''") & "'"
            sqlstr &= " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"
        Else
            sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b"
            sqlstr &= " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "')"
            sqlstr &= " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
            sqlstr &= " UNION Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b,User_Group_Chain c"
            sqlstr &= " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & Trim(main_ParamList.m_strLocalChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "'"
            sqlstr &= " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"
        End If
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If

        ' Replaces the cached table. JudgeByUser relies on this same table afterwards.
        m_mds = GetDateSet(sqlstr, True)
        If m_mds IsNot Nothing Then
            If m_mds.Tables.Count > 0 Then
                lngUsrCt = m_mds.Tables(0).Rows.Count
                lngMax = lngUsrCt


                If lngUsrCt > 0 Then
                    lngUsrCt = lngUsrCt - 1
                    ' Rows with a null Use_No are skipped in both lists. A null Use_Name still
                    ' adds a blank name, so the two lists stay index-aligned.
                    For lngIndex = 0 To lngUsrCt
                        If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex).Item("Use_No")) Then
                            ComboBox2.Items.Add(Trim(m_mds.Tables(0).Rows(lngIndex).Item("Use_No").ToString))
                            If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex).Item("Use_Name")) Then
                                ComboBox1.Items.Add(Trim(m_mds.Tables(0).Rows(lngIndex).Item("Use_Name").ToString))
                            Else
                                ComboBox1.Items.Add("")
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' Prefills the last logged-in user name, which JudgeByUser stores after each success, and
        ' clears the number list's text.
        ComboBox1.Text = Trim(main_ParamList.m_strUserDefUserName)
        ComboBox2.Text = ""
        Label4.Visible = False
        ComboBox1.Enabled = True
        ButtonX2.Enabled = True
        ComboBox1.Focus()

        Label4.Visible = False
        Label4.Refresh()

        Exit Sub
' On failure the lists may be partly filled; only the controls are restored.
Err_Exit:
        ComboBox1.Enabled = True
        ComboBox1.Focus()
        Label4.Visible = False
        Label4.Refresh()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ComboBox3 with "ChainNo|ChainName" entries: every chain when selection is allowed,
    ''' otherwise only the local chain. It preselects the local chain and caches the rows in
    ''' m_mdschain for GetChainTypeFromChain.
    ''' </summary>
    Private Sub RefreshChain()
        On Error GoTo Err_Exit

        Dim strLoacalChainName As String
        Dim lngCLoop As Long
        Dim lngCMax As Long

        ComboBox3.Items.Clear()

        ' Default selection built from the configured values, e.g. number "01" and name "East"
        ' give "01|East". It is replaced below by the database's text when the local chain is
        ' found.
        strLoacalChainName = Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strLocalChainName)

        If main_ParamList.m_blnLoadCanSelChain = True Then
            sqlstr = "SELECT Chain_No,Chain_Name,Chain_Type,Type_Name FROM Chain_Infor"
        Else
            sqlstr = "SELECT Chain_No,Chain_Name,Chain_Type,Type_Name FROM Chain_Infor Where Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "'"
        End If

        Dim strChainNo As String
        Dim strTemp As String

        If Not m_mdschain Is Nothing Then
            m_mdschain.Clear()
        End If

        m_mdschain = GetDateSet(sqlstr, True)

        If Not m_mdschain Is Nothing Then
            If m_mdschain.Tables.Count > 0 Then

                lngCMax = m_mdschain.Tables(0).Rows.Count

                If lngCMax > 0 Then
                    lngCMax = lngCMax - 1
                    For lngCLoop = 0 To lngCMax
                        If Not IsDBNull(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_No")) Then
                            strTemp = Trim(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_No").ToString)
                        Else
                            strTemp = ""
                        End If
                        strChainNo = strTemp
                        ' A null Chain_Name still yields "No|", so every entry contains the
                        ' separator that RefreshUser and JudgeByUser split on.
                        If Not IsDBNull(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_Name")) Then
                            strTemp = strTemp & "|" & Trim(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_Name").ToString)
                        Else
                            strTemp = strTemp & "|"
                        End If
                        If strChainNo = Trim(main_ParamList.m_strLocalChainNo) Then
                            strLoacalChainName = strTemp
                        End If
                        ComboBox3.Items.Add(strTemp)
                    Next
                End If
            End If
            ' Set whenever the query returned a dataset, even an empty one. Timer1_Tick uses it to
            ' decide whether to continue loading users.
            m_blnHadLinkSer = True
        End If
        ' The chain box is left editable only when chain selection is allowed.
        ComboBox3.Text = strLoacalChainName
        If main_ParamList.m_blnLoadCanSelChain = True Then
            ComboBox3.Enabled = True
        Else
            ComboBox3.Enabled = False
        End If

        Exit Sub
' Errors leave ComboBox3's text and enabled state unchanged.
Err_Exit:


        Err.Clear()

    End Sub

    ''' <summary>
    ''' Validates the entered user and password against the selected chain. On success it fills
    ''' main_ParamList and loads the group's module rows into main_user, then returns True. It
    ''' returns False for blank input, missing chain permission, wrong password, an unknown user or
    ''' any error, showing a message box in each failure case except blank input.
    ''' </summary>
    Private Function JudgeByUser() As Boolean
        On Error GoTo Err_Exit

        Dim blnRet As Boolean
        Dim dtmNow As Date
        Dim lngCTemp As Long
        Dim lngCLoop As Long

        JudgeByUser = False

        Dim strPSWDInput As String
        Dim strPSWDCurr As String
        Dim lngIndex As Long = -1

        Dim strChainNo As String
        Dim strChainNoTemp As String
        Dim strChainName As String
        Dim strTemp As String
        Dim lngTemp As Long
        Dim strUserNo As String


        ' Splits the chain text at the first "|". For example, "003|North" gives number "003" and
        ' name "North".
        strChainNo = Trim(ComboBox3.Text)
        lngTemp = InStr(strChainNo, "|")
        If lngTemp > 0 Then
            strChainNoTemp = Mid(strChainNo, 1, lngTemp - 1)
            strChainName = Mid(strChainNo, lngTemp + 1)
        Else
            strChainNoTemp = ""
            strChainName = ""
        End If

        ' If the typed text equals the selected list item, the user picked from the list, and the
        ' number is read from ComboBox2 at the same index. Otherwise the typed text itself is
        ' treated as a user number, or as a name in the fallback query.
        strTemp = Trim(ComboBox1.Text)
        If ComboBox1.SelectedIndex >= 0 Then
            strUserNo = Trim(ComboBox1.SelectedItem.ToString)
        Else
            strUserNo = ""
        End If
        If strTemp = strUserNo Then
            If strTemp = "" Then
                Return JudgeByUser
            End If
            strUserNo = Trim(ComboBox2.Items(ComboBox1.SelectedIndex).ToString)
        Else
            If strTemp = "" Then
                Return JudgeByUser
            End If
            strUserNo = strTemp
        End If

        ' The typed password is passed through CipherString before it is compared with the stored
        ' User_Password.
        strPSWDInput = CipherString(TextBox1.Text)

        ' Linear search of the cached users for the first row whose trimmed Use_No matches.
        ' lngIndex stays -1 when there is no match.
        If m_mds IsNot Nothing Then
            If m_mds.Tables.Count > 0 Then

                lngCTemp = m_mds.Tables(0).Rows.Count
                If lngCTemp > 0 Then
                    lngCTemp = lngCTemp - 1
                    For lngCLoop = 0 To lngCTemp
                        If Not IsDBNull(m_mds.Tables(0).Rows(lngCLoop).Item("Use_No")) Then
                            If Trim(m_mds.Tables(0).Rows(lngCLoop).Item("Use_No").ToString) = strUserNo Then
                                lngIndex = lngCLoop
                                Exit For
                            End If
                        End If
                    Next
                End If

            End If
        End If
        
        If lngIndex >= 0 Then

            If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex).Item("Chain_No")) Then
                strChainNo = Trim(m_mds.Tables(0).Rows(lngIndex).Item("Chain_No"))
            Else
                strChainNo = ""
            End If

            ' A user whose group chain is neither "<所有>" nor the selected chain must have a
            ' User_Group_Chain row for the selected chain with ListNo greater than 0. Only the
            ' first returned row is checked.
            If strChainNo <> "<所有>" And strChainNo <> strChainNoTemp Then
                blnRet = False
                sqlstr = "SELECT ListNo FROM User_Group_Chain a,User_QuanXian b WHERE a.Group_No=b.Group_No AND b.Use_No='" & Replace(strUserNo, "'", "''") & "' AND Chain_No='" & Replace(strChainNoTemp, "'", "''") & "'"
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                If mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                                    blnRet = True
                                End If
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If blnRet = False Then
                    MsgBox("对不起,登录失败！" & vbNewLine & vbNewLine & "您没有使用分店号为" & strChainNoTemp & "的分店管理的权限！", MsgBoxStyle.Exclamation, "登录失败")
                    If ComboBox3.Enabled Then
                        ComboBox3.Focus()
                    End If
                    Exit Function
                End If

            End If

            ' The "<所有>" group chain marks the user as having all chains.
            If strChainNo = "<所有>" Then
                main_ParamList.m_blnIsAllChain = True
            Else
                main_ParamList.m_blnIsAllChain = False
            End If

            Dim strPSWD As String
            If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex).Item("User_Password")) Then
                strPSWD = Trim(m_mds.Tables(0).Rows(lngIndex).Item("User_Password"))
            Else
                strPSWD = ""
            End If

            ' For the preset automatic login, the stored password replaces the input, so the check
            ' below succeeds.
            If m_strDefLogUserNo.Length > 0 Then
                strPSWDInput = strPSWD
            End If

            ' Success records the user, group and selected chain in main_ParamList. The chain type
            ' comes from m_mdschain through GetChainTypeFromChain.
            If strPSWDInput = strPSWD Then
                main_ParamList.m_strUserName = Trim(m_mds.Tables(0).Rows(lngIndex).Item("Use_Name"))
                main_ParamList.m_strUsrGroupNo = Trim(m_mds.Tables(0).Rows(lngIndex).Item("Group_No").ToString)
                main_ParamList.m_strUserNo = strUserNo
                main_ParamList.m_strUserPswd = strPSWD
                main_ParamList.m_strUserDefUserName = main_ParamList.m_strUserName
                main_ParamList.m_strSelChainNo = strChainNoTemp
                main_ParamList.m_strSelChainName = strChainName
                main_ParamList.m_strSelChainType = GetChainTypeFromChain(strChainNoTemp, main_ParamList.m_strChainTypeName)


                ' Loads the module rows for the user's group into main_user. Group_No is appended
                ' without quotes.
                sqlstr = "SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian where Group_No="
                sqlstr = sqlstr & main_ParamList.m_strUsrGroupNo
                main_user = GetDateSet(sqlstr, True)

                JudgeByUser = True

            Else
                MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
                If TextBox1.Enabled Then
                    TextBox1.Focus()
                End If


                ' Repeated failures for the same user number increase the count. A different user
                ' number starts a new count at 1.
                If Trim(strUserNo) = Trim(m_strLastUserNo) Then
                    m_intPSWDTryTimes = m_intPSWDTryTimes + 1
                Else
                    m_strLastUserNo = strUserNo
                    m_intPSWDTryTimes = 1
                End If
                ' The sixth consecutive failure sets LockTime to the server time plus one day,
                ' logs the lock and closes the form with m_blnUpdateFlag False.
                If m_intPSWDTryTimes > 5 Then
                    sqlstr = "Update User_QuanXian Set LockTime=(GetDate()+1) Where Use_No='" & Replace(strUserNo, "'", "''") & "'"
                    RunCommSql(sqlstr, True, False)
                    MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbNewLine & vbNewLine & "该账户已锁定！", MsgBoxStyle.Exclamation, "登录失败")
                    WriteUsedInform(False, "账户锁定:连续多次登录失败,工号:" & Trim(strUserNo))
                    m_blnUpdateFlag = False
                    Me.Close()
                    Exit Function
                ElseIf m_intPSWDTryTimes > 2 Then
                    MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbNewLine & vbNewLine & "您还有 " & Trim(CStr(6 - m_intPSWDTryTimes)) & " 次机会！", MsgBoxStyle.Exclamation, "登录失败")
                End If
                Exit Function

            End If

        Else

            ' Fallback for a user not in the cached list. It matches either Use_No or Use_Name
            ' within the selected chain or the "<所有>" chain, and it also returns the server time.
            ' Only the first returned row is used.
            Dim blnHadUser As Boolean

            blnHadUser = False
            sqlstr = "Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,b.Chain_No,a.LockTime,GetDate()As SerDate"
            sqlstr = sqlstr & " From User_QuanXian a,User_Group b Where(a.Group_No = b.Group_No)"
            sqlstr = sqlstr & " And (b.Chain_No='" & Replace(Trim(strChainNoTemp), "'", "''") & "' Or b.Chain_No='<所有>')"
            sqlstr = sqlstr & " And (a.Use_No='" & Replace(Trim(strUserNo), "'", "''") & "' Or a.Use_Name='" & Replace(Trim(strUserNo), "'", "''") & "')"
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    lngCTemp = mds.Tables(0).Rows.Count
                    If lngCTemp > 0 Then
                        ' The server time is used for the lock check; the local clock is used only
                        ' when SerDate is null.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SerDate")) Then
                            dtmNow = mds.Tables(0).Rows(0).Item("SerDate")
                        Else
                            dtmNow = Now()
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("LockTime")) Then
                            ' A LockTime later than that time means the account is locked, so the
                            ' form closes without logging in.
                            If mds.Tables(0).Rows(0).Item("LockTime") > dtmNow Then
                                MsgBox("您的账户已锁定,24小时后方能继续使用,或至电至会员中心解锁！", MsgBoxStyle.Exclamation, "账户锁定")
                                mds.Clear()
                                m_blnUpdateFlag = False
                                Me.Close()
                                Exit Function
                            End If
                        End If

                        Dim strPSWD As String

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("User_Password")) Then
                            strPSWD = Trim(mds.Tables(0).Rows(0).Item("User_Password").ToString)
                        Else
                            strPSWD = ""
                        End If

                        If m_strDefLogUserNo.Length > 0 Then
                            strPSWDInput = strPSWD
                        End If

                        ' Same success and failure handling as the cached path. The user number
                        ' stored here is the row's Use_No, not the typed text.
                        If strPSWDInput = strPSWD Then
                            main_ParamList.m_strUserName = Trim(mds.Tables(0).Rows(0).Item("Use_Name"))
                            main_ParamList.m_strUsrGroupNo = Trim(mds.Tables(0).Rows(0).Item("Group_No").ToString)
                            main_ParamList.m_strUserNo = Trim(mds.Tables(0).Rows(0).Item("Use_No"))
                            main_ParamList.m_strUserPswd = strPSWD
                            main_ParamList.m_strUserDefUserName = main_ParamList.m_strUserName

                            main_ParamList.m_strSelChainNo = strChainNoTemp
                            main_ParamList.m_strSelChainName = strChainName
                            main_ParamList.m_strSelChainType = GetChainTypeFromChain(strChainNoTemp, main_ParamList.m_strChainTypeName)

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                                If Trim(mds.Tables(0).Rows(0).Item("Chain_No")) = "<所有>" Then
                                    main_ParamList.m_blnIsAllChain = True
                                Else
                                    main_ParamList.m_blnIsAllChain = False
                                End If
                            Else
                                main_ParamList.m_blnIsAllChain = False
                            End If


                            sqlstr = "SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian where Group_No="
                            sqlstr = sqlstr & main_ParamList.m_strUsrGroupNo
                            main_user = GetDateSet(sqlstr, True)


                            blnHadUser = True

                            JudgeByUser = True

                        Else
                            MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
                            ' Marks the user as found, so a wrong password does not also show the
                            ' "no such user" message.
                            blnHadUser = True
                            If TextBox1.Enabled Then
                                TextBox1.Focus()
                            End If
                            If Trim(strUserNo) = Trim(m_strLastUserNo) Then
                                m_intPSWDTryTimes = m_intPSWDTryTimes + 1
                            Else
                                m_strLastUserNo = strUserNo
                                m_intPSWDTryTimes = 1
                            End If
                            If m_intPSWDTryTimes > 5 Then
                                sqlstr = "Update User_QuanXian Set LockTime=(GetDate() + 1) Where Use_No='" & Replace(strUserNo, "'", "''") & "'"
                                RunCommSql(sqlstr, True, False)
                                MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbNewLine & vbNewLine & "该账户已锁定！", MsgBoxStyle.Exclamation, "登录失败")
                                WriteUsedInform(False, "账户锁定:连续多次登录失败,工号:" & Trim(strUserNo))
                                m_blnUpdateFlag = False
                                Me.Close()
                                Exit Function
                            ElseIf m_intPSWDTryTimes > 2 Then
                                MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbNewLine & vbNewLine & "您还有 " & Trim(CStr(6 - m_intPSWDTryTimes)) & " 次机会！", MsgBoxStyle.Exclamation, "登录失败")
                            End If
                        End If

                    End If

                End If

                mds.Clear()

            End If

            ' Reached when the query returned no row or no dataset.
            If Not blnHadUser Then
                MsgBox("没有您输入的用户名和工号！", MsgBoxStyle.Exclamation, "登录失败")
                If ComboBox1.Enabled = False Then
                    ComboBox1.Enabled = True
                End If
                Exit Function
            End If

        End If

        Exit Function
' JudgeByUser was set False at the start, so any runtime error returns False after the message.
Err_Exit:

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        MsgBox("对不起,登录失败！" & vbNewLine & vbNewLine & Err.Description, MsgBoxStyle.Exclamation, "登录失败")
        Err.Clear()


    End Function

    ''' <summary>
    ''' Closes with m_blnUpdateFlag True on success. After a failed preset login, it re-enables the
    ''' user and password inputs and clears the preset, so the next attempt requires a typed
    ''' password.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

      
        If (JudgeByUser() = True) Then
            m_blnUpdateFlag = True
            Me.Close()
        Else

            If m_strDefLogUserNo.Length > 0 Then

                ComboBox1.Enabled = True
                TextBox1.Enabled = True
                m_strDefLogUserNo = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter in the user box moves focus to the password box.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown


        If e.KeyCode = Keys.Enter Then
            If TextBox1.Enabled Then
                TextBox1.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter in the password box attempts the login.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ButtonX1_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Returns the Chain_Type of the first m_mdschain row whose trimmed Chain_No equals
    ''' p_strChainNo, and passes Type_Name back through p_strChainTypeName. Both are empty when no
    ''' row matches, when Chain_Type is null or when an error occurs.
    ''' </summary>
    Private Function GetChainTypeFromChain(ByVal p_strChainNo As String, ByRef p_strChainTypeName As String) As String
        On Error GoTo Err_Exit

        Dim lngCTemp As Long
        Dim lngCLoop As Long

        GetChainTypeFromChain = ""

        p_strChainTypeName = ""
        If Not m_mdschain Is Nothing Then
            If m_mdschain.Tables.Count > 0 Then

                lngCTemp = m_mdschain.Tables(0).Rows.Count

                If lngCTemp > 0 Then
                    lngCTemp = lngCTemp - 1
                    For lngCLoop = 0 To lngCTemp
                        If Not IsDBNull(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_No")) Then
                            If Trim(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_No").ToString) = p_strChainNo Then
                                ' A null Chain_Type leaves the type name empty as well, even if
                                ' Type_Name has a value.
                                If Not IsDBNull(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_Type")) Then
                                    GetChainTypeFromChain = Trim(m_mdschain.Tables(0).Rows(lngCLoop).Item("Chain_Type"))
                                    If Not IsDBNull(m_mdschain.Tables(0).Rows(lngCLoop).Item("Type_Name")) Then
                                        p_strChainTypeName = m_mdschain.Tables(0).Rows(lngCLoop).Item("Type_Name")
                                    End If
                                End If
                                Exit For
                            End If
                        End If
                    Next

                End If

            End If
        End If

        Exit Function
Err_Exit:
        Err.Clear()

    End Function

    ''' <summary>
    ''' After the first load, choosing another chain reloads that chain's users.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Not m_blnIsFristRefresh Then
            RefreshUser()
        End If
    End Sub
    ''' <summary>
    ''' True once RefreshChain has received a dataset from the server.
    ''' </summary>
    Private m_blnHadLinkSer As Boolean = False
    ''' <summary>
    ''' One-shot loader. It disables the timer first so the load does not repeat, then loads chains
    ''' and users, and performs the preset login if one was given.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Err_Exit
        Me.Timer1.Enabled = False
        Me.RefreshChain()
        ' Stops before loading users only when the chain text is empty and no dataset came back.
        If Trim(ComboBox3.Text).Length = 0 And m_blnHadLinkSer = False Then
            Exit Sub
        End If

        RefreshUser()
        ' Adds the preset user to both lists, so the name-to-number lookup in JudgeByUser resolves
        ' it, then logs in without waiting for input.
        If m_strDefLogUserNo.Length > 0 Then
            ComboBox1.Items.Add(Trim(m_strDefLogUserNo))
            ComboBox2.Items.Add(Trim(m_strDefLogUserNo))
            ComboBox1.Enabled = False
            ComboBox1.Text = Trim(m_strDefLogUserNo)
            ComboBox2.Text = Trim(m_strDefLogUserNo)
            TextBox1.Enabled = False
            ButtonX1_Click(sender, e)
        End If
        ' From here on, chain selection changes reload users.
        m_blnIsFristRefresh = False
        Exit Sub
Err_Exit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads AppConfigLib.dll from the working path and creates an AppConfig instance by
    ''' reflection. It then calls ShowConfig late-bound, which Option Strict Off allows.
    ''' </summary>
    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        On Error GoTo Err_Exit

        Dim objassem As Assembly = Assembly.LoadFrom("AppConfigLib.dll")
        Dim objType As Type = objassem.GetType("AppConfigLib.AppConfig")

        Dim obj As Object = objType.InvokeMember(Nothing, BindingFlags.DeclaredOnly Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.CreateInstance, Nothing, Nothing, Nothing)
        ' A True result clears main_blnSaveConfig and closes the dialog without a login. A missing
        ' assembly or any other error is cleared and the dialog stays open.
        If obj.ShowConfig("", 2) = True Then
            main_blnSaveConfig = False
            Me.Close()
        End If
       
        Exit Sub
Err_Exit:
        Err.Clear()
    End Sub
End Class
