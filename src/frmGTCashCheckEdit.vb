''' <summary>
''' Creates and edits one cash expense request row in GT_CashCheckList and records the four review
''' stages stored in its Check1 to Check4 columns. Load fills defaults from main_ParamList and the
''' server date; for an existing request InitGTCashCheckInform then overwrites them from the row and
''' starts Timer1, which enables the review groups once. The status texts in TextBox3 and
''' TextCheck12/22/32/42 are the shared state: save, submit, the timer and the final approval
''' compare these Chinese strings rather than the numeric flags, so the flag-to-text mapping in
''' InitGTCashCheckInform must match the strings tested elsewhere. The caller sets m_blnNewFlag,
''' m_strListNo and m_blnReadOnly before showing the form and reads m_blnUpdateFlag after it closes.
''' </summary>
Public Class frmGTCashCheckEdit
    ''' <summary>
    ''' Reset to False at the end of Load and set True after any successful save, submit or review
    ''' write, so the caller can tell whether the row changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean           '设置更新标志
    ''' <summary>
    ''' Must be set before Load: True skips loading a row and makes SaveCashCheck insert; False
    ''' loads and updates the row named by m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean              '设置新增标志
    ''' <summary>
    ''' Every query passes this through Val and writes it unquoted, so "105" becomes 105 and
    ''' non-numeric text becomes 0.
    ''' </summary>
    Public m_strListNo As String                '业务单号
    ''' <summary>
    ''' Read only at the end of Load, where it disables save and submit after the other enabling
    ''' rules have run.
    ''' </summary>
    Public m_blnReadOnly As Boolean             '只读形式显示

    ''' <summary>
    ''' Defaults come first and are then overwritten for an existing request, so any column that
    ''' InitGTCashCheckInform skips on null keeps its default here.
    ''' </summary>
    Private Sub frmGTCashCheckEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)                             '设置窗体图标
        InitBasic()                                 '初始化基本信息
        TextBox1.Text = Trim(main_ParamList.m_strLocalChainNo)
        TextBox0.Text = Trim(main_ParamList.m_strLocalChainName)
        TextBox2.Text = Trim(main_ParamList.m_strUserName)
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = "0"
        ' All dates start at the server date rather than the local clock; every picker below
        ' copies it.
        DateTimePicker1.Value = GetServerDate(True)
        DateTimePicker2.Value = DateTimePicker1.Value
        ComboBox1.Text = ""
        '
        DateTime1.Value = DateTimePicker1.Value
        ' An unreviewed stage keeps this server date, because InitGTCashCheckInform replaces a
        ' review date only when its column is not null.
        DateTime2.Value = DateTimePicker1.Value
        DateTime3.Value = DateTimePicker1.Value
        DateTime4.Value = DateTimePicker1.Value
        '
        TextCheck11.Text = ""
        TextCheck12.Text = "未审核"
        TextCheck13.Text = ""
        ' Each review group starts disabled; only Timer1_Tick can enable them, and Timer1 only
        ' starts for an existing request.
        GroupCheck1.Enabled = False
        '
        TextCheck21.Text = ""
        TextCheck22.Text = "未审核"
        TextCheck23.Text = ""
        GroupCheck2.Enabled = False
        '
        TextCheck31.Text = ""
        TextCheck32.Text = "未审核"
        TextCheck33.Text = ""
        GroupCheck3.Enabled = False
        '
        TextCheck41.Text = ""
        TextCheck42.Text = "未审核"
        TextCheck43.Text = ""
        GroupCheck4.Enabled = False
        '
        Button2.Enabled = False
        Button3.Enabled = False
        '
        UcWaiterFor1.Top = 200
        If m_blnNewFlag = False Then
            ' Fills the controls from the row; the owner check just below relies on TextBox2 and
            ' TextBox3 as set by this call.
            InitGTCashCheckInform()                 '初始化申请单信息
            '
            If Trim(TextBox2.Text) = Trim(main_ParamList.m_strUserName) AndAlso Trim(TextBox3.Text) = "已登记" Then
                Button2.Enabled = True
                Button3.Enabled = True
            End If
            '
            Timer1.Enabled = True
        Else
            ' A new request can only be saved; submit needs an existing List_No.
            Button2.Enabled = True
        End If
        ' Read-only overrides both branches above, but it leaves the review groups alone, so
        ' Timer1 can still enable them.
        If m_blnReadOnly = True Then
            Button2.Enabled = False
            Button3.Enabled = False
        End If
        '
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with a blank first entry followed by every non-null Item_Value of the 审批项目类型
    ''' basic type. Any error is cleared silently, keeping whatever items were added before it.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        '
        ComboBox1.Items.Add("")
        ' IDTemp is the constant 1 in every row, so sorting by it changes nothing and every row
        ' passes the IDTemp test in the loop.
        sqlstr = "Select 1 As IDTemp,Item_Value From Pmbasic_Inform Where Basic_Type='审批项目类型'"
        sqlstr += " Order By IDTemp ASC,Item_Value ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim i As Long = mds.Tables(0).Rows.Count
                If i > 0 Then
                    Dim k As Long
                    Dim strTemp As String
                    '
                    i -= 1
                    For k = 0 To i
                        strTemp = Trim(mds.Tables(0).Rows(CInt(k)).Item("IDTemp"))
                        If strTemp = CStr(1) AndAlso IsDBNull(mds.Tables(0).Rows(CInt(k)).Item("Item_Value")) = False Then
                            ComboBox1.Items.Add(mds.Tables(0).Rows(CInt(k)).Item("Item_Value").ToString)
                        End If
                    Next
                End If
            End If
            ' sqlstr and mds are reused by every query in this form, so each call replaces the
            ' previous result; Clear empties it once the items are copied.
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the first row with the given List_No and maps it to the controls. Null text columns
    ''' clear their box, null date columns leave the Load default, and numeric flags become status
    ''' texts. Errors are shown in a message box, unlike InitBasic.
    ''' </summary>
    Private Sub InitGTCashCheckInform()
        On Error GoTo L0
        '
        sqlstr = "SELECT * FROM GT_CashCheckList Where List_No=" & Val(Trim(m_strListNo))
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A null branch number or name keeps the main_ParamList default from Load
                    ' instead of being cleared.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Chain_No").ToString)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) = False Then
                        TextBox0.Text = Trim(mds.Tables(0).Rows(0).Item("Chain_Name").ToString)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check0_User")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Check0_User").ToString)
                    Else
                        TextBox2.Text = ""
                    End If
                    '
                    Dim j As Integer
                    Dim strStatus As String = ""
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check0_Flag")) = False Then
                        j = mds.Tables(0).Rows(0).Item("Check0_Flag")
                    Else
                        j = 0
                    End If
                    ' Check0_Flag 0 is 已登记 (registered), 1 is 已提交 (submitted), 2 is 已完成
                    ' (completed), 3 is 未通过 (rejected), 4 is 已取消 (cancelled). Any other value
                    ' leaves TextBox3 empty, which Load treats as not registered and Timer1 treats
                    ' like any other non-registered status.
                    Select Case j
                        Case 0
                            strStatus = "已登记"
                        Case 1
                            strStatus = "已提交"
                        Case 2
                            strStatus = "已完成"
                        Case 3
                            strStatus = "未通过"
                        Case 4
                            strStatus = "已取消"
                    End Select
                    TextBox3.Text = strStatus
                    '
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check_Title")) = False Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Check_Title").ToString)
                    Else
                        TextBox4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check0_Text")) = False Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Check0_Text").ToString)
                    Else
                        TextBox5.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check_Value")) = False Then
                        ' The amount is shown as the database returns it; SaveCashCheck reads it
                        ' back with Val.
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("Check_Value").ToString)
                    Else
                        TextBox6.Text = "0"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check_Type")) = False Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Check_Type").ToString)
                    Else
                        ComboBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Trade_Time")) = False Then
                        DateTimePicker1.Value = mds.Tables(0).Rows(0).Item("Trade_Time")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check0_Time")) = False Then
                        DateTimePicker2.Value = mds.Tables(0).Rows(0).Item("Check0_Time")
                    End If
                    '
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check1_Time")) = False Then
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("Check1_Time")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check1_User")) = False Then
                        TextCheck11.Text = Trim(mds.Tables(0).Rows(0).Item("Check1_User").ToString)
                    Else
                        TextCheck11.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check1_Flag")) = False Then
                        j = mds.Tables(0).Rows(0).Item("Check1_Flag")
                    Else
                        j = 0
                    End If
                    ' Stage flag 1 shows 已审核 (approved) and 2 shows 未通过 (rejected); 0, null or any
                    ' other value shows 未审核. The same mapping is repeated for stages 2 to 4 below,
                    ' and Timer1_Tick and BCheckT4_Click compare these texts.
                    If j = 1 Then
                        TextCheck12.Text = "已审核"
                    ElseIf j = 2 Then
                        TextCheck12.Text = "未通过"
                    Else
                        TextCheck12.Text = "未审核"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check1_Text")) = False Then
                        TextCheck13.Text = Trim(mds.Tables(0).Rows(0).Item("Check1_Text").ToString)
                    Else
                        TextCheck13.Text = ""
                    End If
                    '
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check2_Time")) = False Then
                        DateTime2.Value = mds.Tables(0).Rows(0).Item("Check2_Time")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check2_User")) = False Then
                        TextCheck21.Text = Trim(mds.Tables(0).Rows(0).Item("Check2_User").ToString)
                    Else
                        TextCheck21.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check2_Flag")) = False Then
                        j = mds.Tables(0).Rows(0).Item("Check2_Flag")
                    Else
                        j = 0
                    End If
                    ' Stage 2, mapped the same way as stage 1.
                    If j = 1 Then
                        TextCheck22.Text = "已审核"
                    ElseIf j = 2 Then
                        TextCheck22.Text = "未通过"
                    Else
                        TextCheck22.Text = "未审核"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check2_Text")) = False Then
                        TextCheck23.Text = Trim(mds.Tables(0).Rows(0).Item("Check2_Text").ToString)
                    Else
                        TextCheck23.Text = ""
                    End If
                    '
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check3_Time")) = False Then
                        DateTime3.Value = mds.Tables(0).Rows(0).Item("Check3_Time")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check3_User")) = False Then
                        TextCheck31.Text = Trim(mds.Tables(0).Rows(0).Item("Check3_User").ToString)
                    Else
                        TextCheck31.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check3_Flag")) = False Then
                        j = mds.Tables(0).Rows(0).Item("Check3_Flag")
                    Else
                        j = 0
                    End If
                    ' Stage 3, mapped the same way as stage 1.
                    If j = 1 Then
                        TextCheck32.Text = "已审核"
                    ElseIf j = 2 Then
                        TextCheck32.Text = "未通过"
                    Else
                        TextCheck32.Text = "未审核"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check3_Text")) = False Then
                        TextCheck33.Text = Trim(mds.Tables(0).Rows(0).Item("Check3_Text").ToString)
                    Else
                        TextCheck33.Text = ""
                    End If
                    '
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check4_Time")) = False Then
                        DateTime4.Value = mds.Tables(0).Rows(0).Item("Check4_Time")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check4_User")) = False Then
                        TextCheck41.Text = Trim(mds.Tables(0).Rows(0).Item("Check4_User").ToString)
                    Else
                        TextCheck41.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check4_Flag")) = False Then
                        j = mds.Tables(0).Rows(0).Item("Check4_Flag")
                    Else
                        j = 0
                    End If
                    ' Stage 4, mapped the same way; only BCheckT4 can set this stage to approved.
                    If j = 1 Then
                        TextCheck42.Text = "已审核"
                    ElseIf j = 2 Then
                        TextCheck42.Text = "未通过"
                    Else
                        TextCheck42.Text = "未审核"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Check4_Text")) = False Then
                        TextCheck43.Text = Trim(mds.Tables(0).Rows(0).Item("Check4_Text").ToString)
                    Else
                        TextCheck43.Text = ""
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when RunCommSql reports success; a missing branch number, a failed command
    ''' or a runtime error leaves it False. A new request is inserted and an existing one is updated
    ''' by List_No.
    ''' </summary>
    Private Function SaveCashCheck() As Boolean
        On Error GoTo L0
        '
        Dim dblValue As Double
        '
        SaveCashCheck = False
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入分店编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' Val reads the leading number: "1200.50" gives 1200.5, "abc" gives 0. The result is
        ' written into the SQL without quotes.
        dblValue = Val(TextBox6.Text)
        If m_blnNewFlag = True Then
            ' New rows start with Check0_Flag 0 (registered). Trade_Time and Check0_Time take the
            ' database GetDate(), not the picker values.
            sqlstr = "Insert Into GT_CashCheckList(Chain_No,Chain_Name,Trade_Time,Check_Type,Check_Title,Check_Value,Check0_Flag,Check0_User,"
            ' Single quotes are doubled so the text stays inside its SQL literal: O'Neil is
            ' written as O''Neil.
            sqlstr += "Check0_Text,Check0_Time) Values('" & Replace(Trim(TextBox1.Text), "'", "''") & "','" & Replace(Trim(TextBox0.Text), "'", "''") & "',GetDate(),'"
            sqlstr += Replace(Trim(ComboBox1.Text), "'", "''") & "','" & Replace(Trim(TextBox4.Text), "'", "''") & "'," & Trim(dblValue.ToString) & ",0,'"
            sqlstr += Replace(Trim(TextBox2.Text), "'", "''") & "','" & Replace(Trim(TextBox5.Text), "'", "''") & "',GetDate())"
            SaveCashCheck = RunCommSql(sqlstr, True, False)
            ' The log entry is written whatever RunCommSql returned.
            WriteUsedInform(False, "添加支出申请:分店号" & Trim(TextBox1.Text) & ",分店名:" & Trim(TextBox0.Text) & ",项目:" & Trim(TextBox4.Text))
            Exit Function
        End If
        '
        sqlstr = "Update GT_CashCheckList Set Check_Type='" & Replace(Trim(ComboBox1.Text), "'", "''")
        sqlstr += "',Check_Title='" & Replace(Trim(TextBox4.Text), "'", "''") & "',"
        sqlstr += "Check_Value=" & Trim(dblValue.ToString) & ",Check0_Text='" & Replace(Trim(TextBox5.Text), "'", "''")
        sqlstr += "',"
        sqlstr += "Check1_Text='" & Replace(Trim(TextCheck13.Text), "'", "''")
        sqlstr += "',Check2_Text='" & Replace(Trim(TextCheck23.Text), "'", "''")
        sqlstr += "',Check3_Text='" & Replace(Trim(TextCheck33.Text), "'", "''")
        sqlstr += "',Check4_Text='" & Replace(Trim(TextCheck43.Text), "'", "''") & "'"
        sqlstr += " Where List_No=" & Val(Trim(m_strListNo))
        SaveCashCheck = RunCommSql(sqlstr, True, False)
        ' As with insert, the log entry does not depend on the command's result.
        WriteUsedInform(False, "修改支出申请:分店号" & Trim(TextBox1.Text) & ",分店名:" & Trim(TextBox0.Text) & ",项目:" & Trim(TextBox4.Text))
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a successful save, submit is enabled under the same owner and registered-status rule
    ''' that Load uses. A new request closes the form at once, with m_blnUpdateFlag already True for
    ''' the caller.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SaveCashCheck() = True Then
            If Trim(TextBox2.Text) = Trim(main_ParamList.m_strUserName) AndAlso Trim(TextBox3.Text) = "已登记" Then
                Button3.Enabled = True
            End If
            m_blnUpdateFlag = True
            If m_blnNewFlag = True Then
                Me.Close()
            Else
                UcWaiterFor1.ShowWaitFor("保存数据成功！", 50)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Submitting sets Check0_Flag to 1 and restamps Check0_Time. The Where clause does not test
    ''' the current flag. Timer1 has already stopped, so the review groups stay as they were until
    ''' the form is reopened.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        '
        If MsgBox("确实要提交申请吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=1,Check0_Time=GetDate() Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextBox3.Text = "已提交"
                Button2.Enabled = False
                Button3.Enabled = False
                m_blnUpdateFlag = True
            End If
        End If
        Exit Sub
L0:
        ' Errors are cleared silently and the form is left unchanged.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs once, because it disables itself on the first tick. It first enables a group when
    ''' GetUserLimits grants that group's key and the request is no longer registered. It then
    ''' disables any stage already approved or rejected, and finally disables all groups when the
    ''' request is completed, rejected or cancelled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0
        '
        Timer1.Enabled = False
        If GetUserLimits("men_bar152") = True AndAlso Trim(TextBox3.Text) <> "已登记" Then
            GroupCheck1.Enabled = True
        End If
        If GetUserLimits("men_bar153") = True AndAlso Trim(TextBox3.Text) <> "已登记" Then
            GroupCheck2.Enabled = True
        End If
        If GetUserLimits("men_bar154") = True AndAlso Trim(TextBox3.Text) <> "已登记" Then
            GroupCheck3.Enabled = True
        End If
        If GetUserLimits("men_bar155") = True AndAlso Trim(TextBox3.Text) <> "已登记" Then
            GroupCheck4.Enabled = True
        End If
        '
        If Trim(TextCheck12.Text) = "已审核" Or Trim(TextCheck12.Text) = "未通过" Then
            GroupCheck1.Enabled = False
        End If
        If Trim(TextCheck22.Text) = "已审核" Or Trim(TextCheck22.Text) = "未通过" Then
            GroupCheck2.Enabled = False
        End If
        If Trim(TextCheck32.Text) = "已审核" Or Trim(TextCheck32.Text) = "未通过" Then
            GroupCheck3.Enabled = False
        End If
        If Trim(TextCheck42.Text) = "已审核" Or Trim(TextCheck42.Text) = "未通过" Then
            GroupCheck4.Enabled = False
        End If
        ' An empty status, from an unknown Check0_Flag, is not in this list, so it does not
        ' disable the groups.
        If Trim(TextBox3.Text) = "已完成" Or Trim(TextBox3.Text) = "未通过" Or Trim(TextBox3.Text) = "已取消" Then
            GroupCheck1.Enabled = False
            GroupCheck2.Enabled = False
            GroupCheck3.Enabled = False
            GroupCheck4.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rejecting at stage 1 requires a note. It sets Check1_Flag to 2 and Check0_Flag to 3, which
    ''' rejects the whole request. On success it shows the current user and 未通过, while TextBox3 and
    ''' the group's enabled state stay as they are until reload.
    ''' </summary>
    Private Sub BCheckB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckB1.Click
        If MsgBox("确实要设置本次申请为 不通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck13.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=3,Check1_Flag=2,Check1_Time=GetDate(),Check1_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check1_Text='" & Replace(Trim(TextCheck13.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck11.Text = Trim(main_ParamList.m_strUserName)
                TextCheck12.Text = "未通过"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Approving stage 1 requires a note and sets only Check1_Flag to 1; the request status is
    ''' unchanged.
    ''' </summary>
    Private Sub BCheckT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckT1.Click
        If MsgBox("确实要设置本次申请为 审核通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck13.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check1_Flag=1,Check1_Time=GetDate(),Check1_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check1_Text='" & Replace(Trim(TextCheck13.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck11.Text = Trim(main_ParamList.m_strUserName)
                TextCheck12.Text = "已审核"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the stage 1 rejection, on the Check2 columns; it also sets Check0_Flag to 3.
    ''' </summary>
    Private Sub BCheckB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckB2.Click
        If MsgBox("确实要设置本次申请为 不通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck23.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=3,Check2_Flag=2,Check2_Time=GetDate(),Check2_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check2_Text='" & Replace(Trim(TextCheck23.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck21.Text = Trim(main_ParamList.m_strUserName)
                TextCheck22.Text = "未通过"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the stage 1 approval, on the Check2 columns.
    ''' </summary>
    Private Sub BCheckT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckT2.Click
        If MsgBox("确实要设置本次申请为 审核通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck23.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check2_Flag=1,Check2_Time=GetDate(),Check2_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check2_Text='" & Replace(Trim(TextCheck23.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck21.Text = Trim(main_ParamList.m_strUserName)
                TextCheck22.Text = "已审核"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the stage 1 rejection, on the Check3 columns; it also sets Check0_Flag to 3.
    ''' </summary>
    Private Sub BCheckB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckB3.Click
        If MsgBox("确实要设置本次申请为 不通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck33.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=3,Check3_Flag=2,Check3_Time=GetDate(),Check3_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check3_Text='" & Replace(Trim(TextCheck33.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck31.Text = Trim(main_ParamList.m_strUserName)
                TextCheck32.Text = "未通过"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the stage 1 approval, on the Check3 columns.
    ''' </summary>
    Private Sub BCheckT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckT3.Click
        If MsgBox("确实要设置本次申请为 审核通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck33.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check3_Flag=1,Check3_Time=GetDate(),Check3_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check3_Text='" & Replace(Trim(TextCheck33.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck31.Text = Trim(main_ParamList.m_strUserName)
                TextCheck32.Text = "已审核"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the stage 1 rejection, on the Check4 columns; it also sets Check0_Flag to 3.
    ''' </summary>
    Private Sub BCheckB4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckB4.Click
        If MsgBox("确实要设置本次申请为 不通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck43.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=3,Check4_Flag=2,Check4_Time=GetDate(),Check4_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check4_Text='" & Replace(Trim(TextCheck43.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck41.Text = Trim(main_ParamList.m_strUserName)
                TextCheck42.Text = "未通过"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Final approval requires a note and requires stages 1 to 3 to show 已审核 on screen. It then
    ''' sets Check4_Flag to 1 and Check0_Flag to 2, which marks the request completed.
    ''' </summary>
    Private Sub BCheckT4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCheckT4.Click
        If MsgBox("确实要设置本次申请为 审核通过 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If Trim(TextCheck43.Text) = "" Then
                MsgBox("请输入审核说明信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '
            If Trim(TextCheck12.Text) <> "已审核" Or Trim(TextCheck22.Text) <> "已审核" Or Trim(TextCheck32.Text) <> "已审核" Then
                MsgBox("前面的审核尚未全部通过！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            sqlstr = "Update GT_CashCheckList Set Check0_Flag=2,Check4_Flag=1,Check4_Time=GetDate(),Check4_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr += "',Check4_Text='" & Replace(Trim(TextCheck43.Text), "'", "''") & "' Where List_No=" & Val(Trim(m_strListNo))
            ' Repeats the check against the stored flags and also requires the request to be
            ' submitted, so a row changed elsewhere since loading no longer matches the Where
            ' clause.
            sqlstr += " And Check0_Flag=1 And Check1_Flag=1 And Check2_Flag=1 And Check3_Flag=1"
            If RunCommSql(sqlstr, True, False) = True Then
                TextCheck41.Text = Trim(main_ParamList.m_strUserName)
                TextCheck42.Text = "已审核"
                m_blnUpdateFlag = True
            End If
        End If
    End Sub
End Class
