Option Strict Off
Option Explicit On
''' <summary>
''' 营业账单结账。未结账单: 按折扣率(只对可打折的项目)算出折后金额, 按收款金额取整方式
''' (m_intReckPayForAutoRound: 0不处理, 1自动取整, 2四舍五入)抹零得应收金额, 分到各付款方式后结账
''' (mdlBill.SaveBillReckItem); 会员卡付款从账单会员卡的账户余额中扣除。付款不足、非现金多付、
''' 会员卡余额不足时不能结账; 多付的现金作为找零。已结账单只读显示, 可重打账单(frmBillPrint),
''' 有结账权限时可反结账(mdlBill.SaveBillReckBack), 会员卡付款退回账户。
''' </summary>
Public Class frmBillReck
    ''' <summary>
    ''' Every query converts this with CInt(Val()), so text that is not a number becomes 0.
    ''' </summary>
    Public m_strListNo As String            '账单流水号(Bill_Main.List_No)
    Public m_blnAutoReckonFlag As Boolean   '点单后直接结账: 应收金额预填为现金
    ''' <summary>
    ''' Set True as soon as the bill is settled or reopened, even if the member card step after it
    ''' fails, so the caller can reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '是否已结账或反结账

    Private m_strBillNo As String           '单号
    Private m_strBillState As String        '账单状态
    Private m_strPosName As String          '营业点名称
    Private m_strCustomCount As String      '人数
    Private m_datMadeTime As Date           '开单时间
    Private m_datReckTime As Date           '结账时间
    Private m_strPrintTemp As String        '结账说明
    Private m_strVipSubNo As String         '会员卡号
    Private m_strVipNo As String            '会员账号
    Private m_fltVipBalance As Double       '会员账户余额
    Private m_fltSumValue As Double         '消费金额
    Private m_fltSumRateValue As Double     '其中可打折的金额
    ''' <summary>
    ''' m_fltRateVal = (m_fltSumValue - m_fltSumRateValue) + m_fltSumRateValue × rate%, and
    ''' m_fltAllBillVal = m_fltRateVal - m_fltFactPay; RefreshReckValue keeps the three in step for
    ''' an unsettled bill, and RefreshBillMain loads them as stored for a settled one.
    ''' </summary>
    Private m_fltRateVal As Double          '折后金额
    Private m_fltAllBillVal As Double       '抹零
    Private m_fltFactPay As Double          '应收金额
    ''' <summary>
    ''' True while Load fills the boxes, so their TextChanged handlers do not recalculate from
    ''' half-loaded values.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean

    Private Sub frmBillReck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then          '结账
            ' The Enabled checks keep the keys from getting past the permission and state rules
            ' that Load applied to the buttons.
            If Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then      '打印账单
            If Button2.Enabled = True Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '关闭
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub frmBillReck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim l_objBox As TextBox

        Call SetFormIcon(Me)
        m_blnIsFristRefresh = True
        m_blnUpdateFlag = False
        m_strBillState = ""
        ' Every payment box starts at 0; for a settled bill, RefreshBillMain overwrites them with
        ' the stored amounts.
        For Each l_objBox In GetPayBoxes()
            l_objBox.Text = "0"
        Next
        TextBox2.Text = "100"

        ' RefreshBillMain must run first, because it sets the bill state and the card number that
        ' the next two calls read.
        Call RefreshBillMain()
        Call RefreshBillItemList()
        Call RefreshVIPInform()

        ' m_strBillState stays empty if no Bill_Main row is found, so such a bill falls into the
        ' read-only branch with settle, print and reopen all disabled.
        If m_strBillState = "未结" Then
            Call RefreshReckValue()
            ' Auto settle prefills cash with the amount due, so paid equals due and the change is
            ' 0.
            If m_blnAutoReckonFlag = True Then TextBox11.Text = Trim(m_fltFactPay.ToString)
            Button1.Enabled = GetUserLimits("men_bar106")
            Button3.Enabled = False
        Else
            '已结账单只读显示
            TextBox2.ReadOnly = True
            For Each l_objBox In GetPayBoxes()
                l_objBox.ReadOnly = True
            Next
            CheckBox1.Visible = False
            Button1.Enabled = False
            ' Printing and reopening need the state 已结; any other state leaves only closing.
            Button2.Enabled = (m_strBillState = "已结")
            Button3.Enabled = (m_strBillState = "已结") And GetUserLimits("men_bar106")
        End If
        ' Runs for both branches, so the paid and change labels are filled once loading is done.
        Call RefreshPaidValue()
        m_blnIsFristRefresh = False
    End Sub

    Private Sub frmBillReck_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Button1.Enabled = True Then
            If m_blnAutoReckonFlag = True Then
                Button1.Focus()
            Else
                TextBox11.Focus()
                TextBox11.SelectAll()
            End If
        End If
    End Sub

    '付款方式输入框, 顺序同SaveBillReckItem的参数: 现金,支票,信用卡,会员卡,抵用券,兑换,签单,转账,微信,支付宝,扫码
    Private Function GetPayBoxes() As TextBox()
        ' Positions matter: Button1_Click treats index 0 as cash and index 3 as the member card,
        ' and GetPayNames must keep the same order for the payment text.
        Return New TextBox() {TextBox11, TextBox13, TextBox12, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21}
    End Function

    Private Function GetPayNames() As String()
        Return New String() {"现金", "支票", "信用卡", "会员卡", "抵用券", "兑换", "签单", "转账", "微信", "支付宝", "扫码"}
    End Function

    '读取账单信息
    Private Sub RefreshBillMain()
        Dim l_objPays() As TextBox

        On Error GoTo L0
        sqlstr = "Select * From Bill_Main Where List_No=?"
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        m_strBillNo = Trim(.Item("Bill_No").ToString)
                        m_strBillState = Trim(.Item("Bill_State").ToString)
                        m_strPosName = Trim(.Item("Pos_Name").ToString)
                        m_strCustomCount = Trim(.Item("Custom_Count").ToString)
                        m_strVipSubNo = Trim(.Item("VIP_SubNo").ToString)
                        m_strPrintTemp = Trim(.Item("PrintTemp").ToString)
                        ' A null time leaves the field at Date's default, which displays as
                        ' 0001-01-01 00:00.
                        If Not IsDBNull(.Item("Made_Time")) Then m_datMadeTime = CDate(.Item("Made_Time"))
                        If Not IsDBNull(.Item("Reck_Time")) Then m_datReckTime = CDate(.Item("Reck_Time"))
                        Label1.Text = "单号: " & m_strBillNo
                        Label2.Text = "开单时间: " & m_datMadeTime.ToString("yyyy-MM-dd HH:mm")
                        Label3.Text = "营业点: " & Trim(.Item("Pos_No").ToString) & "|" & m_strPosName
                        Label4.Text = "状态: " & m_strBillState
                        Label5.Text = "客人: " & Trim(.Item("Custom_Name").ToString)
                        Label6.Text = "人数: " & m_strCustomCount
                        ' Only a settled bill loads the stored amounts and payments; an unsettled
                        ' bill gets its amounts from RefreshReckValue.
                        If m_strBillState = "已结" Then
                            Label4.Text = Label4.Text & "  " & m_datReckTime.ToString("yyyy-MM-dd HH:mm") & " " & Trim(.Item("Reck_Man").ToString)
                            m_fltRateVal = Val(.Item("Item_RateVal").ToString)
                            m_fltAllBillVal = Val(.Item("AllBillValue").ToString)
                            m_fltFactPay = Val(.Item("Item_FactPay").ToString)
                            l_objPays = GetPayBoxes()
                            ' Taking Val of the text turns a null column into 0.
                            l_objPays(0).Text = Trim(Val(.Item("Pay_Cash").ToString).ToString)
                            l_objPays(1).Text = Trim(Val(.Item("Pay_Check").ToString).ToString)
                            l_objPays(2).Text = Trim(Val(.Item("Pay_Credit").ToString).ToString)
                            l_objPays(3).Text = Trim(Val(.Item("Pay_VIP").ToString).ToString)
                            l_objPays(4).Text = Trim(Val(.Item("Pay_Voucher").ToString).ToString)
                            l_objPays(5).Text = Trim(Val(.Item("Pay_Exchange").ToString).ToString)
                            l_objPays(6).Text = Trim(Val(.Item("Pay_Signing").ToString).ToString)
                            l_objPays(7).Text = Trim(Val(.Item("Pay_Transfer").ToString).ToString)
                            l_objPays(8).Text = Trim(Val(.Item("Pay_WX").ToString).ToString)
                            l_objPays(9).Text = Trim(Val(.Item("Pay_ZFB").ToString).ToString)
                            l_objPays(10).Text = Trim(Val(.Item("Pay_SM").ToString).ToString)
                        End If
                    End With
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '读取消费明细, 统计消费金额和其中可打折的金额
    Private Sub RefreshBillItemList()
        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long
        Dim l_fltValue As Double

        On Error GoTo L0
        ListView1.Items.Clear()
        ' Both sums restart at 0, so a second call does not add onto the first.
        m_fltSumValue = 0
        m_fltSumRateValue = 0
        sqlstr = "Select Item_Name,Item_Unite,Item_Price,Item_Count,Item_Value,Item_RateFlg,Item_Rate,Item_TypeName From Bill_Item"
        sqlstr = sqlstr & " Where BListNo=? Order By Item_TypeName ASC,Item_Name ASC"
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strListNo))}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        With mds.Tables(0).Rows(i)
                            l_litem = New ListViewItem
                            l_litem.Text = Trim(.Item("Item_Name").ToString)
                            l_litem.SubItems.Add(Trim(.Item("Item_Unite").ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Price").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Count").ToString).ToString))
                            l_fltValue = Val(.Item("Item_Value").ToString)
                            l_litem.SubItems.Add(Trim(l_fltValue.ToString))
                            m_fltSumValue = m_fltSumValue + l_fltValue
                            ' An Item_RateFlg above 0 marks a discountable item; only these items
                            ' count toward m_fltSumRateValue and carry the rate.
                            If Val(.Item("Item_RateFlg").ToString) > 0 Then
                                '可打折的项目显示它的折扣率; 已结账单的折扣率取自这些项目
                                l_litem.SubItems.Add(Trim(Val(.Item("Item_Rate").ToString).ToString))
                                m_fltSumRateValue = m_fltSumRateValue + l_fltValue
                                ' The rate box takes the last discountable row's rate; settling
                                ' gives all of those rows the same rate, so for a settled bill any
                                ' of them gives it.
                                TextBox2.Text = Trim(Val(.Item("Item_Rate").ToString).ToString)
                            Else
                                l_litem.SubItems.Add(" ")
                            End If
                            l_litem.SubItems.Add(Trim(.Item("Item_TypeName").ToString))
                        End With
                        ListView1.Items.Add(l_litem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        m_fltSumValue = Math.Round(m_fltSumValue, 2)
        TextBox1.Text = Trim(m_fltSumValue.ToString)
        ' An unsettled bill always starts at 100, so rates stored on its rows are not reused.
        If m_strBillState = "未结" Then TextBox2.Text = "100"
        ' For an unsettled bill these still show 0 at this point; Load then calls RefreshReckValue
        ' to fill them.
        TextBox3.Text = Trim(m_fltRateVal.ToString)
        TextBox4.Text = Trim(m_fltAllBillVal.ToString)
        TextBox5.Text = Trim(m_fltFactPay.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '读取账单会员卡的账户余额
    Private Sub RefreshVIPInform()
        On Error GoTo L0
        m_strVipNo = ""
        m_fltVipBalance = 0
        Label7.Text = "会员卡: " & m_strVipSubNo
        ' Without a card, the account stays empty and the balance stays 0, so Button1_Click
        ' refuses any member card amount.
        If m_strVipSubNo = "" Then Exit Sub
        ' The balance is read from the account that the card belongs to, not from the card row.
        sqlstr = "Select a.Sub_Name,b.VIP_No,b.VIP_LiftSum From VIP_Item a,VIP_Main b Where b.VIP_No=a.VIP_No And a.Sub_No=?"
        mds = GetDateSet(sqlstr, New Object() {m_strVipSubNo}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    m_strVipNo = Trim(mds.Tables(0).Rows(0)("VIP_No").ToString)
                    m_fltVipBalance = Val(mds.Tables(0).Rows(0)("VIP_LiftSum").ToString)
                    Label7.Text = "会员卡: " & m_strVipSubNo & "|" & Trim(mds.Tables(0).Rows(0)("Sub_Name").ToString) & "  余额: " & Trim(m_fltVipBalance.ToString)
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '按折扣率和取整方式计算折后金额、抹零和应收金额
    Private Sub RefreshReckValue()
        Dim l_fltRate As Double

        ' Val reads a blank rate as 0, so while the box is empty the discountable part shows as
        ' free; Button1_Click refuses a non-numeric rate.
        l_fltRate = Val(TextBox2.Text)
        ' Only the discountable part is reduced. Example: total 200, discountable 150, rate 80
        ' gives 200 - 150 + 150 × 80 × 0.01 = 170.
        m_fltRateVal = Math.Round(m_fltSumValue - m_fltSumRateValue + m_fltSumRateValue * l_fltRate * 0.01, 2)
        Select Case main_ParamList.m_intReckPayForAutoRound
            Case 1      '自动取整
                ' Fix drops the fraction; for example, 170.6 becomes 170 and 0.6 is written off.
                m_fltFactPay = Fix(m_fltRateVal)
            Case 2      '四舍五入
                ' AwayFromZero rounds halves up; for example, 170.5 becomes 171, so the write-off
                ' is -0.5.
                m_fltFactPay = Math.Round(m_fltRateVal, 0, MidpointRounding.AwayFromZero)
            Case Else   '不处理
                m_fltFactPay = m_fltRateVal
        End Select
        ' The write-off is what was dropped from the discounted amount; it is negative when
        ' rounding went up.
        m_fltAllBillVal = Math.Round(m_fltRateVal - m_fltFactPay, 2)
        TextBox3.Text = Trim(m_fltRateVal.ToString)
        TextBox4.Text = Trim(m_fltAllBillVal.ToString)
        TextBox5.Text = Trim(m_fltFactPay.ToString)
    End Sub

    Private Function GetPaidValue() As Double
        Dim l_objBox As TextBox

        GetPaidValue = 0
        For Each l_objBox In GetPayBoxes()
            ' Val reads each box's leading number, so a blank or non-numeric box counts as 0.
            GetPaidValue = GetPaidValue + Val(l_objBox.Text)
        Next
        GetPaidValue = Math.Round(GetPaidValue, 2)
    End Function

    Private Sub RefreshPaidValue()
        Dim l_fltPaid As Double

        l_fltPaid = GetPaidValue()
        Label18.Text = "已付金额: " & Trim(l_fltPaid.ToString)
        ' Change shows only when paid exceeds the amount due; otherwise it shows 0, even when the
        ' payment is short.
        If l_fltPaid > m_fltFactPay Then
            Label19.Text = "找    零: " & Trim(Math.Round(l_fltPaid - m_fltFactPay, 2).ToString)
        Else
            Label19.Text = "找    零: 0"
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' A rate edit recalculates only for an unsettled bill, and not while Load is running.
        If m_blnIsFristRefresh = False And m_strBillState = "未结" Then
            Call RefreshReckValue()
            Call RefreshPaidValue()
        End If
    End Sub

    Private Sub PayBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged, TextBox12.TextChanged, TextBox13.TextChanged, TextBox14.TextChanged, TextBox15.TextChanged, TextBox16.TextChanged, TextBox17.TextChanged, TextBox18.TextChanged, TextBox19.TextChanged, TextBox20.TextChanged, TextBox21.TextChanged
        ' Payment edits only update the paid and change labels; the amount due depends on the rate
        ' alone.
        If m_blnIsFristRefresh = False Then Call RefreshPaidValue()
    End Sub

    '结账说明: 各付款方式的金额, 如"现金:100 会员卡:50"
    Private Function GetPayForTemp(ByVal p_fltPays() As Double) As String
        Dim l_strNames() As String = GetPayNames()
        Dim i As Integer

        GetPayForTemp = ""
        For i = 0 To p_fltPays.Length - 1
            ' Zero amounts are left out, and Trim drops the space added before the first entry.
            If p_fltPays(i) <> 0 Then
                GetPayForTemp = Trim(GetPayForTemp & " " & l_strNames(i) & ":" & Trim(p_fltPays(i).ToString))
            End If
        Next
    End Function

    '会员账户的一笔营业消费(p_fltValue为负时退回), 记入账户明细
    Private Function SaveVIPPayFor(ByVal p_fltValue As Double, ByVal p_strRemarks As String) As Boolean
        SaveVIPPayFor = False
        ' The parentheses keep a negative value intact, so a refund of 50 runs VIP_LiftSum-(-50),
        ' which adds it back, and lowers VIP_UsedSum by the same amount.
        sqlstr = "Update VIP_Main Set VIP_LiftSum=VIP_LiftSum-(?),VIP_UsedSum=VIP_UsedSum+(?) Where VIP_No=?"
        If RunCommSql(sqlstr, New Object() {p_fltValue, p_fltValue, m_strVipNo}, True, False) = False Then Exit Function
        sqlstr = "Insert Into VIP_Consume_List(Chain_No,VIP_No,Sub_No,User_Name,Trade_Date,Score_Item,Take_Place,Score_Val,LiftSum_Val,Remarks,OrderNo)"
        ' The insert-select copies VIP_LiftSum after the update into LiftSum_Val, so the record
        ' shows the new balance; the parameters follow the placeholders in order, ending with
        ' VIP_No for the Where.
        sqlstr = sqlstr & " Select ?,VIP_No,?,?,GetDate(),'营业消费',?,?,VIP_LiftSum,?,? From VIP_Main Where VIP_No=?"
        SaveVIPPayFor = RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), m_strVipSubNo, Trim(main_ParamList.m_strUserName), m_strPosName, p_fltValue, p_strRemarks, m_strBillNo, m_strVipNo}, True, False)
    End Function

    '确认结账
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim l_objBoxes() As TextBox
        ' An upper bound of 10 gives eleven amounts, one per payment box.
        Dim l_fltPays(10) As Double
        Dim l_fltPaid As Double, l_fltChange As Double
        Dim l_strPayForTemp As String
        Dim i As Integer

        On Error GoTo L0
        ' Re-checks the button and the state, so no path can settle a bill that is not unsettled.
        If Button1.Enabled = False Or m_strBillState <> "未结" Then Exit Sub
        If ListView1.Items.Count = 0 Then
            MsgBox("该账单没有消费项目,不能结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If Not IsNumeric(Trim(TextBox2.Text)) OrElse Val(TextBox2.Text) < 0 OrElse Val(TextBox2.Text) > 100 Then
            MsgBox("折扣率必须在0到100之间！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Sub
        End If
        ' Recomputes from the validated rate, so the amount due matches what is about to be saved.
        Call RefreshReckValue()

        l_objBoxes = GetPayBoxes()
        For i = 0 To 10
            ' Each amount is rounded to cents before it is checked and saved.
            l_fltPays(i) = Math.Round(Val(l_objBoxes(i).Text), 2)
        Next
        l_fltPaid = GetPaidValue()
        If l_fltPaid < m_fltFactPay Then
            MsgBox("付款金额不足,不能结账！" & vbCrLf & vbCrLf & "应收金额:" & Trim(m_fltFactPay.ToString) & ", 已付金额:" & Trim(l_fltPaid.ToString), MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        '多付的部分只能从现金中找零
        l_fltChange = Math.Round(l_fltPaid - m_fltFactPay, 2)
        ' Example: due 170 with cash 100 and card 80 gives 10 change, which the cash covers; with
        ' cash 0 and transfer 180, the 10 has no cash to come from, so settling is refused.
        If l_fltChange > l_fltPays(0) Then
            MsgBox("非现金付款不能超过应收金额！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' The card amount is checked against the balance read when the form loaded.
        If l_fltPays(3) > 0 Then
            If m_strVipNo = "" Then
                MsgBox("该账单没有有效的会员卡,不能使用会员卡付款！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            If l_fltPays(3) > m_fltVipBalance Then
                MsgBox("会员卡余额不足,不能结账！" & vbCrLf & vbCrLf & "账户余额:" & Trim(m_fltVipBalance.ToString), MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        End If
        ' Cash is stored net of change: in the example above, 100 becomes 90, so the stored
        ' payments add up to the 170 due.
        l_fltPays(0) = Math.Round(l_fltPays(0) - l_fltChange, 2)
        l_strPayForTemp = GetPayForTemp(l_fltPays)

        '可打折的项目记下折扣率
        sqlstr = "Update Bill_Item Set Item_Rate=? Where BListNo=? And Item_RateFlg>0"
        ' The rate is written to the discountable items first, which is where a reopened settled
        ' bill reads it back; if this fails, nothing is settled.
        If RunCommSql(sqlstr, New Object() {Val(TextBox2.Text), CInt(Val(m_strListNo))}, True, False) = False Then Exit Sub

        ' The amounts are passed in payment box order; the payment text and the card number are
        ' stored with the bill.
        If SaveBillReckItem(m_strListNo, False, m_fltRateVal, m_fltAllBillVal, m_fltFactPay, l_fltPays(0), l_fltPays(1), l_fltPays(2), l_fltPays(3), l_fltPays(4), l_fltPays(5), l_fltPays(6), l_fltPays(7), l_fltPays(8), l_fltPays(9), l_fltPays(10), l_strPayForTemp, m_strVipSubNo) = False Then
            MsgBox("结账失败！", MsgBoxStyle.Exclamation, "错误")
            Exit Sub
        End If
        m_blnUpdateFlag = True
        ' The card is charged only after the bill is saved; a failure here is only reported, and
        ' the bill stays settled.
        If l_fltPays(3) > 0 Then
            If SaveVIPPayFor(l_fltPays(3), "营业账单:" & m_strBillNo) = False Then
                MsgBox("会员卡扣款失败,请核对会员账户！", MsgBoxStyle.Exclamation, "错误")
            End If
        End If
        Call WriteUsedInform(False, "营业结账:单号" & m_strBillNo & ",实收:" & Trim(m_fltFactPay.ToString) & "," & l_strPayForTemp)

        ' Local state is updated so the optional print below shows the bill as settled, with this
        ' payment text and the time from GetServerDate.
        m_strBillState = "已结"
        m_strPrintTemp = l_strPayForTemp
        m_datReckTime = GetServerDate(True)
        ' Printing happens before the form closes, while its values are still set.
        If CheckBox1.Checked = True Then Call PrintBill()
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '打印账单: 未结账单按当前折扣率打印
    Private Sub PrintBill()
        Dim l_frmPrint As New frmBillPrint

        ' An unsettled bill prints with Now as its settle time and with the rate currently in the
        ' box.
        l_frmPrint.m_blnHadReckFlag = (m_strBillState = "已结")
        l_frmPrint.m_strBillListNo = m_strListNo
        l_frmPrint.m_strBillNo = m_strBillNo
        l_frmPrint.m_strCustomCount = m_strCustomCount
        l_frmPrint.m_datStartTime = m_datMadeTime
        l_frmPrint.m_datPrintTime = Now
        If m_strBillState = "已结" Then
            l_frmPrint.m_datReckTime = m_datReckTime
        Else
            l_frmPrint.m_datReckTime = Now
        End If
        l_frmPrint.m_fltFactPayForVal = m_fltFactPay
        l_frmPrint.m_strPayForTemp = m_strPrintTemp
        l_frmPrint.m_fltRatePerVal = Val(TextBox2.Text)
        l_frmPrint.m_strSubVIPNo = m_strVipSubNo
        l_frmPrint.ShowDialog()
        l_frmPrint.Dispose()
        l_frmPrint = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call PrintBill()
    End Sub

    '反结账: 账单回到未结, 会员卡付款退回账户
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim l_fltVIPPay As Double

        On Error GoTo L0
        If Button3.Enabled = False Or m_strBillState <> "已结" Then Exit Sub
        If MsgBox("确实要对该账单反结账吗？" & vbCrLf & vbCrLf & "单号:" & m_strBillNo, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' The card amount is read from its box before reopening; for a settled bill, the box holds
        ' the stored Pay_VIP.
        l_fltVIPPay = Val(TextBox14.Text)
        If SaveBillReckBack(m_strListNo, False) = False Then
            MsgBox("反结账失败！", MsgBoxStyle.Exclamation, "错误")
            Exit Sub
        End If
        m_blnUpdateFlag = True
        ' Discountable and other items go back to rate 100, so the reopened bill starts
        ' undiscounted.
        sqlstr = "Update Bill_Item Set Item_Rate=100 Where BListNo=?"
        Call RunCommSql(sqlstr, New Object() {CInt(Val(m_strListNo))}, True, False)
        ' A card refund is booked as a negative charge; for example, 50 is passed as -50 and added
        ' back to the balance.
        If l_fltVIPPay > 0 And m_strVipNo <> "" Then
            If SaveVIPPayFor(-l_fltVIPPay, "营业反结账:" & m_strBillNo) = False Then
                MsgBox("会员卡退款失败,请核对会员账户！", MsgBoxStyle.Exclamation, "错误")
            End If
        End If
        ' The log records the amount due that was loaded with the settled bill.
        Call WriteUsedInform(False, "营业反结账:单号" & m_strBillNo & ",实收:" & Trim(m_fltFactPay.ToString))
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
