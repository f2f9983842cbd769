''' <summary>
''' Edits the program-wide settings held in main_ParamList. On load, InitControl and
''' InitVIPLockConfig copy each setting into a control. Saving through Button5 or F1 copies the
''' values back, runs the main_ParamList save routines, logs the change and closes the form.
''' m_blnUpdateFlag is False while the form is open and turns True only after such a save, so code
''' that opened the form can read it afterward. Some buttons act without the main save: Button4
''' stores the room row count at once, Button1 empties the SMS record table, and Button6 reloads the
''' card and lock fields. Button3, Button7 and CheckLF1 are enabled only when the matching
''' GetUserLimits check passes.
''' </summary>
Public Class frmSystemInform

    '//更新标志
    Public m_blnUpdateFlag As Boolean


    '//按键处理
    Private Sub frmSystemInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any error raised during the close or the save is shown in a message box and cleared, so
        ' a failed F1 save leaves the form open.
        On Error GoTo L0

        ' Escape closes without saving anything; F1 goes through the same path as the OK button,
        ' Button5.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            '//退出
            Me.Close()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            '//确定
            Button5_Click(sender, e)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Exit Sub
    End Sub

    '//加载
    Private Sub frmSystemInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//设置图标
        Call SetFormIcon(Me)

        '//加载参数
        Call InitControl()

        ' Cleared after the controls are filled, so the flag reads True only once a later save has
        ' gone through.
        m_blnUpdateFlag = False
    End Sub


    ''' <summary>
    ''' Copies main_ParamList into the controls. An error anywhere is cleared silently at L0, and
    ''' the controls below that point keep their designer values without any warning.
    ''' </summary>
    Private Sub InitControl()

        On Error GoTo L0

        ' Data source type 1 selects RadioBDB2; any other value, 0 included, selects RadioBDB1,
        ' matching SaveMyConfitg, which writes back only 1 or 0.
        If main_ParamList.m_intDataSourceType = 1 Then
            RadioBDB2.Checked = True
            RadioBDB1.Checked = False
        Else
            RadioBDB1.Checked = True
            RadioBDB2.Checked = False
        End If
        ' CheckDB2 is set here and again from m_DBblnScoreAutoReader further down; the later
        ' assignment is what the box shows.
        If main_ParamList.m_blnVIPDubtAutoReader = True Then
            CheckDB2.Checked = True
        Else
            CheckDB2.Checked = False
        End If

        '//本地服务设置
        TextBox1.Text = main_ParamList.m_strLocalServerName
        TextBox2.Text = main_ParamList.m_strLocalDBPswd

        TextLF1.Text = main_ParamList.m_strLocalChainNo
        TextLF2.Text = main_ParamList.m_strLocalChainName
        TextLF3.Text = main_ParamList.m_strCustomName
        TextLF4.Text = main_ParamList.m_strCustomTel
        TextLF5.Text = main_ParamList.m_strCustomFax
        TextLF6.Text = main_ParamList.m_strCustomAddres
        ' The port number is shown as text; SaveMyConfitg reads it back through Val, so for
        ' example "12ab" saves as 12 and an empty box saves as 0.
        TextLF7.Text = main_ParamList.m_lngManIDPortNo.ToString
        TextLF8.Text = main_ParamList.m_strLocalPosNo
        TextLF9.Text = main_ParamList.m_strLocalPosName

        CheckDB1.Checked = main_ParamList.m_DBblnCanInputVipNo
        CheckDB2.Checked = main_ParamList.m_DBblnScoreAutoReader
        CheckDB3.Checked = main_ParamList.m_DBblnBalanceMsgFlg
        TextDB1.Text = Trim(main_ParamList.m_DBfltBalanceValue.ToString)

        CheckLF1.Checked = main_ParamList.m_blnLoadCanSelChain
        CheckLF2.Checked = main_ParamList.m_blnWebScanFlag

        ' Values 0 to 2 pick one of three rounding buttons; anything else shows as RBAuto1, which
        ' is then saved as 0.
        Select Case main_ParamList.m_intReckPayForAutoRound
            Case 0
                RBAuto1.Checked = True
            Case 1
                RBAuto2.Checked = True
            Case 2
                RBAuto3.Checked = True
            Case Else
                RBAuto1.Checked = True
        End Select

        TextSMS1.Text = main_ParamList.m_strSMS_KeyNo
        TextSMS2.Text = main_ParamList.m_strSMS_KeyPwd
        TextSMS3.Text = main_ParamList.m_strSMS_Suffix
        If main_ParamList.m_blnSMS_UseFlg Then
            CheckSMS1.Checked = True
        Else
            CheckSMS1.Checked = False
        End If

        If main_ParamList.m_DBblnNewVIPStateDefNoOK Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        ' Card type and lock fields are loaded by a separate routine so Button6 can reload them on
        ' their own.
        Call InitVIPLockConfig()

        '//系统版本号
        If GetUserLimits("men_bar142") Then
            Button3.Enabled = True
            Button7.Enabled = True
        Else
            Button3.Enabled = False
            Button7.Enabled = False
        End If

        ' Row counts of 2 or less are shown as 3: a stored 2 appears as 3 and a stored 5 as 5. A
        ' value outside the control's Minimum and Maximum throws, which skips the rest of this
        ' method through L0.
        If main_ParamList.m_intRoomRowCount > 2 Then
            Me.NumericUpDown1.Value = main_ParamList.m_intRoomRowCount
        Else
            Me.NumericUpDown1.Value = 3
        End If

        If GetUserLimits("men_bar80") Then
            CheckLF1.Enabled = True
        Else
            CheckLF1.Enabled = False
        End If

        ' Items are added on each load, and the first, empty item allows no reader type. Assigning
        ' Text below selects the entry whose text matches the stored reader type.
        Me.ComboBox1.Items.Add("")
        Me.ComboBox1.Items.Add("新中新DKQ-116D")
        Me.ComboBox1.Items.Add("神思SS628")
        Me.ComboBox1.Items.Add("神思S002U")
        Me.ComboBox1.Items.Add("华旭")
        Me.ComboBox1.Items.Add("华视CVR100UD")
        Me.ComboBox1.Items.Add("普天")
        Me.ComboBox1.Items.Add("精轮")

        Me.ComboBox1.Text = main_ParamList.m_strManIDType

        If main_ParamList.m_DBblnAutoCreateVipNo = True Then
            Me.CheckBox2.Checked = True
        Else
            Me.CheckBox2.Checked = False
        End If

        If main_ParamList.m_DBblnCanRemotePayVIP = True Then
            Me.CheckBox3.Checked = True
        Else
            Me.CheckBox3.Checked = False
        End If

        If main_ParamList.m_DBblnCanTelMoreVip = True Then
            Me.CheckBox4.Checked = True
        Else
            Me.CheckBox4.Checked = False
        End If

        If main_ParamList.m_DBblnNewVIPAutoSendPswdSMS = True Then
            Me.CheckBox5.Checked = True
        Else
            Me.CheckBox5.Checked = False
        End If

        ' The cash rate is shown in its ToString form and read back through StringToDouble on
        ' save.
        Me.TextBox4.Text = Trim(main_ParamList.m_fltIntegralCashRate.ToString)

        Me.TextBox6.Text = Trim(main_ParamList.m_strWeiXinPayUrl)

        If main_ParamList.m_blnItemAddAutoItemNo = True Then
            Me.CheckBox6.Checked = True
        Else
            Me.CheckBox6.Checked = False
        End If

        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' There is no error handler here. CDbl throws on empty or non-numeric text. By then
    ''' the earlier fields are already copied into main_ParamList, but nothing has been persisted.
    ''' </summary>
    Private Function SaveMyConfitg() As Boolean

        ' Every value is first written into main_ParamList in memory; nothing is stored until the
        ' save calls at the end.
        If RadioBDB2.Checked = True Then
            main_ParamList.m_intDataSourceType = 1
        Else
            main_ParamList.m_intDataSourceType = 0
        End If
        If CheckDB2.Checked = True Then
            main_ParamList.m_blnVIPDubtAutoReader = True
        Else
            main_ParamList.m_blnVIPDubtAutoReader = False
        End If

        main_ParamList.m_strLocalServerName = Trim(TextBox1.Text)
        main_ParamList.m_strLocalDBPswd = Trim(TextBox2.Text)

        main_ParamList.m_strLocalChainNo = Trim(TextLF1.Text)
        main_ParamList.m_strLocalChainName = Trim(TextLF2.Text)
        main_ParamList.m_strCustomName = Trim(TextLF3.Text)
        main_ParamList.m_strCustomTel = Trim(TextLF4.Text)
        main_ParamList.m_strCustomFax = Trim(TextLF5.Text)
        main_ParamList.m_strCustomAddres = Trim(TextLF6.Text)
        ' Val reads the leading number and CInt rounds it: "9600" gives 9600, "3.5" gives 4, "abc"
        ' gives 0.
        main_ParamList.m_lngManIDPortNo = CInt(Val(Trim(TextLF7.Text)))
        main_ParamList.m_strLocalPosNo = Trim(TextLF8.Text)
        main_ParamList.m_strLocalPosName = Trim(TextLF9.Text)

        ' If no card type button is checked, m_DBintCardTypeID keeps its previous value.
        If RButton1.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 0
        ElseIf RButton2.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 1
        ElseIf RButton3.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 2
        ElseIf RButton4.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 3
        ElseIf RButton5.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 4
        ElseIf RButton6.Checked = True Then
            main_ParamList.m_DBintCardTypeID = 5
        End If

        main_ParamList.m_DBblnCanInputVipNo = CheckDB1.Checked
        ' CheckDB2 drives both this setting and m_blnVIPDubtAutoReader above, so the two are
        ' always saved equal.
        main_ParamList.m_DBblnScoreAutoReader = CheckDB2.Checked
        main_ParamList.m_DBblnBalanceMsgFlg = CheckDB3.Checked
        main_ParamList.m_DBfltBalanceValue = CDbl(TextDB1.Text)

        main_ParamList.m_blnLoadCanSelChain = CheckLF1.Checked
        main_ParamList.m_blnWebScanFlag = CheckLF2.Checked

        ' As with the card type, if no rounding button is checked the stored rounding mode is left
        ' unchanged.
        If RBAuto1.Checked Then
            main_ParamList.m_intReckPayForAutoRound = 0
        ElseIf RBAuto2.Checked Then
            main_ParamList.m_intReckPayForAutoRound = 1
        ElseIf RBAuto3.Checked Then
            main_ParamList.m_intReckPayForAutoRound = 2
        End If

        main_ParamList.m_strSMS_KeyNo = Trim(TextSMS1.Text)
        main_ParamList.m_strSMS_KeyPwd = Trim(TextSMS2.Text)
        main_ParamList.m_strSMS_Suffix = Trim(TextSMS3.Text)
        If CheckSMS1.Checked = True Then
            main_ParamList.m_blnSMS_UseFlg = True
        Else
            main_ParamList.m_blnSMS_UseFlg = False
        End If

        If CheckBox1.Checked = True Then
            main_ParamList.m_DBblnNewVIPStateDefNoOK = True
        Else
            main_ParamList.m_DBblnNewVIPStateDefNoOK = False
        End If

        If CheckBox2.Checked Then
            main_ParamList.m_DBblnAutoCreateVipNo = True
        Else
            main_ParamList.m_DBblnAutoCreateVipNo = False
        End If

        If CheckBox3.Checked Then
            main_ParamList.m_DBblnCanRemotePayVIP = True
        Else
            main_ParamList.m_DBblnCanRemotePayVIP = False
        End If

        If CheckBox4.Checked Then
            main_ParamList.m_DBblnCanTelMoreVip = True
        Else
            main_ParamList.m_DBblnCanTelMoreVip = False
        End If

        If CheckBox5.Checked Then
            main_ParamList.m_DBblnNewVIPAutoSendPswdSMS = True
        Else
            main_ParamList.m_DBblnNewVIPAutoSendPswdSMS = False
        End If

        main_ParamList.m_strManIDType = Trim(ComboBox1.Text)

        main_ParamList.m_fltIntegralCashRate = main_ParamList.StringToDouble(Me.TextBox4.Text)

        main_ParamList.m_strWeiXinPayUrl = Trim(Me.TextBox6.Text)

        If CheckBox6.Checked Then
            main_ParamList.m_blnItemAddAutoItemNo = True
        Else
            main_ParamList.m_blnItemAddAutoItemNo = False
        End If

        ' Lock-tab fields are copied before SaveParamInfor and SaveLockIFInform run, so those
        ' calls see the new values.
        Call SaveVIPLockConfig()

        ' The three save calls run in sequence and their results are not checked; the method only
        ' ever returns True, so the caller's test passes whenever no error escapes.
        Call main_ParamList.SaveParamInfor()

        '//保存客房房态显示区域的配置信息
        Call main_ParamList.SaveVTRoomConfigDB(True)

        '//保存门锁配置信息
        Call main_ParamList.SaveLockIFInform(False)

        ' The change is logged only after all three save calls have returned.
        Call WriteUsedInform(False, "修改系统参数信息.")
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reached by the OK button and by F1. GetDataConnString runs only after the new server name
    ''' and password are in main_ParamList, and the form closes with m_blnUpdateFlag set to True.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If SaveMyConfitg() Then
            m_blnUpdateFlag = True
            Call GetDataConnString()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the card type and lock fields and also adds the nine COM port entries, so any caller
    ''' that runs it again must clear ComboRD1 first, as Button6 does.
    ''' </summary>
    Private Sub InitVIPLockConfig()
        On Error GoTo L0

        Select Case main_ParamList.m_DBintCardTypeID
            Case 0
                RButton1.Checked = True
            Case 1
                RButton2.Checked = True
            Case 2
                RButton3.Checked = True
            Case 3
                RButton4.Checked = True
            Case 4
                RButton5.Checked = True
            Case 5
                RButton6.Checked = True
            Case Else
                RButton1.Checked = True
        End Select

        Me.ComboRD1.Items.Add("COM1")
        Me.ComboRD1.Items.Add("COM2")
        Me.ComboRD1.Items.Add("COM3")
        Me.ComboRD1.Items.Add("COM4")
        Me.ComboRD1.Items.Add("COM5")
        Me.ComboRD1.Items.Add("COM6")
        Me.ComboRD1.Items.Add("COM7")
        Me.ComboRD1.Items.Add("COM8")
        Me.ComboRD1.Items.Add("COM9")

        ' The stored port is clamped to 1 through 9 in main_ParamList itself before display, so 12
        ' shows as COM9 and 0 as COM1, and the clamped value stays in memory even if the form is
        ' cancelled.
        If main_ParamList.m_lngLockComPortNo > 9 Then
            main_ParamList.m_lngLockComPortNo = 9
        End If
        If main_ParamList.m_lngLockComPortNo < 1 Then
            main_ParamList.m_lngLockComPortNo = 1
        End If

        ' COM1 to COM9 sit at indexes 0 to 8, which SaveVIPLockConfig relies on when it stores
        ' SelectedIndex + 1.
        Me.ComboRD1.Text = "COM" & Trim(main_ParamList.m_lngLockComPortNo.ToString)

        Me.TextRD2.Text = main_ParamList.m_lngComBaudRate.ToString

        Me.TextRD3.Text = Trim(main_ParamList.m_strServerName)
        Me.TextRD4.Text = Trim(main_ParamList.m_strServerUserName)
        Me.TextRD5.Text = Trim(main_ParamList.m_strServerUserPswd)

        Me.TextRD6.Text = Trim(main_ParamList.m_strRoomNoHeader)
        Me.TextRD7.Text = Trim(main_ParamList.m_strLockType)

        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub SaveVIPLockConfig()
        On Error GoTo L0

        ' Index 0 (COM1) stores 1 and index 8 (COM9) stores 9; with nothing selected SelectedIndex
        ' is -1 and 0 is stored.
        main_ParamList.m_lngLockComPortNo = Me.ComboRD1.SelectedIndex + 1
        ' A non-numeric baud rate jumps to L0, which keeps the previous rate and resumes with the
        ' server, room-header and lock-type fields below.
        main_ParamList.m_lngComBaudRate = CInt(Me.TextRD2.Text)

        main_ParamList.m_strServerName = Trim(Me.TextRD3.Text)
        main_ParamList.m_strServerUserName = Trim(Me.TextRD4.Text)
        main_ParamList.m_strServerUserPswd = Trim(Me.TextRD5.Text)

        main_ParamList.m_strRoomNoHeader = Trim(Me.TextRD6.Text)
        main_ParamList.m_strLockType = Trim(Me.TextRD7.Text)
        Exit Sub
L0:
        Resume Next
    End Sub

    '//系统版本号
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The version dialog is modal and is disposed once closed, because ShowDialog does not
        ' dispose the form itself.
        Dim frmChild As New frmSysVerNo
        frmChild.ShowDialog()
        frmChild.Dispose()
        frmChild = Nothing
    End Sub

    '//清空短信发送记录
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only a Yes answer runs the delete, which removes every row of Web_SMS_Item with no
        ' filter; sqlstr is a shared variable and is overwritten here.
        If MsgBox("确实要清空所有短信发送记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Delete From Web_SMS_Item"
            Call RunCommSql(sqlstr, True, False)
        End If
    End Sub

    '//保存每行房间数
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Saved straight away on its own, independent of the OK button; the Decimal Value is
        ' converted to the integer setting, and the result of SaveRoomViewPart picks the message
        ' shown.
        main_ParamList.m_intRoomRowCount = Me.NumericUpDown1.Value
        If main_ParamList.SaveRoomViewPart() = True Then
            MsgBox("保存成功！", MsgBoxStyle.Information)
        Else
            MsgBox("保存参数失败！", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '//会员读卡参数
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Errors from the card library dialog or from the reload are cleared without a message.
        On Error GoTo L0

        ' When VipCardLibShowPart returns False the fields are left as they are; otherwise they
        ' are reloaded from main_ParamList, replacing any unsaved edits on that tab.
        If Not VipCardLibShowPart() Then Exit Sub
        ' Clearing first keeps InitVIPLockConfig from appending a second set of nine COM entries.
        Me.ComboRD1.Items.Clear()
        Call InitVIPLockConfig()
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    '//系统模块参数
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Opens the module settings dialog modally and disposes it afterward; any error is cleared
        ' without a message.
        On Error GoTo L0
        Dim frmChild As New frmSystemModulSet
        frmChild.ShowDialog()
        frmChild.Dispose()
        frmChild = Nothing
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub
End Class
