''' <summary>
''' Edits the quantity and purchase price of one stock item. The caller fills the public fields,
''' shows the form, and reads m_blnUpdateFlag. That flag is True only after Button1 validates both
''' boxes and writes m_fltItemCount and m_strItemPrice back; closing any other way leaves the fields
''' unchanged.
''' </summary>
Public Class frmPosStockItemSel
    ' 库存单据的一个项目: 数量与进价(由frmPosItemSel选择或修改已选项目时打开)
    Public m_strItemNo As String                     '项目编号
    Public m_strItemName As String                   '项目名称
    Public m_strItemUnite As String                  '单位
    Public m_strItemPrice As String                  '进价
    Public m_fltItemCount As Double                  '数量
    Public m_blnItemFlag As Boolean                  '进价是否可以修改
    Public m_blnModifyFlag As Boolean                '修改已选项目的标志
    Public m_blnUpdateFlag As Boolean                '信息是否更新的标志

    Private Sub frmPosStockItemSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosStockItemSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        If m_blnModifyFlag Then Me.Text = "修改已选项目"
        TextBox1.Text = Trim(m_strItemNo)
        TextBox2.Text = Trim(m_strItemName)
        TextBox3.Text = Trim(m_strItemUnite)
        TextBox4.Text = Trim(m_strItemPrice)
        TextBox4.Enabled = m_blnItemFlag
        TextBox5.Text = Trim(m_fltItemCount.ToString)
        TextBox5.SelectAll()
        ' Focus starts in the count box with its text selected. m_blnUpdateFlag is reset so an
        ' earlier confirm on a reused instance does not carry over.
        Me.ActiveControl = TextBox5
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Count must be numeric and above 0, while price must be numeric and at least 0, so a
        ' price of 0 passes but a count of 0 does not. The price is checked even when TextBox4 is
        ' disabled.
        If Not IsNumeric(Trim(TextBox5.Text)) OrElse Val(TextBox5.Text) <= 0 Then
            MsgBox("请输入正确的数量！", MsgBoxStyle.Exclamation, "提示")
            TextBox5.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Trim(TextBox4.Text)) OrElse Val(TextBox4.Text) < 0 Then
            MsgBox("请输入正确的进价！", MsgBoxStyle.Exclamation, "提示")
            TextBox4.Focus()
            Exit Sub
        End If
        m_fltItemCount = Val(TextBox5.Text)
        ' The price is stored as Val's result, so "05.50" becomes "5.5".
        m_strItemPrice = Trim(Val(TextBox4.Text).ToString)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        ' Enter in the price box moves to the count box, and Enter in the count box confirms.
        If e.KeyValue = Keys.Enter Then TextBox5.Focus()
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyValue = Keys.Enter Then Button1_Click(sender, e)
    End Sub
End Class
