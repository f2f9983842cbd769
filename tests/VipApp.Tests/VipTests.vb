''' <summary>
''' Member accounts and card business: 登记会员账户 (frmVipMainEdit), 会员卡充值 and
''' 会员卡务管理 (frmVipDubt with frmReadCard, frmInputCash, frmPayForPrint), and the rules they
''' rest on. Data: tests/data/vip.sql (members V501-V504 of branch 001).
''' </summary>
Public Class VipTests

    ''' <summary>The start behind the licence check; cards may be typed by hand (系统信息 option).</summary>
    Private Shared Sub StartVip()
        ' The flags below are set after Session.Start. Each test therefore begins with hand-typed
        ' card numbers allowed, one account per phone number, typed account numbers, the default
        ' state for new accounts, SMS off and no QR payment address. Individual tests then change
        ' single flags.
        Session.Start()
        main_ParamList.m_DBblnCanInputVipNo = True
        main_ParamList.m_DBblnCanTelMoreVip = False
        main_ParamList.m_DBblnAutoCreateVipNo = False
        main_ParamList.m_DBblnNewVIPStateDefNoOK = False
        main_ParamList.m_blnSMS_UseFlg = False
        main_ParamList.m_strWeiXinPayUrl = ""
        ' Clearing here means assertions on Ui.Messages see only the prompts raised during this
        ' test.
        Ui.Messages.Clear()
    End Sub

    ''' <summary>frmVipDubt's 刷卡: frmReadCard answered with a card number typed by hand.</summary>
    Private Shared Sub ReadCard(ByVal dubt As frmVipDubt, ByVal subNo As String)
        ' The handler is registered before the click that opens frmReadCard, so it is in place
        ' when that dialog appears.
        Ui.OnShown(Of frmReadCard)(Sub(f)
                                       f.TextBox1.Text = subNo
                                       f.Button1.PerformClick()
                                   End Sub)
        dubt.Button1.PerformClick()
    End Sub

    ''' <summary>frmInputCash answered once its scheme has loaded: pay type, amount, bonus, then the button.</summary>
    Private Shared Sub AnswerTopUp(ByVal payType As String, ByVal payVal As String, ByVal freeVal As String, ByVal clickQr As Boolean)
        ' While Timer1 runs, the scheme is still loading. Returning False leaves the answer for a
        ' later showing, and True marks the form as answered.
        Ui.OnShown(Of frmInputCash)(Function(f)
                                        If f.Timer1.Enabled Then Return False
                                        f.ComboBox1.Text = payType
                                        f.TextBox4.Text = payVal
                                        ' Passing Nothing leaves the bonus as the form set it. The
                                        ' QR test relies on this, and its booked remark shows
                                        ' 赠送:0.
                                        If freeVal IsNot Nothing Then f.TextBox5.Text = freeVal
                                        ' Button4 starts the QR payment. The form is then closed
                                        ' explicitly, so the caller's click returns whether or not
                                        ' the payment went through.
                                        If clickQr Then
                                            f.Button4.PerformClick()
                                            f.Close()
                                        Else
                                            ' Button1 confirms a normal top-up with the pay type,
                                            ' amount and bonus filled in above.
                                            f.Button1.PerformClick()
                                        End If
                                        Return True
                                    End Function)
    End Sub

    ''' <summary>
    ''' The account number is typed in. The expected spell code ZXM is the initials of 张小明. The
    ''' state is 在册 because StartVip turns off the not-activated default. The first card is saved in
    ''' VIP_Item with Sub_No equal to the account number, and no prompt may appear.
    ''' </summary>
    <Fact>
    Public Sub RegisterAccountSavesTheAccountAndItsFirstCard()
        Ui.Run(Sub()
                   StartVip()
                   Ui.OnShown(Of frmVipMainEdit)(Sub(f)
                                                     f.TextBox1.Text = "V5N01"
                                                     f.TextBox2.Text = "张小明"
                                                     f.TextBox4.Text = "13905000101"
                                                     f.ComboBox1.Text = "V5普卡"
                                                     f.Button1.PerformClick()
                                                 End Sub)
                   Session.ClickMenu("登记会员账户ToolStripMenuItem")
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("张小明,ZXM,V5普卡,在册,001,13905000101", DataHost.Scalar(
                       "select concat_ws(',', VIP_Name, VIP_SpellCode, VIP_Type, VIP_State, Chain_No, VIP_TelNo) from VIP_Main where VIP_No = 'V5N01'"))
                   Assert.Equal("V5N01,张小明,ZXM,在册,13905000101", DataHost.Scalar(
                       "select concat_ws(',', VIP_No, Sub_Name, SpellCode, Sub_State, Sub_TelNo) from VIP_Item where Sub_No = 'V5N01'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Both attempts use one open form. After a refusal the form stays open, which is why the
    ''' second attempt can edit and click again, and why f.Close() is needed at the end.
    ''' </summary>
    <Fact>
    Public Sub RegistrationRefusesADuplicateAccountAndASecondAccountOnOnePhone()
        Ui.Run(Sub()
                   StartVip()
                   Ui.OnShown(Of frmVipMainEdit)(Sub(f)
                                                     f.TextBox1.Text = "V501"
                                                     f.TextBox2.Text = "重复账户"
                                                     f.ComboBox1.Text = "V5普卡"
                                                     f.Button1.PerformClick()
                                                     f.TextBox1.Text = "V5N02"
                                                     f.TextBox4.Text = "13905000002"
                                                     f.Button1.PerformClick()
                                                     f.Close()
                                                 End Sub)
                   Session.ClickMenu("登记会员账户ToolStripMenuItem")
                   ' The phone number 13905000002 already belongs to V502 in the seed data. The
                   ' one-phone-one-account rule therefore refuses V5N02, and the messages come in
                   ' the order of the two attempts.
                   Assert.Equal({"会员账户编号 V501 已经存在,请重新输入！", "手机号码 13905000002 已经登记在会员账户 V502 下！"}, Ui.Messages)
                   ' The refused duplicate must not overwrite V501's existing name.
                   Assert.Equal("测试会员甲", DataHost.Scalar("select VIP_Name from VIP_Main where VIP_No = 'V501'"))
                   Assert.Equal("0", DataHost.Scalar("select count(*) from VIP_Main where VIP_No = 'V5N02'"))

                   ' 允许相同手机多个会员号
                   main_ParamList.m_DBblnCanTelMoreVip = True
                   ' With m_DBblnCanTelMoreVip on, the same phone number is accepted for V5N02.
                   Ui.OnShown(Of frmVipMainEdit)(Sub(f)
                                                     f.TextBox1.Text = "V5N02"
                                                     f.TextBox2.Text = "同号会员"
                                                     f.TextBox4.Text = "13905000002"
                                                     f.ComboBox1.Text = "V5普卡"
                                                     f.Button1.PerformClick()
                                                 End Sub)
                   Session.ClickMenu("登记会员账户ToolStripMenuItem")
                   Assert.Equal("13905000002", DataHost.Scalar("select VIP_TelNo from VIP_Main where VIP_No = 'V5N02'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' With automatic numbering on, the form fills TextBox1 itself and disables it. With the
    ''' not-activated default on, the new account starts as 未激活.
    ''' </summary>
    <Fact>
    Public Sub RegistrationOptionsGiveTheNextAccountNumberAndTheInactiveState()
        Ui.Run(Sub()
                   StartVip()
                   main_ParamList.m_DBblnAutoCreateVipNo = True
                   main_ParamList.m_DBblnNewVIPStateDefNoOK = True
                   ' This row sets the highest existing number to 001000041, so the next number
                   ' generated must be 001000042.
                   DataHost.Execute("insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No) values ('001000041', '编号样本', 'V5普卡', '001')")
                   Dim strNo As String = ""
                   Ui.OnShown(Of frmVipMainEdit)(Sub(f)
                                                     strNo = f.TextBox1.Text
                                                     Assert.False(f.TextBox1.Enabled)
                                                     f.TextBox2.Text = "自动编号"
                                                     f.ComboBox1.Text = "V5普卡"
                                                     f.Button1.PerformClick()
                                                 End Sub)
                   Session.ClickMenu("登记会员账户ToolStripMenuItem")
                   Assert.Equal("001000042", strNo)
                   ' The join checks that the account's first card also carries the generated
                   ' number.
                   Assert.Equal("未激活,001000042", DataHost.Scalar("select concat_ws(',', VIP_State, Sub_No) from VIP_Main m join VIP_Item i using (VIP_No) where VIP_No = '001000042'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' V501 starts with a balance of 200.00. A cash top-up of 100 plus a bonus of 10 must give 200
    ''' + 100 + 10 = 310.00. That total must show on the form, on the receipt, in VIP_Main and in
    ''' the consumption list.
    ''' </summary>
    <Fact>
    Public Sub TopUpBooksTheBalanceAndTheConsumptionList()
        Ui.Run(Sub()
                   StartVip()
                   Dim balance As String = ""
                   Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                 ' The business group boxes stay disabled until a
                                                 ' card has been read.
                                                 Assert.False(f.GroupBoxB.Enabled)
                                                 Assert.False(f.GroupBoxC.Enabled)
                                                 ReadCard(f, "V501")
                                                 Assert.Equal("200.00", f.TextBox8.Text)
                                                 AnswerTopUp("现金", "100", "10", False)
                                                 ' The receipt handler is registered inside the
                                                 ' frmVipDubt handler before Button4, so it is ready
                                                 ' when confirming the top-up opens frmPayForPrint.
                                                 Ui.OnShown(Of frmPayForPrint)(Sub(p)
                                                                                   Assert.Equal("余额: 310.00", p.Label12.Text)
                                                                                   ' Button2 prints the receipt. Without an installed
                                                                                   ' printer it prompts and the form stays visible;
                                                                                   ' with one the form is expected to hide.
                                                                                   p.Button2.PerformClick()
                                                                                   ' 没有打印机时给出提示，窗体留着
                                                                                   Assert.Equal(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0, p.Visible)
                                                                                   p.Close()
                                                                               End Sub)
                                                 ' Button4 opens frmInputCash, which the AnswerTopUp
                                                 ' handler registered above fills in and confirms.
                                                 f.Button4.PerformClick()
                                                 balance = f.TextBox8.Text
                                                 f.Close()
                                             End Sub)
                   ' ToolStripButton3 opens frmVipDubt, and the handler above runs the whole
                   ' session before ClickMenu returns.
                   Session.ClickMenu("ToolStripButton3")
                   Assert.Equal("310.00", balance)
                   Assert.Equal("310.00", DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'V501'"))
                   Assert.Equal("现金,100.00,10.00,310.00,admin", DataHost.Scalar(
                       "select concat_ws(',', PayMent_Type, PayFor_Val, PayFree_Val, LiftSum_Val, User_Name) from VIP_Consume_List where VIP_No = 'V501' and Score_Item = '账户充值'"))
                   ' The print-failure prompt is the only message expected, and only when the
                   ' machine has no printer.
                   If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
                       Assert.Equal({"打印充值凭证失败！" & vbCr & vbCr & "没有找到可用的打印机。"}, Ui.Messages)
                   End If
                   ' 短信未启用
                   Assert.Equal("0", DataHost.Scalar("select count(*) from Web_SMS_Item where SMS_AcconutNo = 'V501'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' V503 starts with 0 points. Adding 50 from TextBox12 with a remark must log old 0.00, new
    ''' 50.00 and a change of 50.00 as 积分调整.
    ''' </summary>
    <Fact>
    Public Sub CardBusinessAdjustsPointsAndSetsTheCardPassword()
        Ui.Run(Sub()
                   StartVip()
                   Dim points As String = ""
                   Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                 ReadCard(f, "V503")
                                                 f.TextBox12.Text = "50"
                                                 f.TextBox13.Text = "活动奖励"
                                                 f.Button2.PerformClick()
                                                 points = f.TextBox9.Text
                                                 ' The password is typed twice and saved with
                                                 ' Button3.
                                                 f.TextBox14.Text = "123456"
                                                 f.TextBox15.Text = "123456"
                                                 f.Button3.PerformClick()
                                                 f.Close()
                                             End Sub)
                   Session.ClickMenu("会员卡务管理ToolStripMenuItem")
                   Assert.Equal("50.00", points)
                   Assert.Equal("0.00,50.00,50.00,积分调整,活动奖励", DataHost.Scalar(
                       "select concat_ws(',', Old_Value, New_Value, Dowith_Value, Dowith_Item, Dowith_Remarks) from VIP_Integral_List where VIP_No = 'V503'"))
                   ' Sub_Pswd stores CipherString of the password, not the typed text.
                   Assert.Equal(CipherString("123456"), DataHost.Scalar("select Sub_Pswd from VIP_Item where Sub_No = 'V503'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QrPaymentIsBookedOnlyWhenThePaymentServiceAnswersPaid()
        ' Binding to port 0 lets the system pick a free port. The listener is stopped at once so
        ' the payment service host can take that port.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, System.Net.IPEndPoint).Port
        listener.Stop()
        Dim host As New PayService.PayServiceHost(intPort)
        host.Start()
        ' Finally stops the host even when an assertion fails inside Ui.Run.
        Try
            Ui.Run(Sub()
                       StartVip()
                       Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                     ' Three QR attempts run in turn. The first has no
                                                     ' service address, the second reaches a service that
                                                     ' answers unpaid, and only the third is answered as
                                                     ' paid.
                                                     ReadCard(f, "V504")
                                                     ' 没有支付服务地址
                                                     AnswerTopUp("", "123.45", Nothing, True)
                                                     f.Button4.PerformClick()
                                                     ' Setting this address lets the second attempt reach
                                                     ' the local host, which at this point still reports
                                                     ' the payment as unpaid.
                                                     main_ParamList.m_strWeiXinPayUrl = "http://127.0.0.1:" & intPort & "/"
                                                     AnswerTopUp("", "123.45", Nothing, True)
                                                     f.Button4.PerformClick()
                                                     ' V504's balance stays 10.00 after the two failed
                                                     ' attempts, so nothing was booked.
                                                     Assert.Equal("10.00", f.TextBox8.Text)
                                                     host.m_blnAnswerPaid = True
                                                     AnswerTopUp("", "123.45", Nothing, True)
                                                     ' The receipt handler is registered only before the
                                                     ' paid attempt, because only a booked top-up opens
                                                     ' frmPayForPrint.
                                                     Ui.OnShown(Of frmPayForPrint)(Sub(p) p.Close())
                                                     f.Button4.PerformClick()
                                                     ' The paid attempt books 10.00 + 123.45 = 133.45.
                                                     Assert.Equal("133.45", f.TextBox8.Text)
                                                     f.Close()
                                                 End Sub)
                       Session.ClickMenu("会员卡充值ToolStripMenuItem")
                       Assert.Equal({"未找到支付服务系统！", "顾客没有完成扫码支付！" & vbCr & vbCr & "未支付"}, Ui.Messages)
                       ' The amount reaches the service in cents: 123.45 × 100 = 12345.
                       Assert.Equal("12345", host.m_objLastRequest("PayForVal"))
                       ' The booked row carries 扫码支付 as its pay type even though the pay type was
                       ' left empty. Its remark holds the amount, the zero bonus and the PayID
                       ' returned by the service.
                       Assert.Matches("^扫码支付,123.45,133.45,扫码支付,充值:123.45,赠送:0,PayID:PAY\d+$", DataHost.Scalar(
                           "select concat_ws(',', PayMent_Type, PayFor_Val, LiftSum_Val, Remarks) from VIP_Consume_List where VIP_No = 'V504'"))
                   End Sub)
        Finally
            host.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' V502's scheme offers fixed tiers. Choosing the 1000 tier sets the bonus to 150 and adds 300
    ''' points, and both are listed in ListBox1 before the cash top-up is confirmed.
    ''' </summary>
    <Fact>
    Public Sub FixedTierSchemeOffersItsTiersAndGivesTheTierBonusAndPoints()
        Ui.Run(Sub()
                   StartVip()
                   Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                 ReadCard(f, "V502")
                                                 Ui.OnShown(Of frmInputCash)(Function(c)
                                                                                 If c.Timer1.Enabled Then Return False
                                                                                 ' Button5 opens frmSelectPayForCase, so its handler
                                                                                 ' is registered first. It checks that the tiers are
                                                                                 ' 500.00 and 1000.00, and selecting row 1 picks the
                                                                                 ' 1000 tier.
                                                                                 Ui.OnShown(Of frmSelectPayForCase)(Sub(s)
                                                                                                                        Assert.Equal({"500.00", "1000.00"}, Session.Rows(s.ListView1).Select(Function(r) r(0)))
                                                                                                                        s.ListView1.Items(1).Selected = True
                                                                                                                        s.Button1.PerformClick()
                                                                                                                    End Sub)
                                                                                 c.Button5.PerformClick()
                                                                                 Assert.Equal("150", c.TextBox5.Text)
                                                                                 Assert.Equal({"1.充值 1000 赠送 150 元", "2.再赠送 300 积分"}, c.ListBox1.Items.Cast(Of String)())
                                                                                 c.ComboBox1.Text = "现金"
                                                                                 Ui.OnShown(Of frmPayForPrint)(Sub(p) p.Close())
                                                                                 c.Button1.PerformClick()
                                                                                 Return True
                                                                             End Function)
                                                 f.Button4.PerformClick()
                                                 f.Close()
                                             End Sub)
                   Session.ClickMenu("会员卡充值ToolStripMenuItem")
                   ' 充值 1000 赠送 150 元, 再赠送 300 积分
                   Assert.Equal("1150.00,300.00", DataHost.Scalar("select concat_ws(',', VIP_LiftSum, VIP_IntegVal) from VIP_Main where VIP_No = 'V502'"))
                   ' The consumption list records the tier's amount, bonus and points on a single
                   ' row.
                   Assert.Equal("1000.00,150.00,300.00", DataHost.Scalar("select concat_ws(',', PayFor_Val, PayFree_Val, Integ_Val) from VIP_Consume_List where VIP_No = 'V502'"))
               End Sub)
    End Sub

    ''' <summary>
    ''' With SMS on, SMS_SendTextB fills the 会员充值 template from account V501 with the amounts 20 and
    ''' 5. It appends the suffix and queues one message to the member's phone.
    ''' </summary>
    <Fact>
    Public Sub TopUpQueuesTheMemberSmsWhenSmsIsOn()
        Ui.Run(Sub()
                   StartVip()
                   main_ParamList.m_blnSMS_UseFlg = True
                   main_ParamList.m_strSMS_Suffix = "【总店】"
                   ' The placeholders are replaced by the member name, account number, top-up
                   ' amount, bonus and current balance.
                   DataHost.Execute("insert into Web_SMS_Modul (Item_Name, Item_Type, Item_Temp, EnabledFlag) values " &
                                    "('会员充值', '会员短信', '[%会员名称%]您好,账户[%会员账号%]充值[%充值金额%]元,赠送[%赠送金额%]元,余额[%账户余额%]元。', 1)")
                   Try
                       Assert.True(SMS_SendTextB("V501", "V501", 20, 5))
                   Finally
                       ' Finally deletes the template even when the send fails, so it does not
                       ' leak into other tests.
                       DataHost.Execute("delete from Web_SMS_Modul where Item_Name = '会员充值'")
                   End Try
                   ' Without an enabled template nothing is sent and no second row is queued. The
                   ' scalar below therefore reads the single row from the first call.
                   Assert.False(SMS_SendTextB("V501", "V501", 20, 5))
                   ' The expected balance is read from VIP_Main, because the send reports the
                   ' current balance rather than changing it. The queued row must have SMS_State 0
                   ' and SMS_Count 1.
                   Assert.Equal("13905000001,测试会员甲您好,账户V501充值20元,赠送5元,余额" & DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'V501'") & "元。【总店】,0,1", DataHost.Scalar(
                       "select concat_ws(',', SMS_TelNo, SMS_Text, SMS_State, SMS_Count) from Web_SMS_Item where SMS_AcconutNo = 'V501'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadCardRefusesAnUnknownCardAndReadsNoneWithoutAReader()
        Ui.Run(Sub()
                   StartVip()
                   Dim account As String = Nothing, prompt As String = Nothing, blnReadOnly As Boolean
                   Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                 ' An unknown card number is refused with a message.
                                                 ' The reader dialog stays open, so it is closed
                                                 ' here, and the account box on frmVipDubt must stay
                                                 ' empty.
                                                 Ui.OnShown(Of frmReadCard)(Sub(r)
                                                                                r.TextBox1.Text = "V5XX"
                                                                                r.Button1.PerformClick()
                                                                                r.Close()
                                                                            End Sub)
                                                 f.Button1.PerformClick()
                                                 account = f.TextBox2.Text
                                                 ' 不允许手动输入会员号: the number comes from the reader only
                                                 main_ParamList.m_DBblnCanInputVipNo = False
                                                 ' Card type 2 selects a reader-based card type for
                                                 ' this test.
                                                 main_ParamList.m_DBintCardTypeID = 2
                                                 ' The handler waits until Timer1 stops so the
                                                 ' reading attempt is over. Only then does it capture
                                                 ' the read-only flag and the no-card prompt that
                                                 ' appears when no card is read.
                                                 Ui.OnShown(Of frmReadCard)(Function(r)
                                                                                If r.Timer1.Enabled Then Return False
                                                                                blnReadOnly = r.TextBox1.ReadOnly
                                                                                prompt = r.Label2.Text
                                                                                r.Close()
                                                                                Return True
                                                                            End Function)
                                                 f.Button1.PerformClick()
                                                 f.Close()
                                             End Sub)
                   Session.ClickMenu("会员卡务管理ToolStripMenuItem")
                   Assert.Equal({"会员卡 V5XX 不存在！"}, Ui.Messages)
                   Assert.Equal("", account)
                   Assert.True(blnReadOnly)
                   Assert.Equal("未读到会员卡,请检查读卡器和会员卡！", prompt)
               End Sub)
    End Sub

    ''' <summary>
    ''' Button5 opens the member's invoice list, and adding one invoice of 88.5 must give a data row
    ''' plus a 合计: row. Button6 opens the account details with the member number already filled in.
    ''' </summary>
    <Fact>
    Public Sub CardBusinessOpensTheMembersInvoicesAndAccountDetails()
        Ui.Run(Sub()
                   StartVip()
                   Dim invoices As List(Of String()) = Nothing
                   Dim detailsNo As String = ""
                   Dim waiting As Boolean = True
                   Ui.OnShown(Of frmVipDubt)(Sub(f)
                                                 ReadCard(f, "V501")
                                                 Ui.OnShown(Of frmVIPInvoiceList)(Sub(l)
                                                                                      ' Button1 on the list opens frmVIPInvoiceEdit, which
                                                                                      ' saves the buyer, invoice number and amount typed
                                                                                      ' here.
                                                                                      Ui.OnShown(Of frmVIPInvoiceEdit)(Sub(e)
                                                                                                                           e.TextBox1.Text = "测试单位"
                                                                                                                           e.TextBox2.Text = "FP0001"
                                                                                                                           e.TextBox3.Text = "88.5"
                                                                                                                           e.Button1.PerformClick()
                                                                                                                       End Sub)
                                                                                      l.Button1.PerformClick()
                                                                                      ' The rows are taken after the save, so they include
                                                                                      ' the new invoice.
                                                                                      invoices = Session.Rows(l.ListView2)
                                                                                      l.Close()
                                                                                  End Sub)
                                                 f.Button5.PerformClick()
                                                 Ui.OnShown(Of frmReportConsumeDubtVIP)(Sub(d)
                                                                                            detailsNo = d.TextBox1.Text
                                                                                            d.TextBox1.Text = ""
                                                                                            ' The details query is run with an empty member
                                                                                            ' number, and the wait notice's visibility is
                                                                                            ' captured straight afterwards.
                                                                                            d.Button1.PerformClick()
                                                                                            waiting = d.UcWaiterFor1.Visible
                                                                                            d.Close()
                                                                                        End Sub)
                                                 f.Button6.PerformClick()
                                                 f.Close()
                                             End Sub)
                   Session.ClickMenu("会员卡务管理ToolStripMenuItem")
                   Assert.Equal(2, invoices.Count)
                   ' Columns 1 to 6 hold the user, branch, account, buyer, invoice number and
                   ' amount; the amount is shown as 88.50.
                   Assert.Equal({"admin", "001", "V501", "测试单位", "FP0001", "88.50"}, invoices(0).Skip(1).Take(6))
                   Assert.Equal("合计:", invoices(1)(0))
                   ' Column 6 of the total row sums the amounts and shows 88.5, without the two
                   ' decimal places of the data row.
                   Assert.Equal("88.5", invoices(1)(6))
                   Assert.Equal("V501", detailsNo)
                   Assert.False(waiting, "the wait notice stays over the empty list")
               End Sub)
    End Sub
End Class
