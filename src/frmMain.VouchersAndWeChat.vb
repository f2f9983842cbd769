' Menu handlers on the main MDI window that each open one report or management form as a maximized
' child. Each handler first scans MdiChildren for a form of its type. If one is found, that form
' is activated and maximized and the handler returns, so these handlers open at most one instance
' per type. Otherwise the handler creates the form, sets MdiParent before Show so it opens inside
' this window, and then maximizes it. Any runtime error jumps to a label that clears Err, so a
' failure ends the handler with no message.
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "菜单"

    Private Sub N会员账目统计表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N会员账目统计表ToolStripMenuItem.Click

        ' Any failure, including one thrown by the child form's constructor or by Show, jumps to
        ' ErrHandler.
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        ' TypeOf also matches subclasses, so an open form derived from frmReportVIPDubtTJ would be
        ' reused instead of creating a new one.
        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmReportVIPDubtTJ Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        theForm = New frmReportVIPDubtTJ

        ' MdiParent is set before Show; otherwise the form would appear as a separate top-level
        ' window.
        theForm.MdiParent = Me
        theForm.Show()
        ' Maximizing after Show applies the state to the displayed child, so both the reuse path
        ' and the new-form path end maximized.
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Exit Sub keeps the normal path from falling through into ErrHandler.
        Exit Sub
ErrHandler:
        ' Clearing Err resets the error object, and the sub then ends with no form shown and
        ' nothing reported.
        Err.Clear()
    End Sub


    ''' <summary>
    ''' This uses the same open-or-activate pattern for frmVoucherList.
    ''' </summary>
    Private Sub 电子券管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 电子券管理ToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmVoucherList Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        theForm = New frmVoucherList

        theForm.MdiParent = Me
        theForm.Show()
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub 微信商城管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 微信商城管理ToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        ' Only children of this window are searched, so a frmWXReportItemTJ with another parent is
        ' not found.
        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmWXReportItemTJ Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        theForm = New frmWXReportItemTJ

        theForm.MdiParent = Me
        theForm.Show()
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' This uses the same pattern for frmCGSItemList.
    ''' </summary>
    Private Sub 微信项目管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 微信项目管理ToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmCGSItemList Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        theForm = New frmCGSItemList

        theForm.MdiParent = Me
        theForm.Show()
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' This uses the same pattern for frmReportVIPValueTJ.
    ''' </summary>
    Private Sub O会员余额统计表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O会员余额统计表ToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmReportVIPValueTJ Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        theForm = New frmReportVIPValueTJ

        theForm.MdiParent = Me
        theForm.Show()
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub Q会员开票记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Q会员开票记录ToolStripMenuItem.Click
        On Error GoTo ErrHandler

        Dim theForm As System.Windows.Forms.Form

        For Each theForm In Me.MdiChildren
            If TypeOf theForm Is frmReportInvoiceList Then
                theForm.Activate()
                theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If
        Next

        ' A new instance is created only after the loop has found no open frmReportInvoiceList.
        theForm = New frmReportInvoiceList

        theForm.MdiParent = Me
        theForm.Show()
        theForm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

#End Region


End Class
