' The main form's startup, login, permission and shutdown logic. Loading reads an optional default
' user from the command line, loads parameters, and runs the login dialog and then
' GetKeyFromServer; only when both succeed does it start Chinese conversion, log the login, load
' rights and enable both timers, and otherwise it closes. Rights flow one way: RefreshUserLimit
' loads the group's permission rows into main_user, sets report-scope flags on main_ParamList,
' then RefreshMenuEnabled shows or hides menus and toolbar buttons through GetUserLimits.
' Re-login, user management and the permission dialog call RefreshUserLimit again when they report
' a change, and the three settings windows are opened as single-instance MDI children.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu exit; it goes through CloseApp so the FormClosing cleanup below runs.
    ''' </summary>
    Private Sub 退出系统ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出系统ToolStripMenuItem.Click
        CloseApp()
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosing, so every close path, including the failed-login closes in
    ''' frmMain_Load, ends in the same Timer1 stop and ReleaseSystem call.
    ''' </summary>
    Private Sub CloseApp()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar button reuses the exit menu handler, so both controls share a single exit path.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        退出系统ToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Runs on every close, also when login or the key check failed, so ReleaseSystem can be
    ''' reached before StartServerChin, WriteUsedInform or the timers ever ran.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Timer1 is disabled before ReleaseSystem; Timer2 is not touched here.
        Timer1.Enabled = False
        ReleaseSystem()
    End Sub

    ''' <summary>
    ''' The order is fixed: the command line must be parsed before the login dialog reads
    ''' m_strDefLogUserNo, and rights, timers and the title suffix are set only after both login and
    ''' the server key succeed.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run first, because LoginUser hands m_strDefLogUserNo to the login dialog as its
        ' default user.
        InitAppCommPart()

        InitDateTemp()
        ' Scan counters are reset before Timer1 and Timer2 are enabled further down, so the timers
        ' start from these values.
        m_intScanTimes = 181

        m_intTimesScanSub = 0   '没有更新到服务端的销售记录数
        m_blnIsFristRefresh = True   '第一次刷新完成后调用汇总个数
        ' Parameters are loaded before login, because LoginUser and the data-source check further
        ' down read main_ParamList fields.
        main_ParamList.LoadParamInfor()

        ' A cancelled or failed login closes the form silently. Only a failed GetKeyFromServer
        ' shows the message before closing.
        If LoginUser() Then
            If GetKeyFromServer() Then

                ' Reached only with both a login and a server key, so conversion, the usage log,
                ' rights and timers never start for a user who is refused.
                StartServerChin()
                WriteUsedInform(False, "登录系统..")
                RefreshUserLimit()
                Timer1.Enabled = True
                Timer2.Enabled = True

                ' Only the value 0 gives the local suffix. Any other data-source type is shown as
                ' remote.
                If main_ParamList.m_intDataSourceType = 0 Then
                    Me.Text = Me.Text + "  [本地]"
                Else
                    Me.Text = Me.Text + "  [远程]"
                End If
            Else
                MsgBox("对不起,您已没有使用系统的权限！请检查网络或服务状态！" + vbCrLf + vbCrLf + "请确认会员服务系统已启动！", MsgBoxStyle.Exclamation, "提示")
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads an optional default login user from the first command-line argument, in the form
    ''' name*+*THISISAPP. Example: "A01*+*thisisapp" has the marker at position 4, so the name is
    ''' Mid(s,1,3) = "A01", the rest is Mid(s,7) = "thisisapp", and after UCase it matches, giving
    ''' m_strDefLogUserNo = "A01". With no argument, no marker or a different tag nothing is set,
    ''' and any error is swallowed.
    ''' </summary>
    Private Sub InitAppCommPart()
        On Error GoTo LnLoad

        Dim strPathN As String = ""
        Dim i As Integer

        If My.Application.CommandLineArgs.Count > 0 Then
            strPathN = My.Application.CommandLineArgs.Item(0)
        End If

        If strPathN.Length > 0 Then
            ' InStr is 1-based and returns 0 when the marker is absent, which skips the whole
            ' parse.
            i = InStr(strPathN, "*+*", CompareMethod.Text)
            If i > 0 Then
                Dim m_StrUserName As String = Mid(strPathN, 1, i - 1)
                ' i + 3 skips past the three-character marker to the tag that follows it.
                strPathN = Mid(strPathN, i + 3)  'THISISAPP
                ' UCase makes the tag check case-insensitive. Only the user-name part is trimmed;
                ' the tag must match exactly apart from case.
                If UCase(strPathN) = "THISISAPP" Then
                    m_strDefLogUserNo = Trim(m_StrUserName)
                End If
            End If
        End If

        Exit Sub
LnLoad:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows frmLoad modally with the default user and returns True only when the dialog sets
    ''' m_blnUpdateFlag. On success it resets the title, fills the status-bar labels from
    ''' main_ParamList and loads the room configuration. Any error returns the flag as it stood,
    ''' which is False unless the failure came after the flag was set.
    ''' </summary>
    Private Function LoginUser() As Boolean
        On Error GoTo LnLoad
        Dim bln_UpdateFlag As Boolean = False
        Dim frmUserLoad As New frmLoad

        frmUserLoad.m_strDefLogUserNo = Trim(m_strDefLogUserNo)
        frmUserLoad.ShowDialog()

        If frmUserLoad.m_blnUpdateFlag = True Then

            ' The title is reset to fixed text. The local/remote suffix is appended only in
            ' frmMain_Load, so after a re-login from the menu the title carries no suffix.
            Me.Text = "会员管理系统"

            '显示状态栏用户信息
            ToolStripLabel1.Text = "∷" + Trim(main_ParamList.m_strChainTypeName) + "   ∷" + Trim(main_ParamList.m_strSelChainType) + "   ∷分店：" + Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName) + "  "
            ' Both labels are built from main_ParamList after the dialog closes, so they show the
            ' chain and user that were in effect at that point.
            ToolStripStatusLabel3.Text = "工号:" + Trim(main_ParamList.m_strUserNo) + "    操作员:" + Trim(main_ParamList.m_strUserName)

            '同时传到子窗体去
            ToolStripStatusLabel4.Text = ToolStripLabel1.Text

            ' Runs before bln_UpdateFlag is set, so an error here sends control to the handler and
            ' LoginUser returns False.
            main_ParamList.GetVTRoomConfigDB(False)

            bln_UpdateFlag = True

        End If

        ' The update flag has already been read above, so the dialog can be disposed here.
        frmUserLoad.Dispose()
        frmUserLoad = Nothing

        ' Cleared so the command-line user only prefills the first login dialog, not a later
        ' re-login from the menu.
        m_strDefLogUserNo = ""

        LoginUser = bln_UpdateFlag

        Exit Function
LnLoad:
        Err.Clear()

        LoginUser = bln_UpdateFlag
    End Function

    '开启汉字转化
    Private Sub StartServerChin()

        ' A False result from StartGBConv only shows a notice; startup carries on either way.
        Dim bln_Flag As Boolean

        bln_Flag = StartGBConv()
        If bln_Flag = False Then
            MsgBox("创建汉字转化库错误!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        End If

    End Sub

    ''' <summary>
    ''' Single-instance opener: it scans every open form, and if a frmVipType already exists it
    ''' activates and maximizes it and returns; otherwise it creates one as an MDI child of this
    ''' form. Any error is swallowed, so a failed open does nothing visible.
    ''' </summary>
    Private Sub 会员类型设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员类型设置ToolStripMenuItem.Click
        On Error GoTo LnLoad

        Dim frmf As Form
        Dim sfrom As Form

        ' OpenForms holds every open form in the application, not only MDI children, so a
        ' frmVipType open elsewhere is reused too.
        For Each sfrom In My.Application.OpenForms
            frmf = sfrom
            If TypeOf frmf Is frmVipType Then
                frmf.Activate()
                frmf.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next

        frmf = New frmVipType
        frmf.MdiParent = Me
        frmf.Show()
        ' The maximized state is set after Show, both for the new form and for a reused one.
        frmf.WindowState = FormWindowState.Maximized

        Exit Sub
