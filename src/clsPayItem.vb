''' <summary>
''' 扫码支付项目：RunPayForDoWith 提交的支付内容及支付服务的答复(main_payItem)
''' </summary>
Public Class clsPayItem
    Public m_strItemName As String   '支付项目名称
    Public m_strOrderNo As String    '订单号
    Public m_strRemarks As String    '备注(分店名称)
    Public m_lngPayForVal As Long    '支付金额,单位:分
    Public m_strMchBillNo As String  '商户单号
    Public m_intReturnID As Integer  '答复:1-已支付 2-未找到支付服务系统 其它-未支付
    Public m_strReturnText As String '答复:支付单号或未支付的原因

    Public Sub ClearAll()
        m_strItemName = ""
        m_strOrderNo = ""
        m_strRemarks = ""
        m_lngPayForVal = 0
        m_strMchBillNo = ""
        m_intReturnID = 0
        m_strReturnText = ""
    End Sub
End Class
