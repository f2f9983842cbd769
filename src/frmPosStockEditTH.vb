''' <summary>
''' Constructs the form, then sets m_blnTHFlag to True after InitializeComponent to mark return
''' mode.
''' </summary>
Public Class frmPosStockEditTH
    ' 采购退货单: 与采购入库单(frmPosStockEditIn)同一实现,单据类型为退货(CT),选择项目时不能超过库存数
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        m_blnTHFlag = True
    End Sub
End Class
