''' <summary>
''' 会员消费凭证打印：会员本地消费帐目明细表(frmReportConsume)的消费凭证，调用方在显示前设置各字段。
''' 预览为Panel1上的标签，打印时按上边距(TextBox1)、左边距(TextBox2)逐个标签输出；边距与份数沿用充值凭证的设置。
''' </summary>
Public Class frmVIPScorePrint

    Public m_datPayForDate As Date       '消费时间
    Public m_strScoreVal As String       '卡消费
    Public m_strScoreInt As String       '消费积分
    Public m_strVIPLeave As String       '账户余额
    Public m_strVIPNo As String          '会员账号
    Public m_strVIPName As String        '账户名称
    Public m_strVIPSubNo As String       '会员号
    Public m_strVIPSubName As String     '持卡人
    Public m_strVIPChainNo As String     '会员属地
    Public m_strListNo As String         '消费流水号

    Private Sub frmVIPScorePrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '退出
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPScorePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        ' The labels are built from the fields the caller set before Show, so all of those fields
        ' must be set first.
        Label3.Text = "单号: " & Trim(m_strListNo)
        ' Branch and operator start from the current session, and are replaced by the values
        ' stored with the consume record when the List_No lookup, joined to Chain_Infor, finds a
        ' row.
        Label4.Text = "分店: " & Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Label5.Text = "时间: " & m_datPayForDate.ToString("yyyy-MM-dd HH:mm")
        Label6.Text = "账户: " & Trim(m_strVIPNo)
        Label7.Text = "户名: " & Trim(m_strVIPName)
        Label8.Text = "卡号: " & Trim(m_strVIPSubNo)
        Label9.Text = "持卡人: " & Trim(m_strVIPSubName)
        Label10.Text = "卡消费: " & Trim(m_strScoreVal)
        Label11.Text = "消费积分: " & Trim(m_strScoreInt)
        Label12.Text = "账户余额: " & Trim(m_strVIPLeave)
        Label13.Text = "会员属地: " & Trim(m_strVIPChainNo)
        Label17.Text = "经办: " & Trim(main_ParamList.m_strUserName)
        sqlstr = "Select a.Chain_No,b.Chain_Name,a.User_Name From VIP_Consume_List a,Chain_Infor b Where a.Chain_No=b.Chain_No And a.List_No=?"
        ' Val turns a non-numeric m_strListNo into 0, and the session values then stay.
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strListNo))}, True)
        If Not mds Is Nothing AndAlso mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            Label4.Text = "分店: " & Trim(mds.Tables(0).Rows(0).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(0).Item("Chain_Name").ToString)
            Label17.Text = "经办: " & Trim(mds.Tables(0).Rows(0).Item("User_Name").ToString)
        End If

        TextBox1.Text = Trim(main_ParamList.m_PFintPayForPrintTop.ToString)
        TextBox2.Text = Trim(main_ParamList.m_PFintPayForPrintLeft.ToString)
        TextBox3.Text = Trim(main_ParamList.m_PFintPayForPrintPages.ToString)
        TextBox4.Text = Trim(main_ParamList.m_PFintPayForPrintBC.ToString)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        On Error GoTo PathErr:
        Dim p_intMarsX As Integer, p_intMarsY As Integer
        Dim objLabel As Control

        ' TextBox1 (top) is added to Top and TextBox2 (left) to Left, despite the variable names:
        ' with top 10 and left 5, a label at Left 20, Top 30 is drawn at x 25, y 40.
        p_intMarsX = Convert.ToInt32(TextBox1.Text)
        p_intMarsY = Convert.ToInt32(TextBox2.Text)
        ' Each control on Panel1 is drawn as its text in its own font at its panel position, so
        ' the printout follows the preview layout.
        For Each objLabel In Panel1.Controls
            ' Pixel positions are used unchanged as page units, which for printing are hundredths
            ' of an inch.
            e.Graphics.DrawString(objLabel.Text, objLabel.Font, Brushes.Black, objLabel.Left + p_intMarsY, objLabel.Top + p_intMarsX)
        Next
        ' Each copy is a single page.
        e.HasMorePages = False
        Exit Sub
PathErr:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PathErr:
        Dim i As Integer
        Dim p_intTimes As Integer

        ' Convert.ToInt32 raises an error on empty or non-numeric text; the trap then skips
        ' printing and leaves the form open.
        p_intTimes = Convert.ToInt32(TextBox3.Text)
        PrintDocument1.DefaultPageSettings.Margins.Left = 2 '设置左边距，单位为1/100英寸
        PrintDocument1.DefaultPageSettings.Margins.Top = 2 '设置上边距，单位为1/100英寸
        PrintDocument1.DefaultPageSettings.Margins.Right = 2
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 2
        PrintDocument1.Print()
        ' The loop starts at 2 because one copy has already been printed: 3 copies gives one print
        ' plus two passes, and 0 or 1 still prints once.
        For i = 2 To p_intTimes
            PrintDocument1.Print()
        Next
        Me.Close()
        Exit Sub
PathErr:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '保存配置
        main_ParamList.m_PFintPayForPrintTop = Convert.ToInt32(TextBox1.Text)
        main_ParamList.m_PFintPayForPrintLeft = Convert.ToInt32(TextBox2.Text)
        main_ParamList.m_PFintPayForPrintPages = Convert.ToInt32(TextBox3.Text)
        main_ParamList.m_PFintPayForPrintBC = Convert.ToInt32(TextBox4.Text)
        main_ParamList.WriteConfigPart()

        MsgBox("已成功保存为默认格式!", MsgBoxStyle.Information, "提示")
    End Sub
End Class
