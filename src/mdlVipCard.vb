''' <summary>
''' 会员读卡参数:读卡器库(VipCardLib)的参数界面.
''' </summary>
Module mdlVipCard

    ''' <summary>
    ''' 把程序保存的读卡器参数(卡片类型、串口号、门锁接口参数)交给读卡器库的参数界面,确定后保存:
    ''' 卡片类型到VIP_Config,门锁接口参数到Room_LockIFConfig,串口号与服务器到配置文件;保存了返回True.
    ''' </summary>
    Public Function VipCardLibShowPart() As Boolean
        On Error GoTo L0

        With main_ParamList
            ' Nothing is saved unless ShowPart returns True; otherwise the function returns False.
            ' An error in any save step is cleared and also leaves False, but the saves already
            ' done stay done.
            If VipCardLib.VipCard.ShowPart(.m_DBintCardTypeID, .m_lngLockComPortNo, .m_lngComBaudRate, .m_strServerName, _
                    .m_strServerUserName, .m_strServerUserPswd, .m_strRoomNoHeader, .m_strLockType) Then
                Call .SaveParamInfor()
                Call .SaveVTRoomConfigDB(True)
                Call .SaveLockIFInform(False)
                Call WriteUsedInform(False, "修改会员读卡参数.")
                VipCardLibShowPart = True
            End If
        End With
        Exit Function
L0:
        Err.Clear()
    End Function
End Module
