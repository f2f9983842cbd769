' Three menu handlers each open a dialog modally and dispose of it once it closes; only the
' system-information handler checks GetUserLimits first.
Option Strict Off
Imports VipApp.mdlPublic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "  基础信息设置、关于  "

    Private Sub 关于AToolStripMenuItem_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles 关于AToolStripMenuItem.Click
        
        '声明About窗体对象
        Dim frmVipAbout As New frmAbout
        frmVipAbout.ShowDialog()
        ' ShowDialog blocks until the dialog closes, and a modally shown form is not disposed on
        ' close, so Dispose releases it here.
        frmVipAbout.Dispose()
        frmVipAbout = Nothing

    End Sub


    Private Sub 系统信息ToolStripMenuItem_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles 系统信息ToolStripMenuItem.Click
        ' When GetUserLimits returns False for this key, the handler returns without showing
        ' anything.
        If GetUserLimits("men_bar20") = False Then Exit Sub

        Dim frmSysInfo As New frmSystemInform
        frmSysInfo.ShowDialog()
        frmSysInfo.Dispose()
        frmSysInfo = Nothing
    End Sub


    Private Sub 基础信息设置ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 基础信息设置ToolStripMenuItem.Click
        Dim frmBs As New frmBasic
        frmBs.ShowDialog()
        frmBs.Dispose()
        frmBs = Nothing
    End Sub

#End Region


End Class
