''' <summary>
''' Connects one shared SOAP client and turns the service's connect reply into a derived auth key
''' kept in a module field. The client is released by closing it, or by aborting it if closing
''' fails. ConnectWebService must succeed before main_strWebAuthIdTemp holds a key, since it is
''' cleared at the start of every attempt.
''' </summary>
Module mdlService
    Public webQUAVOTIXService As New VipApp.ZennoLio.ZennoLioSoapClient
    Public main_lngTimeOut As Long = 10000
    Public main_strNetPort As String = "59881"
    Public Const main_strAuthHead As String = "%5233!9978"
    Public Const main_strAuthEnd As String = "3314*0224&"
    Public Const main_fltAuthPeriod As Double = 3
    Public main_blnHadLinkServer As Boolean
    Public main_strWebAuthIdTemp As String
    ''' <summary>
    ''' Returns True only when the service answers QUAVOTIXConnect with more than 13 non-blank
    ''' characters. The auth key built from that reply is kept in main_strWebAuthIdTemp. Errors show
    ''' a message and return False.
    ''' </summary>
    Public Function ConnectWebService() As Boolean
        On Error GoTo errInit
        Dim strTmp As String
        ConnectWebService = False                               '初始化
        main_blnHadLinkServer = False                           '是否已联网
        main_strWebAuthIdTemp = ""
        ' The endpoint address is recorded before the service call, so it is stored even when the
        ' call fails.
        main_ParamList.m_strWebWCFAddress = webQUAVOTIXService.Endpoint.Address.ToString
        strTmp = webQUAVOTIXService.QUAVOTIXConnect()
        ' More than 13 trimmed characters guarantees the 14 characters CreateNewAuthID needs.
        If Len(Trim(strTmp)) > 13 Then
            main_strWebAuthIdTemp = CreateNewAuthID(strTmp)     '动态认证
            Return True
        End If
        ' A short reply returns False without any message.
        Exit Function
errInit:
        MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
        Err.Clear()
    End Function
    ''//////////释放WebService服务功能[********************]//////////'
    Public Sub DisposeWebService()
        If webQUAVOTIXService IsNot Nothing Then
            Try
                webQUAVOTIXService.Close()
            Catch
                ' Abort tears the channel down without waiting, for when Close throws, such as on
                ' a faulted channel.
                webQUAVOTIXService.Abort()
            End Try
            webQUAVOTIXService = Nothing
        End If
    End Sub
    Private Function CreateNewAuthID(ByVal p_strDate As String) As String
        On Error GoTo errInit
        Dim strTemp, strFixid, strWork As String
        Dim intLen, intII As Integer
        CreateNewAuthID = ""
        strTemp = p_strDate
        If Len(strTemp) < 14 Then Exit Function
        ' Reorders the first 14 characters and ignores the rest; "ABCDEFGHIJKLMN" becomes
        ' "CDEFABMNGHIJKL".
        strFixid = Mid(strTemp, 3, 4) & Mid(strTemp, 1, 2) & Mid(strTemp, 13, 2) & Mid(strTemp, 7, 4) & Mid(strTemp, 11, 2)
        strTemp = main_strAuthHead & strFixid & main_strAuthEnd
        strWork = ""
        intLen = Len(strTemp)
        If intLen > 0 Then
            For intII = 1 To intLen
                ' Odd positions shift up by 29 and even positions by 22; "A" (65) at position 1
                ' becomes "^" (94).
                If intII Mod 2 = 0 Then
                    strWork = strWork & Chr(Asc(Mid(strTemp, intII, 1)) + 22)
                Else
                    strWork = strWork & Chr(Asc(Mid(strTemp, intII, 1)) + 29)
                End If
            Next
        End If
        CreateNewAuthID = strWork
        Exit Function
errInit:
        ' Any error yields the empty string set at the start.
        Exit Function
    End Function
End Module
