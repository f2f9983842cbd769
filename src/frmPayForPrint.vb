''' <summary>
''' 充值凭证打印：预览并打印一笔会员充值的凭证，由报表补打时可补发充值短信。The caller sets the
''' public fields before showing it; m_strListNo is the VIP_Consume_List.List_No of the top-up.
''' The print offsets are main_ParamList.m_PFintPayForPrint* (TextBox1-4).
''' </summary>
Public Class frmPayForPrint
    ''' <summary>
    ''' Read only in Load, where it decides whether Button4 (resend the top-up SMS) is shown; like
    ''' the fields below, it must be set before the form loads, since Load reads them once.
    ''' </summary>
    Public m_blnCanSendSMSFlag As Boolean '允许补发充值短信
    Public m_datPayForDate As Date        '充值时间
    Public m_strPayType As String         '收款方式
    Public m_strPayFor As String          '充值金额
    Public m_strPayFree As String         '赠送金额
    Public m_strVIPNo As String           '会员账户
    Public m_strVIPName As String         '账户名称
    Public m_strVIPSubNo As String        '会员卡号
    Public m_strVIPSubName As String      '持卡人
    Public m_strVIPChainNo As String      '会员所属分店
    Public m_strListNo As String          '充值流水号

    ''' <summary>
    ''' Escape acts as Button1 (close), and F2 as Button2 (print and close).
    ''' </summary>
    Private Sub frmPayForPrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPayForPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        Label3.Text = "单号: " & Trim(m_strListNo)
        Label4.Text = "分店: " & Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Label5.Text = "时间: " & m_datPayForDate.ToString("yyyy-MM-dd HH:mm")
        Label6.Text = "账户: " & Trim(m_strVIPNo) & "  所属:" & Trim(m_strVIPChainNo)
        Label7.Text = "户名: " & Trim(m_strVIPName)
        Label8.Text = "卡号: " & Trim(m_strVIPSubNo) & " " & Trim(m_strVIPSubName)
        Label9.Text = "方式: " & Trim(m_strPayType)
        Label10.Text = "充值: " & Trim(m_strPayFor)
        Label11.Text = "赠送: " & Trim(m_strPayFree)
        ' GetPayForBalance runs before the chain and cashier lookup because both reuse sqlstr and
        ' mds; its balance is already a string before the next query replaces them.
        Label12.Text = "余额: " & GetPayForBalance()
        Label13.Text = "收银: " & Trim(main_ParamList.m_strUserName)
        sqlstr = "Select a.Chain_No,b.Chain_Name,a.User_Name From VIP_Consume_List a,Chain_Infor b Where a.Chain_No=b.Chain_No And a.List_No=?"
        ' Val turns a blank or non-numeric list number into 0; when no row comes back, Label4 and
        ' Label13 keep the session's chain and user set above.
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strListNo))}, True)
        If Not mds Is Nothing AndAlso mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            ' A found top-up row supplies its own chain and cashier, so a reprint shows where and
            ' by whom the top-up was taken.
            Label4.Text = "分店: " & Trim(mds.Tables(0).Rows(0).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(0).Item("Chain_Name").ToString)
            Label13.Text = "收银: " & Trim(mds.Tables(0).Rows(0).Item("User_Name").ToString)
        End If
        Label18.Text = Trim(main_ParamList.m_strCustomName) & " " & Trim(main_ParamList.m_strCustomTel)

        ' PrintPage and Button2 read these boxes, not main_ParamList, so an edited value applies
        ' to this print even if Button3 never saves it.
        TextBox1.Text = Trim(main_ParamList.m_PFintPayForPrintTop.ToString)
        TextBox2.Text = Trim(main_ParamList.m_PFintPayForPrintLeft.ToString)
        TextBox3.Text = Trim(main_ParamList.m_PFintPayForPrintPages.ToString)
        TextBox4.Text = Trim(main_ParamList.m_PFintPayForPrintBC.ToString)

        Button4.Visible = m_blnCanSendSMSFlag
    End Sub

    ''' <summary>
    ''' 这笔充值后的账户余额(充值流水的 LiftSum_Val)，找不到流水时取账户当前余额
    ''' </summary>
    Private Function GetPayForBalance() As String
        On Error GoTo PathErr
        Dim strResult As String = ""

        ' IdTemp 1 is the top-up row's own balance after the top-up, and IdTemp 2 the account's
        ' current balance; ascending order puts the top-up row first whenever it exists.
        sqlstr = "Select 1 As IdTemp,LiftSum_Val As Balance From VIP_Consume_List Where List_No=?"
        sqlstr = sqlstr & " Union All Select 2 As IdTemp,VIP_LiftSum As Balance From VIP_Main Where VIP_No=? Order By IdTemp ASC"
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strListNo)), Trim(m_strVIPNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ' Only the first row is read: List_No 1052 with LiftSum_Val 300 gives "300" even
                ' if VIP_Main now holds 120; without that row the 120 is used; a NULL first
                ' Balance returns empty without trying the second row.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Balance")) Then
                    strResult = Trim(mds.Tables(0).Rows(0).Item("Balance").ToString)
                End If
            End If
            mds.Clear()
        End If
        Return strResult
' A failed query returns an empty balance instead of stopping Load.
PathErr:
        Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' 每个标签按预览中的位置加上上边距(TextBox1)和左边距(TextBox2)打印
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim p_intMarsX As Integer, p_intMarsY As Integer
        Dim objLabel As Control

        ' TextBox1 is added to each label's Top and TextBox2 to its Left: with 10 and 5, a label
        ' at Left 20, Top 30 is drawn at x 25, y 40.
        p_intMarsX = Convert.ToInt32(TextBox1.Text)
        p_intMarsY = Convert.ToInt32(TextBox2.Text)
        For Each objLabel In Panel1.Controls
            e.Graphics.DrawString(objLabel.Text, objLabel.Font, Brushes.Black, objLabel.Left + p_intMarsY, objLabel.Top + p_intMarsX)
        Next
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' 打印 TextBox3 份；没有打印机或打印出错时提示，窗体保持打开
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PathErr
        Dim i As Integer
        Dim p_intTimes As Integer

        ' Read first, so non-integer text jumps to PathErr before anything prints; 0 or a negative
        ' count prints nothing and still closes the form.
        p_intTimes = Convert.ToInt32(TextBox3.Text)
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox("打印充值凭证失败！" & vbCr & vbCr & "没有找到可用的打印机。", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        PrintDocument1.DefaultPageSettings.Margins.Left = 2
        PrintDocument1.DefaultPageSettings.Margins.Top = 2
        PrintDocument1.DefaultPageSettings.Margins.Right = 2
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 2
        ' Each Print call is a separate one-page job, since PrintPage sets HasMorePages False.
        For i = 1 To p_intTimes
            PrintDocument1.Print()
        Next
        Me.Close()
        Exit Sub
PathErr:
        MsgBox("打印充值凭证失败！" & vbCr & vbCr & Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo PathErr
        '保存配置
        main_ParamList.m_PFintPayForPrintTop = Convert.ToInt32(TextBox1.Text)
        main_ParamList.m_PFintPayForPrintLeft = Convert.ToInt32(TextBox2.Text)
        main_ParamList.m_PFintPayForPrintPages = Convert.ToInt32(TextBox3.Text)
        main_ParamList.m_PFintPayForPrintBC = Convert.ToInt32(TextBox4.Text)
        main_ParamList.WriteConfigPart()

        MsgBox("已成功保存为默认格式!", MsgBoxStyle.Information, "提示")
        Exit Sub
PathErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 补发充值短信(报表中补打凭证时)
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Val reads the leading number of each amount text, so "100.00" gives 100 and non-numeric
        ' text gives 0.
        If SMS_SendTextB(m_strVIPNo, m_strVIPSubNo, Val(m_strPayFor), Val(m_strPayFree)) Then
            MsgBox("充值短信已加入发送队列！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("没有发送充值短信！" & vbCr & vbCr & "请检查短信是否启用、""会员充值""短信模板是否启用及会员的手机号码。", MsgBoxStyle.Exclamation, "提示")
        End If
    End Sub
End Class