LnLoad:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The same single-instance pattern as the member-type opener, keyed on frmChain.
    ''' </summary>
    Private Sub 分店信息设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店信息设置ToolStripMenuItem.Click
        On Error GoTo LnLoad

        Dim frmf As Form
        Dim sfrom As Form

        For Each sfrom In My.Application.OpenForms
            frmf = sfrom
            If TypeOf frmf Is frmChain Then
                frmf.Activate()
                frmf.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next

        frmf = New frmChain
        frmf.MdiParent = Me
        frmf.Show()
        frmf.WindowState = FormWindowState.Maximized

        Exit Sub
LnLoad:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The same single-instance pattern, keyed on frmVipItem.
    ''' </summary>
    Private Sub 会员信息管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员信息管理ToolStripMenuItem.Click
        On Error GoTo LnLoad

        Dim frmf As Form
        Dim sfrom As Form

        For Each sfrom In My.Application.OpenForms
            frmf = sfrom
            If TypeOf frmf Is frmVipItem Then
                frmf.Activate()
                frmf.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next

        frmf = New frmVipItem
        frmf.MdiParent = Me
        frmf.Show()
        frmf.WindowState = FormWindowState.Maximized

        Exit Sub
LnLoad:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the current group's permission rows into main_user, then derives the report-scope
    ''' flags and the menu state from them. Example: group number 3 gives "... And Group_No=3", with
    ''' the number inserted unquoted. Rows with App_TypeID 0, 1 or NULL are included. An error at
    ''' any step skips the rest, RefreshMenuEnabled included, so earlier values stay as they were.
    ''' </summary>
    Private Sub RefreshUserLimit()
        On Error GoTo LnLoad

        sqlstr = "SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian " & _
        "WHERE (App_TypeID=0 OR App_TypeID=1 OR App_TypeID IS NULL) And Group_No=" + Trim(main_ParamList.m_strUsrGroupNo)
        ' main_user is replaced before any GetUserLimits call below, so every check here and in
        ' RefreshMenuEnabled uses the freshly loaded rows.
        main_user = GetDateSet(sqlstr)

        ' men_bar80 controls two flags together: selecting a chain in reports, and covering all
        ' chains.
        If GetUserLimits("men_bar80") = True Then
            main_ParamList.m_blnReportCanSelChain = True
            main_ParamList.m_blnIsAllChain = True
        Else
            main_ParamList.m_blnReportCanSelChain = False
            main_ParamList.m_blnIsAllChain = False
        End If


        If GetUserLimits("men_bar81") = True Then
            main_ParamList.m_blnReportCanSelArea = True
        Else
            main_ParamList.m_blnReportCanSelArea = False
        End If

        If GetUserLimits("men_bar82") = True Then
            main_ParamList.m_blnReportCanSelClass = True
        Else
            main_ParamList.m_blnReportCanSelClass = False
        End If

        ' Menu visibility is recomputed last, from the same rights just loaded.
        RefreshMenuEnabled()

        Exit Sub
