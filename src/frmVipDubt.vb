''' <summary>
''' 会员卡务管理：读卡或输入卡号后显示账户、会员卡、余额和积分，再按调用者允许的项目办理
''' 充值(frmInputCash)、积分调整(VIP_IntegralAdjust)和会员卡密码设置；开票记录(frmVIPInvoiceList)
''' 与往来账目(frmReportConsumeDubtVIP)随时可查。The caller sets m_blnCanInputCash,
''' m_blnCanIntegSet and m_blnCanPswdSet before showing it.
''' </summary>
Public Class frmVipDubt
    Public m_blnCanInputCash As Boolean '允许充值
    Public m_blnCanIntegSet As Boolean  '允许积分调整
    Public m_blnCanPswdSet As Boolean   '允许设置密码

    Private m_strVIPNo As String
    Private m_strVIPName As String
    Private m_strVIPSubNo As String
    Private m_strVIPSubName As String
    Private m_strVIPChainNo As String

    Private Sub frmVipDubt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            If Button4.Enabled Then Call Button4_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button7_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipDubt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If m_blnCanIntegSet = False And m_blnCanPswdSet = False Then
            Me.Text = "会员卡充值"
        End If
        GroupBoxB.Enabled = m_blnCanIntegSet
        GroupBoxC.Enabled = m_blnCanPswdSet
        TextBox1.ReadOnly = Not main_ParamList.m_DBblnCanInputVipNo
        Call ShowVipCard("")
        ' 会员卡账务交易时自动启动刷卡界面
        If main_ParamList.m_DBblnScoreAutoReader Then Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 显示会员卡及其账户；卡号为空或查不到时清空，各项业务按钮随之停用
    ''' </summary>
    Private Sub ShowVipCard(ByVal p_strSubNo As String)
        On Error GoTo L0
        Dim dblBalance As Double
        Dim blnFound As Boolean = False

        m_strVIPNo = ""
        m_strVIPName = ""
        m_strVIPSubNo = ""
        m_strVIPSubName = ""
        m_strVIPChainNo = ""
        TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = "" : TextBox5.Text = "" : TextBox6.Text = ""
        TextBox7.Text = "" : TextBox8.Text = "" : TextBox9.Text = "" : TextBox10.Text = "" : TextBox11.Text = ""
        LabelA.Visible = False

        If p_strSubNo <> "" Then
            UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
            sqlstr = "Select a.Sub_No,a.Sub_Name,b.VIP_No,b.VIP_Name,b.VIP_Type,b.VIP_State,b.Chain_No,b.VIP_LiftSum,b.VIP_IntegVal,b.VIP_UsedSum,b.VIP_TelNo"
            sqlstr = sqlstr & " From VIP_Item a,VIP_Main b Where a.VIP_No=b.VIP_No And a.Sub_No=?"
            mds = GetDateSet(sqlstr, New Object() {p_strSubNo}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    blnFound = True
                    With mds.Tables(0).Rows(0)
                        m_strVIPSubNo = Trim(.Item("Sub_No"))
                        m_strVIPNo = Trim(.Item("VIP_No"))
                        If Not IsDBNull(.Item("Sub_Name")) Then m_strVIPSubName = Trim(.Item("Sub_Name"))
                        If Not IsDBNull(.Item("VIP_Name")) Then m_strVIPName = Trim(.Item("VIP_Name"))
                        If Not IsDBNull(.Item("Chain_No")) Then m_strVIPChainNo = Trim(.Item("Chain_No"))
                        If Not IsDBNull(.Item("VIP_Type")) Then TextBox5.Text = Trim(.Item("VIP_Type"))
                        If Not IsDBNull(.Item("VIP_State")) Then TextBox6.Text = Trim(.Item("VIP_State"))
                        If Not IsDBNull(.Item("VIP_LiftSum")) Then dblBalance = .Item("VIP_LiftSum")
                        TextBox8.Text = Trim(dblBalance.ToString)
                        If Not IsDBNull(.Item("VIP_IntegVal")) Then TextBox9.Text = Trim(.Item("VIP_IntegVal").ToString)
                        If Not IsDBNull(.Item("VIP_UsedSum")) Then TextBox10.Text = Trim(.Item("VIP_UsedSum").ToString)
                        If Not IsDBNull(.Item("VIP_TelNo")) Then TextBox11.Text = Trim(.Item("VIP_TelNo"))
                    End With
                End If
                mds.Clear()
            End If
            UcWaiterFor1.CloseWaitFor()
            If blnFound = False Then
                MsgBox("会员卡 " & p_strSubNo & " 不存在！", MsgBoxStyle.Exclamation, "提示")
            End If
        End If

        TextBox1.Text = m_strVIPSubNo
        TextBox2.Text = m_strVIPNo
        TextBox3.Text = m_strVIPName
        TextBox4.Text = m_strVIPSubName
        TextBox7.Text = m_strVIPChainNo
        ' 会员余额报警提醒
        If blnFound And main_ParamList.m_DBblnBalanceMsgFlg And dblBalance < main_ParamList.m_DBfltBalanceValue Then
            LabelA.Visible = True
        End If
        Button4.Enabled = blnFound And m_blnCanInputCash
        Button2.Enabled = blnFound
        Button3.Enabled = blnFound
        Button5.Enabled = blnFound
        Button6.Enabled = blnFound
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ShowVipCard(Trim(TextBox1.Text))
        End If
    End Sub

    ''' <summary>
    ''' 刷卡
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim frmReadCardInfo As New frmReadCard

        frmReadCardInfo.m_strDefSubNo = ""
        frmReadCardInfo.m_blnCanInputVipNo = main_ParamList.m_DBblnCanInputVipNo
        frmReadCardInfo.m_intCardTypeID = main_ParamList.m_DBintCardTypeID
        frmReadCardInfo.m_blnMakeVipCard = False
        frmReadCardInfo.ShowDialog()
        If frmReadCardInfo.m_blnUpdateFlag Then
            Call ShowVipCard(frmReadCardInfo.m_strReadVipSubNo)
        End If
        frmReadCardInfo.Dispose()
        frmReadCardInfo = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 积分调整：勾选"直接设为该积分"时把积分设为输入值，否则增加输入值(负数为扣减)
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim dblValue As Double
        Dim intMode As Integer
        Dim strRemarks As String

        If m_blnCanIntegSet = False Or m_strVIPNo = "" Then Exit Sub
        dblValue = Val(TextBox12.Text)
        If CheckBox1.Checked Then
            intMode = 1
        Else
            intMode = 0
            If dblValue = 0 Then
                MsgBox("请输入要调整的积分！", MsgBoxStyle.Exclamation, "提示")
                TextBox12.Focus()
                Exit Sub
            End If
        End If
        strRemarks = Trim(TextBox13.Text)
        If strRemarks = "" Then
            MsgBox("请输入积分调整的说明！", MsgBoxStyle.Exclamation, "提示")
            TextBox13.Focus()
            Exit Sub
        End If
        If MsgBox("确实要" & IIf(intMode = 1, "将会员账户 " & m_strVIPNo & " 的积分设为 ", "为会员账户 " & m_strVIPNo & " 调整积分 ") & Trim(dblValue.ToString) & " 吗？", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        sqlstr = "EXECUTE VIP_IntegralAdjust ?,?,?,?,?,?,?,?,?,?"
        If RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), m_strVIPNo, m_strVIPSubNo, Trim(main_ParamList.m_strUserName), _
                      dblValue, intMode, strRemarks, "积分调整", "卡务管理>积分调整", 0}, True, False) Then
            Call WriteUsedInform(False, "积分调整:账户号:" & m_strVIPNo & ",卡号:" & m_strVIPSubNo & IIf(intMode = 1, ",设为:", ",调整:") & Trim(dblValue.ToString) & "," & strRemarks)
            TextBox12.Text = ""
            TextBox13.Text = ""
            CheckBox1.Checked = False
            Call ShowVipCard(m_strVIPSubNo)
            ShowTostMessage(Me, "积分调整成功！", 1500)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 设置会员卡密码：两次输入须一致，按 CipherString 加密后写入 VIP_Item.Sub_Pswd
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        If m_blnCanPswdSet = False Or m_strVIPSubNo = "" Then Exit Sub
        If TextBox14.Text = "" Then
            MsgBox("请输入会员卡的新密码！", MsgBoxStyle.Exclamation, "提示")
            TextBox14.Focus()
            Exit Sub
        End If
        If TextBox14.Text <> TextBox15.Text Then
            MsgBox("两次输入的密码不一致,请重新输入！", MsgBoxStyle.Exclamation, "提示")
            TextBox15.Text = ""
            TextBox15.Focus()
            Exit Sub
        End If

        sqlstr = "Update VIP_Item Set Sub_Pswd=? Where Sub_No=?"
        If RunCommSql(sqlstr, New Object() {CipherString(TextBox14.Text), m_strVIPSubNo}, True, False) Then
            Call WriteUsedInform(False, "会员卡密码设置:账户号:" & m_strVIPNo & ",卡号:" & m_strVIPSubNo)
            TextBox14.Text = ""
            TextBox15.Text = ""
            ShowTostMessage(Me, "会员卡密码设置成功！", 1500)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 会员充值：充值成功后重新显示余额
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        If m_blnCanInputCash = False Or m_strVIPNo = "" Then Exit Sub
        Dim frmCash As New frmInputCash

        frmCash.m_strVIPNo = m_strVIPNo
        frmCash.m_strVIPSubNo = m_strVIPSubNo
        frmCash.m_strVIPName = m_strVIPName
        frmCash.m_strVIPSubName = m_strVIPSubName
        frmCash.m_strVIPChainNo = m_strVIPChainNo
        frmCash.ShowDialog()
        If frmCash.m_blnUpdateFlag Then
            Call ShowVipCard(m_strVIPSubNo)
        End If
        frmCash.Dispose()
        frmCash = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 开票记录
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If m_strVIPNo = "" Then Exit Sub
        Dim frmInvoice As New frmVIPInvoiceList
        frmInvoice.m_strDefVipNo = m_strVIPNo
        frmInvoice.ShowDialog()
        frmInvoice.Dispose()
        frmInvoice = Nothing
    End Sub

    ''' <summary>
    ''' 往来账目
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If m_strVIPNo = "" Then Exit Sub
        Dim frmDubt As New frmReportConsumeDubtVIP(m_strVIPNo)
        frmDubt.ShowDialog()
        frmDubt.Dispose()
        frmDubt = Nothing
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

End Class
