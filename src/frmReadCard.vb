''' <summary>
''' 读取会员卡：从读卡器读取卡号，或在允许时手工输入卡号，在 VIP_Item 中查到后返回账户号和卡号。
''' The caller sets the m_str/m_bln/m_int fields, shows the dialog, then reads m_blnUpdateFlag and,
''' when it is True, m_strReadVipNo (VIP_No) and m_strReadVipSubNo (Sub_No).
''' </summary>
Public Class frmReadCard
    Public m_strDefSubNo As String       '默认卡号
    Public m_blnCanInputVipNo As Boolean '允许手工输入会员卡号
    Public m_intCardTypeID As Integer    '读卡类型 0标签卡 1磁条卡 2RFID卡 3RFM1卡(联盟) 4门锁卡 5明泰URF-R300-R
    Public m_blnMakeVipCard As Boolean   '发卡标志(现有调用均为False)
    Public m_blnUpdateFlag As Boolean    '已读到会员卡
    Public m_strReadVipNo As String      '会员账户号
    Public m_strReadVipSubNo As String   '会员卡号

    Private Sub frmReadCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmReadCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Outputs are reset on every load, so a reused instance reports no card until a new lookup
        ' succeeds.
        m_blnUpdateFlag = False
        m_strReadVipNo = ""
        m_strReadVipSubNo = ""

        ' Type 0 and any value outside 1 to 5 are labelled as 标签卡. The number itself is passed
        ' unchanged to the reader in Button2_Click.
        Select Case m_intCardTypeID
            Case 1 : Label3.Text = "读卡类型: 磁条卡"
            Case 2 : Label3.Text = "读卡类型: RFID卡"
            Case 3 : Label3.Text = "读卡类型: RFM1卡(联盟)"
            Case 4 : Label3.Text = "读卡类型: 门锁卡"
            Case 5 : Label3.Text = "读卡类型: 明泰URF-R300-R"
            Case Else : Label3.Text = "读卡类型: 标签卡"
        End Select

        TextBox1.Text = Trim(m_strDefSubNo)
        ' 不允许手工输入时卡号只能由读卡器读入
        TextBox1.ReadOnly = Not m_blnCanInputVipNo
        ' An automatic read through Timer1 is started only when manual input is off.
        If m_blnCanInputVipNo Then
            Label2.Text = "请刷卡或输入会员卡号,按回车确定"
        Else
            Label2.Text = "请将会员卡放在读卡器上..."
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 窗体显示后自动读一次卡
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the automatic read happens once. If it finds no card, the form stays
        ' open and Button2 or F2 retries.
        Timer1.Enabled = False
        Call Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 确定：按卡号查找会员卡
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes with m_blnUpdateFlag True only when ReadVipCard found the number; on
        ' failure it stays open for another try.
        If ReadVipCard(Trim(TextBox1.Text)) Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 读卡：读卡器上没有卡时只提示，不关闭窗体
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim strCardNo As String

        ' Reads with the configured card type through the port in
        ' main_ParamList.m_lngLockComPortNo. An empty result means no card was found and leaves
        ' the form open.
        strCardNo = Trim(VipCardLib.VipCard.ReadCardNo(m_intCardTypeID, main_ParamList.m_lngLockComPortNo))
        If strCardNo = "" Then
            Label2.Text = "未读到会员卡,请检查读卡器和会员卡！"
            Exit Sub
        End If
        TextBox1.Text = strCardNo
        ' A number read from the card goes through the same lookup as one typed by hand.
        Call Button1_Click(sender, e)
        Exit Sub
L0:
        ' A reader exception is shown in Label2 instead of a message box, and the form stays open.
        Label2.Text = "读卡错误:" & Err.Description
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' 在 VIP_Item 中查找卡号，找到时填写 m_strReadVipNo 与 m_strReadVipSubNo
    ''' </summary>
    Private Function ReadVipCard(ByVal p_strSubNo As String) As Boolean
        ' Returns True when Sub_No matches a row in VIP_Item, and the first matching row supplies
        ' both outputs. A null VIP_No leaves m_strReadVipNo as set in Load. A blank number or no
        ' match shows a message and returns False; the not-found case also reselects the text for
        ' retyping.
        On Error GoTo L0
        ReadVipCard = False
        If p_strSubNo = "" Then
            MsgBox("请刷卡或输入会员卡号！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        sqlstr = "Select VIP_No,Sub_No From VIP_Item Where Sub_No=?"
        mds = GetDateSet(sqlstr, New Object() {p_strSubNo}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                    m_strReadVipNo = Trim(mds.Tables(0).Rows(0).Item("VIP_No").ToString)
                End If
                m_strReadVipSubNo = Trim(mds.Tables(0).Rows(0).Item("Sub_No").ToString)
                ReadVipCard = True
            End If
            mds.Clear()
        End If
        If ReadVipCard = False Then
            MsgBox("会员卡 " & p_strSubNo & " 不存在！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            TextBox1.SelectAll()
            TextBox1.Focus()
        End If
        Exit Function
L0:
        ' A query error is reported and the function returns False, since the return value was set
        ' to False on entry.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

End Class