LnLoad:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens user management modally, and reloads rights only when the dialog reports a change.
    ''' </summary>
    Private Sub 用户管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用户管理ToolStripMenuItem.Click
        Dim frmUserLoad As New frmUserLoad

        frmUserLoad.ShowDialog()

        If frmUserLoad.m_blnUpdateFlag = True Then
            RefreshUserLimit()
        End If

        frmUserLoad.Dispose()
        frmUserLoad = Nothing

    End Sub

    ''' <summary>
    ''' Re-login from the menu. On success it reloads rights and logs the login again, but
    ''' GetKeyFromServer and the timer setup are not repeated; on failure the whole application
    ''' closes.
    ''' </summary>
    Private Sub 重新登录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重新登录ToolStripMenuItem.Click
        On Error GoTo LnLoad

        If LoginUser() = True Then
            RefreshUserLimit()
            WriteUsedInform(False, "登录系统..")
        Else
            Me.Close()
        End If

        Exit Sub
LnLoad:
        ' Unlike most handlers in this form, errors here are shown to the user, not silently
        ' cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The permission dialog's result is copied into bln_flag before disposal, so rights are
    ''' reloaded after the dialog is gone.
    ''' </summary>
    Private Sub 权限管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 权限管理ToolStripMenuItem.Click
        On Error GoTo LnLoad
        Dim bln_flag As Boolean = False

        Dim frmQXLoad As New frmLoadLimit
        frmQXLoad.ShowDialog()
        If frmQXLoad.m_blnUpdateFlag = True Then
            bln_flag = True
        End If
        frmQXLoad.Dispose()
        frmQXLoad = Nothing

        If bln_flag = True Then
            RefreshUserLimit()
        End If
        Exit Sub
