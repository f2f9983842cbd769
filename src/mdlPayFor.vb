''' <summary>
''' 会员充值的扫码支付与充值短信
''' </summary>
Module mdlPayFor

    ''' <summary>
    ''' A single shared payment record: the caller fills its fields, calls RunPayForDoWith, then
    ''' reads m_intReturnID and m_strReturnText from the same object.
    ''' </summary>
    Public main_payItem As New clsPayItem

    ''' <summary>
    ''' 扫码支付：把 main_payItem 提交给 main_ParamList.m_strWeiXinPayUrl 的支付服务，等待顾客扫码支付后的答复。
    ''' 提交 HTTP POST(UTF-8表单): ItemName, OrderNo, Remarks, PayForVal(分), MchBillNo, ChainNo；
    ''' 答复一行文本"返回号|返回文本"：1|支付单号 为已支付，其它返回号为未支付。
    ''' 没有设置支付服务地址或连接不上时 m_intReturnID=2(未找到支付服务系统)。
    ''' </summary>
    Public Sub RunPayForDoWith()
        On Error GoTo L0
        Dim strUrl As String
        Dim strReply As String
        Dim intPos As Integer
        Dim objWeb As System.Net.WebClient
        Dim objValues As New System.Collections.Specialized.NameValueCollection

        ' The result starts as 2. An empty address, or an error before the reply arrives (the
        ' handler below only clears it), therefore leaves 2, the not-found result.
        main_payItem.m_intReturnID = 2
        main_payItem.m_strReturnText = ""
        strUrl = Trim(main_ParamList.m_strWeiXinPayUrl)
        If strUrl = "" Then Exit Sub

        objValues.Add("ItemName", main_payItem.m_strItemName)
        objValues.Add("OrderNo", main_payItem.m_strOrderNo)
        objValues.Add("Remarks", main_payItem.m_strRemarks)
        ' The amount is sent as the integer text of m_lngPayForVal, in fen; for example, 1250 for
        ' 12.50.
        objValues.Add("PayForVal", Trim(main_payItem.m_lngPayForVal.ToString))
        objValues.Add("MchBillNo", main_payItem.m_strMchBillNo)
        objValues.Add("ChainNo", Trim(main_ParamList.m_strSelChainNo))
        objWeb = New System.Net.WebClient
        objWeb.Encoding = System.Text.Encoding.UTF8
        ' UploadValues is synchronous, so this call does not return until the service answers. The
        ' reply bytes are decoded as UTF-8 and trimmed.
        strReply = Trim(System.Text.Encoding.UTF8.GetString(objWeb.UploadValues(strUrl, "POST", objValues)))
        objWeb.Dispose()

        ' Parsing examples: "1|WX0001" gives id 1 and text "WX0001". A reply without "|" gives id
        ' 0 and keeps the whole reply as the text. A non-numeric part before "|" also gives 0
        ' through Val.
        main_payItem.m_intReturnID = 0
        intPos = InStr(strReply, "|")
        If intPos > 0 Then
            main_payItem.m_intReturnID = Val(Mid(strReply, 1, intPos - 1))
            main_payItem.m_strReturnText = Trim(Mid(strReply, intPos + 1))
        Else
            main_payItem.m_strReturnText = strReply
        End If
        ' A reply whose id is 2 is treated like a missing service and shows no message.
        If main_payItem.m_intReturnID <> 1 And main_payItem.m_intReturnID <> 2 Then
            MsgBox("顾客没有完成扫码支付！" & vbCr & vbCr & main_payItem.m_strReturnText, MsgBoxStyle.Exclamation, "提示-支付失败")
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 会员充值短信：短信启用(m_blnSMS_UseFlg)时，用"会员短信"类中名为"会员充值"且启用的模板生成短信，
    ''' 写入 Web_SMS_Item 待发。会员卡有手机号时发往卡的手机，否则发往账户的联系电话。
    ''' </summary>
    Public Function SMS_SendTextB(ByVal p_strVIPNo As String, ByVal p_strSubNo As String, ByVal p_fltPayVal As Double, ByVal p_fltFreeVal As Double) As Boolean
        ' Returns True only when the insert into Web_SMS_Item succeeds. It returns False when SMS
        ' is off, no template is enabled, no account matches, no phone number is found, or any
        ' error occurs.
        On Error GoTo L0
        Dim strText As String = ""
        Dim strTelNo As String = ""
        Dim strName As String = ""
        Dim strBorth As String = ""
        Dim objRow As DataRow

        SMS_SendTextB = False
        If main_ParamList.m_blnSMS_UseFlg = False Then Exit Function

        sqlstr = "Select Item_Temp From Web_SMS_Modul Where Item_Type=? And Item_Name=? And EnabledFlag>0"
        mds = GetDateSet(sqlstr, New Object() {"会员短信", "会员充值"}, False)
        If Not mds Is Nothing Then
            ' If several enabled templates match, only the first returned row is used.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) Then strText = Trim(mds.Tables(0).Rows(0).Item("Item_Temp"))
            End If
            mds.Clear()
        End If
        If strText = "" Then Exit Function

        sqlstr = "Select b.VIP_Name,b.VIP_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,a.Sub_Name,a.Sub_TelNo,a.Sub_Borth"
        ' The left join keeps the account row even when no card with that number exists. The card
        ' columns are then null, so the account's name and phone are used instead.
        sqlstr = sqlstr & " From VIP_Main b Left Join VIP_Item a On a.VIP_No=b.VIP_No And a.Sub_No=? Where b.VIP_No=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(p_strSubNo), Trim(p_strVIPNo)}, False)
        If mds Is Nothing Then Exit Function
        If mds.Tables.Count = 0 OrElse mds.Tables(0).Rows.Count = 0 Then
            mds.Clear()
            Exit Function
        End If
        objRow = mds.Tables(0).Rows(0)
        If Not IsDBNull(objRow.Item("Sub_TelNo")) Then strTelNo = Trim(objRow.Item("Sub_TelNo"))
        If strTelNo = "" And Not IsDBNull(objRow.Item("VIP_TelNo")) Then strTelNo = Trim(objRow.Item("VIP_TelNo"))
        If Not IsDBNull(objRow.Item("Sub_Name")) Then strName = Trim(objRow.Item("Sub_Name"))
        If strName = "" And Not IsDBNull(objRow.Item("VIP_Name")) Then strName = Trim(objRow.Item("VIP_Name"))
        ' The birthday comes from the card only; for example, 3 May gives 05月03日. Without a
        ' birthday the placeholder becomes empty.
        If Not IsDBNull(objRow.Item("Sub_Borth")) Then strBorth = Format(objRow.Item("Sub_Borth"), "MM月dd日")

        strText = Replace(strText, "[%会员名称%]", strName)
        strText = Replace(strText, "[%会员账号%]", Trim(p_strVIPNo))
        strText = Replace(strText, "[%会员号%]", Trim(p_strSubNo))
        ' Takes the last three characters of the card number; for example, A00123 gives 123. A
        ' shorter number is used whole.
        strText = Replace(strText, "[%卡号尾数%]", Right(Trim(p_strSubNo), 3))
        strText = Replace(strText, "[%会员类型%]", IIf(IsDBNull(objRow.Item("VIP_Type")), "", Trim(objRow.Item("VIP_Type").ToString)))
        strText = Replace(strText, "[%操作日期%]", Now.ToString("yyyy-MM-dd HH:mm"))
        strText = Replace(strText, "[%账户余额%]", IIf(IsDBNull(objRow.Item("VIP_LiftSum")), "0", Trim(objRow.Item("VIP_LiftSum").ToString)))
        strText = Replace(strText, "[%当前积分%]", IIf(IsDBNull(objRow.Item("VIP_IntegVal")), "0", Trim(objRow.Item("VIP_IntegVal").ToString)))
        strText = Replace(strText, "[%充值金额%]", Trim(p_fltPayVal.ToString))
        strText = Replace(strText, "[%赠送金额%]", Trim(p_fltFreeVal.ToString))
        strText = Replace(strText, "[%会员生日%]", strBorth)
        strText = Replace(strText, "[%分店名称%]", Trim(main_ParamList.m_strSelChainName))
        strText = Replace(strText, "[%分店地址%]", Trim(main_ParamList.m_strCustomAddres))
        strText = Replace(strText, "[%分店电话%]", Trim(main_ParamList.m_strCustomTel))
        ' The suffix is appended after all placeholders are replaced, so any placeholders inside
        ' it stay as written.
        strText = strText & Trim(main_ParamList.m_strSMS_Suffix)
        mds.Clear()
        If strTelNo = "" Then Exit Function

        ' 每70个字计为一条短信
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_TextLen,Chain_No,SMS_State,SMS_TelNo,SMS_Text,VIP_SubNo,VIP_SubName,SMS_AcconutNo,Remarks,SMS_Count)"
        sqlstr = sqlstr & " Values(GetDate(),?,?,0,?,?,?,?,?,?,?)"
        ' SMS_TextLen is the character count including the suffix. SMS_Count rounds it up to
        ' 70-character parts: 70 gives 1, 71 gives 2, 141 gives 3. The row is stored with
        ' SMS_State 0 and the server's current time.
        SMS_SendTextB = RunCommSql(sqlstr, New Object() {Len(strText), Trim(main_ParamList.m_strSelChainNo), strTelNo, strText, Trim(p_strSubNo), _
                                   strName, Trim(p_strVIPNo), "会员充值", (Len(strText) + 69) \ 70}, False, False)
        Exit Function
L0:
        Err.Clear()
    End Function

End Module
