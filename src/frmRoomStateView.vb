' Designer part of a room-state form holding four RoomSuit controls and six labels, built by
' InitializeComponent in the constructor and releasing its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRoomStateView
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RoomNoH4 As VipApp.RoomSuit
    Friend WithEvents RoomNoH3 As VipApp.RoomSuit
    Friend WithEvents RoomNoH2 As VipApp.RoomSuit
    Friend WithEvents RoomNoH1 As VipApp.RoomSuit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelW3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelW2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelW1 As System.Windows.Forms.Label

    Dim m_blnIsFristRefresh As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Managed components are freed only on an explicit Dispose, never from the finalizer
            ' path, and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
