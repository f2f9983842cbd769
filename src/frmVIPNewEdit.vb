''' <summary>
''' 快速登记会员：一步登记会员账户(VIP_Main)和它的第一张会员卡(VIP_Item)。登记窗体 frmVipMainEdit
''' 已在一个窗体中保存账户和第一张卡，这里继承它，只换上本窗体的参数和标题。The caller sets
''' m_blnIsNewFlag (True) and m_strBListNo ("0"), then reads m_blnUpdateFlag (inherited).
''' </summary>
Public Class frmVIPNewEdit
    Public m_blnIsNewFlag As Boolean
    Public m_strBListNo As String       '现有调用为"0"(新登记)

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        m_blnNewFlag = m_blnIsNewFlag
        MyBase.OnLoad(e)
        Me.Text = "快速登记会员"
    End Sub

End Class
