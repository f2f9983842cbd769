Option Strict Off
Option Explicit On
''' <summary>
''' 点单时添加一个消费项目: 输入数量; 项目允许改价(m_blnItemFlag)时可改单价和折扣, 折后的单价经
''' m_strItemPrice交回。数量可为负数(退货), 不能为0。
''' </summary>
Public Class frmBillItemSel
    Public m_fltItemCount As Double         '数量
    Public m_strItemNo As String            '项目编号
    Public m_strItemName As String          '项目名称
    Public m_strItemUnite As String         '单位
    Public m_strItemPrice As String         '单价
    Public m_blnItemFlag As Boolean         '是否允许改价
    ''' <summary>
    ''' Load sets this False; only Button1_Click sets it True, after the quantity, price and
    ''' discount pass their checks.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '是否确定

    Private Sub frmBillItemSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBillItemSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Label5.Text = Trim(m_strItemNo)
        Label6.Text = Trim(m_strItemName)
        Label10.Text = Trim(m_strItemUnite)
        TextBox1.Text = Trim(m_fltItemCount.ToString)
        ' Val keeps the leading number of the passed price; for example, "12.5" shows 12.5 and an
        ' empty string shows 0.
        TextBox2.Text = Trim(Val(m_strItemPrice).ToString)
        ' The discount starts at 100, meaning no reduction.
        TextBox3.Text = "100"
        ' When price changes are not allowed, both boxes only display their values, and the total
        ' still follows the quantity.
        TextBox2.ReadOnly = Not m_blnItemFlag
        TextBox3.ReadOnly = Not m_blnItemFlag
        Call RefreshValue()
        m_blnUpdateFlag = False
        TextBox1.SelectAll()
    End Sub

    '折后单价: 单价×折扣%, 保留两位小数
    Private Function GetRatePrice() As Double
        ' Example: price 38 at discount 85 gives 38 × 85 × 0.01 = 32.3.
        GetRatePrice = Math.Round(Val(TextBox2.Text) * Val(TextBox3.Text) * 0.01, 2)
    End Function

    Private Sub RefreshValue()
        ' The total uses the already rounded discounted price; for example, quantity 3 at 32.3
        ' shows 96.9, and a negative quantity shows a negative total.
        Label9.Text = Trim(Math.Round(Val(TextBox1.Text) * GetRatePrice(), 2).ToString)
    End Sub

    ''' <summary>
    ''' One handler serves all three boxes, so the total follows every keystroke.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged
        Call RefreshValue()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown, TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With price changes allowed, Enter moves from quantity to price to discount and
            ' confirms from the discount box; otherwise Enter confirms from any box.
            If m_blnItemFlag = True And sender Is TextBox1 Then
                TextBox2.Focus()
            ElseIf m_blnItemFlag = True And sender Is TextBox2 Then
                TextBox3.Focus()
            Else
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' IsNumeric is needed because Val alone would read text such as "abc" as 0; a zero
        ' quantity is refused, but a negative one is accepted.
        If Not IsNumeric(Trim(TextBox1.Text)) OrElse Val(TextBox1.Text) = 0 Then
            MsgBox("请输入正确的数量！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Trim(TextBox2.Text)) OrElse Val(TextBox2.Text) < 0 Then
            MsgBox("请输入正确的单价！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Trim(TextBox3.Text)) OrElse Val(TextBox3.Text) < 0 OrElse Val(TextBox3.Text) > 100 Then
            MsgBox("折扣必须在0到100之间！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Sub
        End If
        m_fltItemCount = Val(TextBox1.Text)
        ' The caller gets the discounted unit price back in m_strItemPrice; the discount itself is
        ' not returned.
        m_strItemPrice = Trim(GetRatePrice().ToString)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