LnLoad:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The password dialog's result is not read, so nothing in this form is refreshed afterwards.
    ''' </summary>
    Private Sub 更改密码ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更改密码ToolStripMenuItem.Click
        Dim frmUserLoadPswd As New frmLoadPswd
        frmUserLoadPswd.ShowDialog()
        frmUserLoadPswd.Dispose()
        frmUserLoadPswd = Nothing
    End Sub

    ''' <summary>
    ''' Opens the member editor in new-record mode: m_blnNewFlag is True and the member number is
    ''' empty.
    ''' </summary>
    Private Sub 登记会员账户ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登记会员账户ToolStripMenuItem.Click
        Dim frmVipMainEdit As New frmVipMainEdit
        Dim blnUpFlag As Boolean

        frmVipMainEdit.m_blnNewFlag = True
        frmVipMainEdit.m_strVipNo = ""
        frmVipMainEdit.ShowDialog()
        blnUpFlag = frmVipMainEdit.m_blnUpdateFlag
        frmVipMainEdit.Dispose()
        frmVipMainEdit = Nothing

    End Sub

    ''' <summary>
    ''' Card management opens frmVipDubt with all three abilities on: cash input, points settings
    ''' and password settings.
    ''' </summary>
    Private Sub 会员卡务管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员卡务管理ToolStripMenuItem.Click
        Dim frmVipSZ As New frmVipDubt

        frmVipSZ.m_blnCanInputCash = True
        frmVipSZ.m_blnCanIntegSet = True
        frmVipSZ.m_blnCanPswdSet = True
        frmVipSZ.ShowDialog()

        frmVipSZ.Dispose()
        frmVipSZ = Nothing

    End Sub

    ''' <summary>
    ''' Recharge reuses frmVipDubt with only cash input allowed; points and password settings are
    ''' off.
    ''' </summary>
    Private Sub 会员卡充值ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员卡充值ToolStripMenuItem.Click
        Dim frmVipSZ As New frmVipDubt

        frmVipSZ.m_blnCanInputCash = True
        frmVipSZ.m_blnCanIntegSet = False
        frmVipSZ.m_blnCanPswdSet = False
        frmVipSZ.ShowDialog()

        frmVipSZ.Dispose()
        frmVipSZ = Nothing
    End Sub

    ''' <summary>
    ''' Sets menu and toolbar state from GetUserLimits checks. Group items shared by several rights
    ''' are first hidden and then shown when any one of those rights is granted, so they behave as
    ''' an OR. Toolbar buttons mostly use Enabled and menu items use Visible. Any error skips the
    ''' remaining items, which keep their previous state.
    ''' </summary>
    Private Sub RefreshMenuEnabled()

        On Error GoTo LnLoad

        ' 系统维护
        ' 系统信息
        If GetUserLimits("men_bar20") = True Then
            系统信息ToolStripMenuItem.Visible = True
            ToolStripMenuItem1.Visible = True
        Else
            系统信息ToolStripMenuItem.Visible = False
            ToolStripMenuItem1.Visible = False
        End If
        ' ToolStripMenuItem2 starts hidden and is shown when men_bar21 or men_bar22 is granted;
        ' neither else branch hides it again.
        ToolStripMenuItem2.Visible = False  '权限管理
        ' 用户管理
        If GetUserLimits("men_bar21") = True Then
            用户管理ToolStripMenuItem.Visible = True
            ToolStripMenuItem2.Visible = True
        Else
            用户管理ToolStripMenuItem.Visible = False
        End If
        ' 权限管理
        If GetUserLimits("men_bar22") = True Then
            权限管理ToolStripMenuItem.Visible = True
            ToolStripMenuItem2.Visible = True
        Else
            权限管理ToolStripMenuItem.Visible = False
        End If
        ' 操作日志
        If GetUserLimits("men_bar23") = True Then
            操作日志ToolStripMenuItem.Visible = True
            ToolStripMenuItem3.Visible = True
        Else
            操作日志ToolStripMenuItem.Visible = False
            ToolStripMenuItem3.Visible = False
        End If
        ' ToolStripSeparator2 is hidden here and shown again only when men_bar2 is granted.
        ToolStripSeparator2.Visible = False
        ' 会员管理
        ' 会员信息管理
        If GetUserLimits("men_bar2") = True Then
            会员信息管理ToolStripMenuItem.Visible = True
            ' Toolbar buttons are enabled or disabled rather than hidden, so they stay visible
            ' without the right.
            ToolStripButton2.Enabled = True
            会员ToolStripMenuItem.Visible = True
            ToolStripSeparator2.Visible = True
        Else
            会员信息管理ToolStripMenuItem.Visible = False
            ToolStripButton2.Enabled = False
            会员ToolStripMenuItem.Visible = False
        End If


        ' 登记会员账户
        If GetUserLimits("men_bar24") = True Then
            登记会员账户ToolStripMenuItem.Visible = True
        Else
            登记会员账户ToolStripMenuItem.Visible = False
        End If

        ' 会员卡务管理
        If GetUserLimits("men_bar33") = True Then
            会员卡务管理ToolStripMenuItem.Visible = True
            ToolStripButton4.Enabled = True
        Else
            会员卡务管理ToolStripMenuItem.Visible = False
            ToolStripButton4.Enabled = False
        End If

        ' 会员卡充值
        If GetUserLimits("men_bar30") = True Then
            会员卡充值ToolStripMenuItem.Visible = True
            ToolStripButton3.Enabled = True
        Else
            会员卡充值ToolStripMenuItem.Visible = False
            ToolStripButton3.Enabled = False
        End If

        ' 分店充值管理
        If GetUserLimits("men_bar159") = True Then
            ToolStripMenuItem28.Visible = True
            ToolStripMenuItem27.Visible = True
        Else
            ToolStripMenuItem28.Visible = False
            ToolStripMenuItem27.Visible = False
        End If


        ' 维护信息

        If GetUserLimits("men_bar3") = True Then
            信息维护ToolStripMenuItem.Visible = True
        Else
            信息维护ToolStripMenuItem.Visible = False
        End If

        ' 会员类型设置
        If GetUserLimits("men_bar34") = True Then
            会员类型设置ToolStripMenuItem.Visible = True
        Else
            会员类型设置ToolStripMenuItem.Visible = False
        End If

        ' 分店信息设置
        If GetUserLimits("men_bar38") = True Then
            分店信息设置ToolStripMenuItem.Visible = True
        Else
            分店信息设置ToolStripMenuItem.Visible = False
        End If

        '基础信息设置
        If GetUserLimits("men_bar42") = True Then
            基础信息设置ToolStripMenuItem.Visible = True
        Else
            基础信息设置ToolStripMenuItem.Visible = False
        End If


        ' 项目类型设置
        If GetUserLimits("men_bar43") = True Then
            项目类型设置ToolStripMenuItem.Visible = True
        Else
            项目类型设置ToolStripMenuItem.Visible = False
        End If

        ' 项目信息设置
        If GetUserLimits("men_bar44") = True Then
            项目信息设置ToolStripMenuItem.Visible = True
        Else
            项目信息设置ToolStripMenuItem.Visible = False
        End If

        ' 模块折扣定义
        If GetUserLimits("men_bar45") = True Then
            模块折扣定义ToolStripMenuItem.Visible = True
        ElseIf GetUserLimits("men_bar112") = True Then
            模块折扣定义ToolStripMenuItem.Visible = True
        Else
            模块折扣定义ToolStripMenuItem.Visible = False
        End If

        ' 售卡提成设置
        If GetUserLimits("men_bar46") = True Then
            售卡提成设置ToolStripMenuItem.Visible = True
        Else
            售卡提成设置ToolStripMenuItem.Visible = False
        End If

        ' 销售区域设置
        If GetUserLimits("men_bar47") = True Then
            销售区域设置ToolStripMenuItem.Visible = True
        Else
            销售区域设置ToolStripMenuItem.Visible = False
        End If

        ' 营销员设置
        If GetUserLimits("men_bar100") = True Then
            营销员设置ToolStripMenuItem.Visible = True
        Else
            营销员设置ToolStripMenuItem.Visible = False
        End If

        ' 会员积分兑换
        If GetUserLimits("men_bar157") = True Then
            ToolStripMenuItem26.Visible = True
            A积分兑换项目ToolStripMenuItem.Visible = True
        Else
            ToolStripMenuItem26.Visible = False
            A积分兑换项目ToolStripMenuItem.Visible = False
        End If

        ' 充值方案设置
        If GetUserLimits("men_bar526") = True Then
            ToolStripMenuItem31.Visible = True
            B充值方案设置ToolStripMenuItem.Visible = True
        Else
            ToolStripMenuItem31.Visible = False
            B充值方案设置ToolStripMenuItem.Visible = False
        End If

        ' 报表查询
        If GetUserLimits("men_bar4") = True Then
            报表查询ToolStripMenuItem.Visible = True
        Else
            报表查询ToolStripMenuItem.Visible = False
        End If

        '10001会员充值报告
        ToolStripMenuItemR1.Visible = False    '10001
        ' ToolStripMenuItemR1 is shown for men_bar50 or men_bar51, but ToolStripButton5 follows
        ' men_bar50 alone.
        If GetUserLimits("men_bar50") = True Then
            会员充值报告ToolStripMenuItem.Visible = True
            ToolStripMenuItemR1.Visible = True
            ToolStripButton5.Enabled = True
        Else
            会员充值报告ToolStripMenuItem.Visible = False
            ToolStripButton5.Enabled = False
        End If

        ' 10031 分店会员充值报告
        If GetUserLimits("men_bar51") = True Then
            本店会员充值报告ToolStripMenuItem.Visible = True
            ToolStripMenuItemR1.Visible = True
        Else
            本店会员充值报告ToolStripMenuItem.Visible = False
        End If

        ' 分店消费统计表 10032
        ToolStripMenuItemR2.Visible = False   '10002
        ' ToolStripMenuItemR2 is the OR of men_bar52 and men_bar53.
        If GetUserLimits("men_bar52") = True Then
            分店消费统计ToolStripMenuItem.Visible = True
            ToolStripMenuItemR2.Visible = True
        Else
            分店消费统计ToolStripMenuItem.Visible = False
        End If

        ' 10017
        If GetUserLimits("men_bar53") = True Then
            ToolStripMenuItem16.Visible = True
            ToolStripMenuItemR2.Visible = True
        Else
            ToolStripMenuItem16.Visible = False
        End If

        ' 10003
        ToolStripMenuItemR3.Visible = False
        ' ToolStripMenuItemR3 is the OR of men_bar54 and men_bar55.
        If GetUserLimits("men_bar54") = True Then
            类型消费统计ToolStripMenuItem.Visible = True
            ToolStripMenuItemR3.Visible = True
        Else
            类型消费统计ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar55") = True Then
            类型消费统计明细ToolStripMenuItem.Visible = True
            ToolStripMenuItemR3.Visible = True
        Else
            类型消费统计明细ToolStripMenuItem.Visible = False
        End If

        ' 10004 会员消费汇总

        ToolStripMenuItemR4.Visible = False
        ' ToolStripMenuItemR4 is the OR of men_bar56 and men_bar57.
        If GetUserLimits("men_bar56") = True Then
            本地会员消费统计汇总表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR4.Visible = True
        Else
            本地会员消费统计汇总表ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar57") = True Then
            本地会员消费统计明细表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR4.Visible = True
        Else
            本地会员消费统计明细表ToolStripMenuItem.Visible = False
        End If

        ' 10005 会员消费排名
        ToolStripMenuItemR5.Visible = False
        ' ToolStripMenuItemR5 is the OR of men_bar58 and men_bar59.
        If GetUserLimits("men_bar58") = True Then
            会员消费排名ToolStripMenuItem.Visible = True
            ToolStripMenuItemR5.Visible = True
        Else
            会员消费排名ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar59") = True Then
            本店会员消费排名ToolStripMenuItem.Visible = True
            ToolStripMenuItemR5.Visible = True
        Else
            本店会员消费排名ToolStripMenuItem.Visible = False
        End If

        '10006分店所属级别对应表
        Dim blnMen_Sjgl As Boolean = False

        ' blnMen_Sjgl becomes True when any right from men_bar60 to men_bar70 is granted, and at
        ' the end it drives ToolStripMenuItemR8 and ToolStripMenuItem23. Example: with only
        ' men_bar69, R6 and R7 stay hidden while R8 and ToolStripMenuItem23 are shown.
        ToolStripMenuItemR6.Visible = False
        If GetUserLimits("men_bar60") = True Then
            分店所属级别对应表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR6.Visible = True
            blnMen_Sjgl = True
        Else
            分店所属级别对应表ToolStripMenuItem.Visible = False
        End If

        ' ToolStripSeparator8 starts hidden and is shown if either men_bar61 or men_bar62 is
        ' granted.
        ToolStripSeparator8.Visible = False
        If GetUserLimits("men_bar61") = True Then
            售卡提成汇总表ToolStripMenuItem.Visible = True
            ' ToolStripMenuItem14 follows men_bar61 alone, while the separator also responds to
            ' men_bar62.
            ToolStripMenuItem14.Visible = True
            ToolStripSeparator8.Visible = True
            blnMen_Sjgl = True
        Else
            售卡提成汇总表ToolStripMenuItem.Visible = False
            ToolStripMenuItem14.Visible = False
        End If

        If GetUserLimits("men_bar62") = True Then
            售卡提成明细表ToolStripMenuItem.Visible = True
            ToolStripSeparator8.Visible = True
            blnMen_Sjgl = True
        Else
            售卡提成明细表ToolStripMenuItem.Visible = False
        End If


        If GetUserLimits("men_bar63") = True Then
            会员住店提成汇总ToolStripMenuItem.Visible = True
            ToolStripMenuItemR6.Visible = True
            blnMen_Sjgl = True
        Else
            会员住店提成汇总ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar64") = True Then
            会员住店提成明细表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR6.Visible = True
            blnMen_Sjgl = True
        Else
            会员住店提成明细表ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar65") = True Then
            级属管理费明细汇总表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR6.Visible = True
            blnMen_Sjgl = True
        Else
            级属管理费明细汇总表ToolStripMenuItem.Visible = False
        End If

        If GetUserLimits("men_bar66") = True Then
            区域管理费用明细汇总表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR6.Visible = True
            blnMen_Sjgl = True
        Else
            区域管理费用明细汇总表ToolStripMenuItem.Visible = False
        End If

        '10021
        ToolStripMenuItemR7.Visible = False

        If GetUserLimits("men_bar67") = True Then
            分店售卡排行表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR7.Visible = True
            blnMen_Sjgl = True
        Else
            分店售卡排行表ToolStripMenuItem.Visible = False
        End If

        '10022
        If GetUserLimits("men_bar68") = True Then
            分店充值排行表ToolStripMenuItem.Visible = True
            ToolStripMenuItemR7.Visible = True
            blnMen_Sjgl = True
        Else
            分店充值排行表ToolStripMenuItem.Visible = False
        End If

        '售卡点销售
        ToolStripMenuItemR8.Visible = False

        '10024
        If GetUserLimits("men_bar69") = True Then
            售卡点销售统计ToolStripMenuItem.Visible = True
            blnMen_Sjgl = True
        Else
            售卡点销售统计ToolStripMenuItem.Visible = False
        End If

        '10025
        If GetUserLimits("men_bar70") = True Then
            售卡点销售明细ToolStripMenuItem.Visible = True
            blnMen_Sjgl = True
        Else
            售卡点销售明细ToolStripMenuItem.Visible = False
        End If

        ' Applied after every men_bar60–70 check, so R8 set hidden earlier is only restored here.
        If blnMen_Sjgl = True Then
            ToolStripMenuItemR8.Visible = True
            ToolStripMenuItem23.Visible = True
        Else
            ToolStripMenuItem23.Visible = False
            ToolStripMenuItemR8.Visible = False
        End If


        ' 10007住宿房间统计表
        If GetUserLimits("men_bar71") = True Then
            ' ToolStripMenuItem15 is tied to men_bar71 alone.
            ToolStripMenuItem15.Visible = True
        Else
            ToolStripMenuItem15.Visible = False
        End If

        '10026
        If GetUserLimits("men_bar72") = True Then
            会员帐目明晰表ToolStripMenuItem.Visible = True
        Else
            会员帐目明晰表ToolStripMenuItem.Visible = False
        End If

        '10027
        If GetUserLimits("men_bar73") = True Then
            A会员账目明细表ToolStripMenuItem.Visible = True
        Else
            A会员账目明细表ToolStripMenuItem.Visible = False
        End If

        '开房机销售及充值报告
        ToolStripMenuItemR9.Visible = False
        If GetUserLimits("men_bar83") = True Then
            开房机销售及充值报告ToolStripMenuItem.Visible = True
            ToolStripMenuItemR9.Visible = True
        Else
            开房机销售及充值报告ToolStripMenuItem.Visible = False
        End If


        '分销业绩报表
        ToolStripMenuItem33.Visible = False
        ' ToolStripMenuItem33 is the OR of men_bar414 and men_bar415.
        If GetUserLimits("men_bar414") = True Then
            L会员分销业绩报表ToolStripMenuItem.Visible = True
            ToolStripMenuItem33.Visible = True
        Else
            L会员分销业绩报表ToolStripMenuItem.Visible = False
        End If

        '分销提成表
        If GetUserLimits("men_bar415") = True Then
            M会员分销提成表ToolStripMenuItem.Visible = True
            ToolStripMenuItem33.Visible = True
        Else
            M会员分销提成表ToolStripMenuItem.Visible = False
        End If

        ' 总服务器数据查询
        ToolStripButton10.Visible = False
        ' These group-query controls are hidden on every refresh, whatever rights the user has.
        ToolStripButton11.Visible = False
        ToolStripSeparator11.Visible = False
        集团查询Line1.Visible = False

        '营业系统维护 
        Call GetAppPayForSys()

        ' GetAppPayForSys is called right before the module flags are read. With flag 2 and
        ' men_bar101, buttons 6, 7 and 9 are shown and then each is re-decided by its own right.
        If main_ParamList.m_blnAppModuleFlag2 = True Then
            '显示营业系统？
            If GetUserLimits("men_bar101") = True Then
                营业系统ToolStripMenuItem.Visible = True
                ToolStripButton6.Visible = True
                ToolStripButton7.Visible = True
                ToolStripButton9.Visible = True
                ' ToolStripMenuItem17 starts hidden and is shown when any of men_bar102,
                ' men_bar109, men_bar110 or men_bar113 is granted.
                ToolStripMenuItem17.Visible = False

                '账单管理
                If GetUserLimits("men_bar102") = True Then
                    营业账单管理ToolStripMenuItem.Visible = True
                    ToolStripButton6.Visible = True
                    ToolStripMenuItem17.Visible = True
                Else
                    营业账单管理ToolStripMenuItem.Visible = False
                    ToolStripButton6.Visible = False
                End If

                If GetUserLimits("men_bar109") = True Then
                    营业收银报告ToolStripMenuItem.Visible = True
                    ToolStripButton7.Visible = True
                    ToolStripMenuItem17.Visible = True
                Else
                    营业收银报告ToolStripMenuItem.Visible = False
                    ToolStripButton7.Visible = False
                End If

                If GetUserLimits("men_bar110") = True Then
                    结账记录查询ToolStripMenuItem.Visible = True
                    ToolStripButton9.Visible = True
                    ToolStripMenuItem17.Visible = True
                Else
                    结账记录查询ToolStripMenuItem.Visible = False
                    ToolStripButton9.Visible = False
                End If

                If GetUserLimits("men_bar113") = True Then
                    营业项目统计ToolStripMenuItem.Visible = True
                    ToolStripMenuItem17.Visible = True
                Else
                    营业项目统计ToolStripMenuItem.Visible = False
                End If

                ' ToolStripMenuItem18 follows men_bar114. The else branches below do not touch
                ' these two items, so they keep their earlier state when the business module or
                ' men_bar101 is absent.
                If GetUserLimits("men_bar114") = True Then
                    营业点设置ToolStripMenuItem.Visible = True
                    ToolStripMenuItem18.Visible = True
                Else
                    营业点设置ToolStripMenuItem.Visible = False
                    ToolStripMenuItem18.Visible = False
                End If


                ' The result of RefreshSaleReports is not used here; with flag 3 also set it is
                ' called again below.
                Call RefreshSaleReports(True)

            Else
                营业系统ToolStripMenuItem.Visible = False
                ToolStripButton6.Visible = False
                ToolStripButton7.Visible = False
                ToolStripButton9.Visible = False
                营业账单管理ToolStripMenuItem.Visible = False
                营业收银报告ToolStripMenuItem.Visible = False
                结账记录查询ToolStripMenuItem.Visible = False
                营业项目统计ToolStripMenuItem.Visible = False
                ToolStripMenuItem17.Visible = False
            End If
        Else
            营业系统ToolStripMenuItem.Visible = False
            ToolStripButton6.Visible = False
            ToolStripButton7.Visible = False
            ToolStripButton9.Visible = False
            营业账单管理ToolStripMenuItem.Visible = False
            营业收银报告ToolStripMenuItem.Visible = False
            结账记录查询ToolStripMenuItem.Visible = False
            营业项目统计ToolStripMenuItem.Visible = False
            ToolStripMenuItem17.Visible = False
        End If

        ' With module flag 3, the business menu is forced visible, with its flag-2 children
        ' hidden, when the block above left it hidden. blnYySystemSet records whether it was
        ' already visible, so the menu can be hidden again when no sales-report right exists.
        If main_ParamList.m_blnAppModuleFlag3 = True Then

            '显示营业系统？
            Dim blnYySystemSet As Boolean
            If 营业系统ToolStripMenuItem.Visible = False Then
                营业系统ToolStripMenuItem.Visible = True
                营业账单管理ToolStripMenuItem.Visible = False
                营业收银报告ToolStripMenuItem.Visible = False
                结账记录查询ToolStripMenuItem.Visible = False
                营业项目统计ToolStripMenuItem.Visible = False
                ToolStripMenuItem17.Visible = False
                blnYySystemSet = False
            Else
                blnYySystemSet = True
            End If

            ' 如果销售报告要显示则设置显示

            If RefreshSaleReports(True) = True Then   '有销售报告权限
                '收银订单 
                If GetUserLimits("men_bar109") = True Then
                    营业收银报告ToolStripMenuItem.Visible = True
                    ToolStripButton7.Visible = True
                    ' Here ToolStripMenuItem17 follows men_bar109 alone, overriding what the
                    ' flag-2 block set from the other rights.
                    ToolStripMenuItem17.Visible = True
                Else
                    营业收银报告ToolStripMenuItem.Visible = False
                    ToolStripButton7.Visible = False
                    ToolStripMenuItem17.Visible = False
                End If
            Else
                ' If the menu was only opened by this block and RefreshSaleReports reports no
                ' rights, it is hidden again.
                If blnYySystemSet = False Then
                    营业系统ToolStripMenuItem.Visible = False
                    Exit Sub
                End If
            End If
        Else
            ' Without module flag 3, RefreshSaleReports is called with False instead of True.
            Call RefreshSaleReports(False)
        End If

        Exit Sub
LnLoad:
        ' Errors are cleared silently; items after the failing one keep their earlier visibility.
        Err.Clear()
    End Sub

End Class
