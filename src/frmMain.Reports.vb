' Partial piece of the main MDI frame that decides which sales, stock and supplier menu entries
' the signed-in user can see and opens the report and settings windows those menus lead to.
' RefreshSaleReports asks GetUserLimits about one permission key per entry and shows each group
' heading item only when at least one entry under it is granted. Most report handlers follow one
' pattern: reuse an already open child of the same form type, otherwise create one, parent it to
' this frame, show it and maximize it. Settings entries open modal dialogs instead, toolbar
' buttons forward to the matching menu handlers, and Timer1 keeps the status bar clock current.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "菜单权限更新"
    ''' <summary>
    ''' Returns True only when at least one permission-gated entry ended up visible, so a caller can
    ''' tell whether the whole sales area has anything to offer; passing False hides every entry and
    ''' returns False without asking GetUserLimits at all.
    ''' </summary>
    Private Function RefreshSaleReports(ByVal p_blnEnabled As Boolean) As Boolean
        On Error GoTo ErrHand
        ' p_Valide becomes True on the first granted key and never goes back to False; p_Valide2
        ' is never assigned, so it stays False and is what the error path returns.
        Dim p_Valide As Boolean = False
        Dim p_Valide2 As Boolean = False
        ' The function result starts at False so that an exit before the last assignment still
        ' reports nothing visible.
        RefreshSaleReports = False
        ' Disabled branch: every entry and each group heading item is hidden unconditionally, and
        ' p_Valide keeps its False value.
        If p_blnEnabled = False Then
            客户资料管理ToolStripMenuItem.Visible = False
            客户维护管理ToolStripMenuItem.Visible = False
            ' ToolStripMenuItem19, ToolStripMenuItem20 and ToolStripMenuItem21 are the group
            ' heading items for the customer, salesperson and warehouse groups; they are hidden
            ' together with their members.
            ToolStripMenuItem19.Visible = False

            销售人员管理ToolStripMenuItem.Visible = False
            销售人员项目提成表ToolStripMenuItem.Visible = False
            销售人员销售提成表ToolStripMenuItem.Visible = False
            ToolStripMenuItem20.Visible = False

            仓库信息设置ToolStripMenuItem.Visible = False
            采购管理ToolStripMenuItem.Visible = False
            库存帐报表ToolStripMenuItem.Visible = False
            库存查询表ToolStripMenuItem.Visible = False
            ToolStripMenuItem21.Visible = False


            供应商信息管理ToolStripMenuItem.Visible = False
            供应商往来帐ToolStripMenuItem.Visible = False


        Else

            ' Each group heading is reset to hidden before its members are checked, so a grant
            ' left over from an earlier call cannot keep an empty group showing.
            ToolStripMenuItem19.Visible = False
            ' Each GetUserLimits key gates exactly one entry; a granted key shows that entry,
            ' turns on the group heading and marks the result as True.
            If GetUserLimits("men_bar115") Then
                客户资料管理ToolStripMenuItem.Visible = True
                ToolStripMenuItem19.Visible = True
                p_Valide = True
            Else
                客户资料管理ToolStripMenuItem.Visible = False
            End If
            ' The heading acts as an OR over its members: if men_bar115 is denied and men_bar119
            ' is granted, ToolStripMenuItem19 is still shown by this block, and a later denial
            ' never hides it again.
            If GetUserLimits("men_bar119") Then
                客户维护管理ToolStripMenuItem.Visible = True
                ToolStripMenuItem19.Visible = True
                p_Valide = True
            Else
                客户维护管理ToolStripMenuItem.Visible = False
            End If

            ' Salesperson group: three keys, men_bar123 to men_bar125, feed ToolStripMenuItem20 in
            ' the same OR fashion.
            ToolStripMenuItem20.Visible = False
            If GetUserLimits("men_bar123") Then
                销售人员管理ToolStripMenuItem.Visible = True
                ToolStripMenuItem20.Visible = True
                p_Valide = True
            Else
                销售人员管理ToolStripMenuItem.Visible = False
            End If
            If GetUserLimits("men_bar124") Then
                销售人员项目提成表ToolStripMenuItem.Visible = True
                ToolStripMenuItem20.Visible = True
                p_Valide = True
            Else
                销售人员项目提成表ToolStripMenuItem.Visible = False
            End If
            If GetUserLimits("men_bar125") Then
                销售人员销售提成表ToolStripMenuItem.Visible = True
                ToolStripMenuItem20.Visible = True
                p_Valide = True
            Else
                销售人员销售提成表ToolStripMenuItem.Visible = False
            End If


            ' Warehouse and stock group: four keys (men_bar126, men_bar127, men_bar131,
            ' men_bar132) feed ToolStripMenuItem21; the key numbers are not consecutive, so look
            ' them up individually when adding an entry.
            ToolStripMenuItem21.Visible = False
            If GetUserLimits("men_bar126") Then
                仓库信息设置ToolStripMenuItem.Visible = True
                ToolStripMenuItem21.Visible = True
                p_Valide = True
            Else
                仓库信息设置ToolStripMenuItem.Visible = False
            End If
            If GetUserLimits("men_bar127") Then
                采购管理ToolStripMenuItem.Visible = True
                ToolStripMenuItem21.Visible = True
                p_Valide = True
            Else
                采购管理ToolStripMenuItem.Visible = False
            End If
            If GetUserLimits("men_bar131") Then
                库存帐报表ToolStripMenuItem.Visible = True
                ToolStripMenuItem21.Visible = True
                p_Valide = True
            Else
                库存帐报表ToolStripMenuItem.Visible = False
            End If
            If GetUserLimits("men_bar132") Then
                库存查询表ToolStripMenuItem.Visible = True
                ToolStripMenuItem21.Visible = True
                p_Valide = True
            Else
                库存查询表ToolStripMenuItem.Visible = False
            End If

            ' The two supplier entries have no group heading item, yet a grant for either one
            ' still sets the function result to True.
            If GetUserLimits("men_bar133") Then
                供应商信息管理ToolStripMenuItem.Visible = True
                p_Valide = True
            Else
                供应商信息管理ToolStripMenuItem.Visible = False
            End If

            If GetUserLimits("men_bar137") Then
                供应商往来帐ToolStripMenuItem.Visible = True
                p_Valide = True
            Else
                供应商往来帐ToolStripMenuItem.Visible = False
            End If
        End If
        ' Reaching this line means no runtime error occurred, so the result reflects every key
        ' that was checked.
        RefreshSaleReports = p_Valide
        Exit Function
' Any runtime error, including one raised inside GetUserLimits, lands here; entries changed before
' the error keep their new visibility while the function returns False.
ErrHand:
        Call Err.Clear()
        RefreshSaleReports = p_Valide2
    End Function
#End Region

#Region "菜单与工具栏按钮处理"

    ''' <summary>
    ''' Opens the frmVipTypeModle settings form as a modal dialog, blocking the main window until it
    ''' closes; any error is cleared and ignored.
    ''' </summary>
    Private Sub 模块折扣定义ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 模块折扣定义ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As New frmVipTypeModle
        Call objForm.ShowDialog()
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so Dispose
        ' is called here to release its window handle and controls.
        Call objForm.Dispose()
        objForm = Nothing
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance MDI pattern used by the report handlers below: search the open children for
    ''' this form type, bring an existing one forward, and otherwise create a new one; each click
    ''' therefore leaves at most one window of this type open.
    ''' </summary>
    Private Sub 会员帐目明晰表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员帐目明晰表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        ' MdiChildren returns a snapshot array of the current child forms, so activating one
        ' inside the loop does not disturb the enumeration.
        For Each mform In MdiChildren
            ' TypeOf also matches subclasses, so an open form derived from frmReportConsume would
            ' be reused in place of a new instance.
            If TypeOf mform Is frmReportConsume Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                ' Leaving here skips the creation code; an existing window keeps its current
                ' filters and data rather than being rebuilt.
                Exit Sub
            End If
        Next
        ' This report form's constructor takes a single string argument and is given an empty
        ' string here.
        objForm = New frmReportConsume("")
        ' MdiParent must be set before Show so the form opens inside this frame's client area
        ' instead of as a separate top-level window.
        objForm.MdiParent = Me
        Call objForm.Show()
        ' Maximizing after Show makes the report fill the MDI client area, matching the state
        ' applied when an existing instance is reactivated.
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
' Errors from lookup or creation, for example a failure in the report's constructor or Load
' handler, are cleared here and the click silently does nothing.
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Same single-instance pattern for frmReportInput, whose constructor takes no arguments.
    ''' </summary>
    Private Sub 售卡点销售统计ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 售卡点销售统计ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportInput Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportInput()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Same single-instance pattern for frmReportInputList; it is matched by its own type, so it
    ''' can be open at the same time as frmReportInput.
    ''' </summary>
    Private Sub 售卡点销售明细ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 售卡点销售明细ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportInputList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportInputList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Modal dialog for frmCommissSet; this handler has no On Error handler, so an exception from
    ''' the dialog propagates out of the Click event instead of being cleared.
    ''' </summary>
    Private Sub 售卡提成设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 售卡提成设置ToolStripMenuItem.Click
        Dim objForm As New frmCommissSet
        Call objForm.ShowDialog()
        Call objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportPayFor; ToolStripButton5 also arrives here, so the
    ''' toolbar and the menu share the same window.
    ''' </summary>
    Private Sub 会员充值报告ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员充值报告ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportPayFor Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportPayFor()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Modal dialog for frmArea, using the same ShowDialog then Dispose sequence and likewise
    ''' without an error handler.
    ''' </summary>
    Private Sub 销售区域设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售区域设置ToolStripMenuItem.Click
        Dim objForm As New frmArea
        Call objForm.ShowDialog()
        Call objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Each toolbar button calls the matching menu handler directly, passing its own sender and e;
    ''' the called handlers never read these arguments, so the behaviour matches a menu click
    ''' exactly.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        重新登录ToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        会员信息管理ToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        会员卡充值ToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        会员卡务管理ToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        会员充值报告ToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so a click on ToolStripButton6 reaches it only through a
    ''' subscription made with AddHandler.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        关于AToolStripMenuItem_Click(sender, e)
    End Sub
#End Region


#Region "窗体设置处理"


    ''' <summary>
    ''' Called on every Timer1 tick to refresh the status bar clock, so the displayed time can lag
    ''' the real time by up to one timer interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHand
        ' The custom format gives a four-digit year, two-digit month and day, and a 24-hour clock;
        ' the ':' placeholder takes the current culture's time separator, and Trim has no effect
        ' because this format produces no surrounding spaces.
        ToolStripStatusLabel2.Text = Trim(Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub


    ''' <summary>
    ''' Writes the same clock text once on demand, so a caller can fill the status bar label without
    ''' waiting for Timer1's first tick.
    ''' </summary>
    Private Sub InitDateTemp()
        On Error GoTo ErrHand
        ToolStripStatusLabel2.Text = Trim(Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Single-instance handler for the frmUsedList window; it sits outside the regions but follows
    ''' the same reuse-or-create steps.
    ''' </summary>
    Private Sub 操作日志ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作日志ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmUsedList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmUsedList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub


#Region "统计报表"

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeChain; New without parentheses calls the same
    ''' parameterless constructor as New frmReportConsumeChain().
    ''' </summary>
    Private Sub 分店消费统计ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店消费统计ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChain Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChain
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized

        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeType; the type test is exact per class, so the
    ''' separate list form frmReportConsumeTypeList is not reused for it.
    ''' </summary>
    Private Sub 类型消费统计ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 类型消费统计ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeType Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeType()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub


    ''' <summary>
    ''' ToolStripMenuItem15 opens or reactivates frmReportConsumeTJ.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeTJ Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeTJ()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' ToolStripMenuItem16 opens or reactivates frmReportConsumeChainList, separate from the
    ''' frmReportConsumeChain window opened above.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChainList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChainList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeTypeList.
    ''' </summary>
    Private Sub 类型消费统计明细ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 类型消费统计明细ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeTypeList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeTypeList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeDubt, which, like frmReportConsume, is
    ''' constructed with one string argument that is passed as an empty string.
    ''' </summary>
    Private Sub A会员账目明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A会员账目明细表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeDubt Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeDubt("")
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportPayForA; it is a different type from frmReportPayFor,
    ''' so both reports can be open side by side.
    ''' </summary>
    Private Sub 本店会员充值报告ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本店会员充值报告ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportPayForA Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportPayForA()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeChainA, matched independently of
    ''' frmReportConsumeChain.
    ''' </summary>
    Private Sub 本地会员消费统计汇总表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本地会员消费统计汇总表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChainA Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChainA()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeChainListA.
    ''' </summary>
    Private Sub 本地会员消费统计明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本地会员消费统计明细表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChainListA Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChainListA()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportChainOfList.
    ''' </summary>
    Private Sub 分店所属级别对应表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店所属级别对应表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportChainOfList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportChainOfList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportSaleCard.
    ''' </summary>
    Private Sub 售卡提成汇总表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 售卡提成汇总表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportSaleCard Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportSaleCard()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportSaleCardList, kept separate from frmReportSaleCard so
    ''' both can be open at once.
    ''' </summary>
    Private Sub 售卡提成明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 售卡提成明细表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportSaleCardList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportSaleCardList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeChainOrder.
    ''' </summary>
    Private Sub 会员消费排名ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员消费排名ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChainOrder Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChainOrder()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportConsumeChainOrderA, tested as its own type.
    ''' </summary>
    Private Sub 本店会员消费排名ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 本店会员消费排名ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportConsumeChainOrderA Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportConsumeChainOrderA()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportSitedCommis.
    ''' </summary>
    Private Sub 会员住店提成明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员住店提成明细表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportSitedCommis Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportSitedCommis()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportSitedCommisHZ.
    ''' </summary>
    Private Sub 会员住店提成汇总ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员住店提成汇总ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportSitedCommisHZ Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportSitedCommisHZ()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportChainTJ.
    ''' </summary>
    Private Sub 级属管理费明细汇总表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 级属管理费明细汇总表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportChainTJ Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportChainTJ()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportChainTJHZ; the search loop checks only this type, so an
    ''' open frmReportChainTJ is not reused for this entry.
    ''' </summary>
    Private Sub 区域管理费用明细汇总表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 区域管理费用明细汇总表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportChainTJHZ Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportChainTJHZ()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportChainSaleCard.
    ''' </summary>
    Private Sub 分店售卡排行表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店售卡排行表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportChainSaleCard Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportChainSaleCard()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmReportChainPayFor.
    ''' </summary>
    Private Sub 分店充值排行表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店充值排行表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmReportChainPayFor Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmReportChainPayFor()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub


    ''' <summary>
    ''' Single-instance handler for frmGPReportSitedList, the first of the frmGPReport windows,
    ''' which use the same reuse-or-create steps.
    ''' </summary>
    Private Sub 住房账目统计表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 住房账目统计表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportSitedList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportSitedList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmGPReportHotelDay.
    ''' </summary>
    Private Sub 分店营业日报表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分店营业日报表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportHotelDay Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportHotelDay()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmGPReportPayUpList.
    ''' </summary>
    Private Sub 总台交款记录表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 总台交款记录表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportPayUpList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportPayUpList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub


    ''' <summary>
    ''' Single-instance handler for frmGPReportStrikeList.
    ''' </summary>
    Private Sub 冲账记录查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 冲账记录查询ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportStrikeList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportStrikeList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmGPReportDelList.
    ''' </summary>
    Private Sub 账目删除记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账目删除记录ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportDelList Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportDelList()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Single-instance handler for frmGPReportRoomState; reactivating an open window shows the data
    ''' it already holds, because nothing here asks it to reload.
    ''' </summary>
    Private Sub 实时房态统计表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 实时房态统计表ToolStripMenuItem.Click
        On Error GoTo ErrHand
        Dim objForm As Form
        Dim mform As Form
        For Each mform In MdiChildren
            If TypeOf mform Is frmGPReportRoomState Then
                mform.Activate()
                mform.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        objForm = New frmGPReportRoomState()
        objForm.MdiParent = Me
        Call objForm.Show()
        objForm.WindowState = FormWindowState.Maximized
        Exit Sub
ErrHand:
        Call Err.Clear()
    End Sub

#End Region

End Class
