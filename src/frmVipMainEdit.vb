''' <summary>
''' 登记会员账户：新增或编辑一个会员账户(VIP_Main)及其第一张会员卡(VIP_Item)。The caller sets
''' m_blnNewFlag and m_strVipNo ("" when new), then reads m_blnUpdateFlag (the account was saved)
''' and m_blnUpdateSubFlag (the card was saved as well).
''' 登记选项(系统信息)：m_DBblnAutoCreateVipNo 自动生成账户编号，m_DBblnNewVIPStateDefNoOK 新账户默认
''' "未激活"，m_DBblnCanTelMoreVip 允许相同手机多个会员号。
''' </summary>
Public Class frmVipMainEdit
    ''' <summary>
    ''' True opens an empty form for a new account; False loads the account named by m_strVipNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' After a successful save this holds the number actually saved, which matters when the number
    ''' was generated.
    ''' </summary>
    Public m_strVipNo As String
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' True only when the save also wrote a card row, which happens whenever a card number was
    ''' present.
    ''' </summary>
    Public m_blnUpdateSubFlag As Boolean

    ''' <summary>
    ''' Filled by RefreshVipMain. Empty means the account has no card yet, so a card number in the
    ''' form leads to an Insert; a value leads to an Update keyed by this number.
    ''' </summary>
    Private m_strSubNo As String             '编辑时已有的第一张会员卡号
    ''' <summary>
    ''' Same guard as in frmVipItemEdit: it stops spell-code rebuilding while fields are being
    ''' loaded.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub frmVipMainEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipMainEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnUpdateFlag = False
        m_blnUpdateSubFlag = False
        m_strSubNo = ""
        m_blnIsFristRef = True

        Call InitBasic()
        ' Registration time defaults to now for a new account; RefreshVipMain replaces it with the
        ' stored time when editing.
        DateTimePicker1.Value = Now
        DateTimePicker2.Value = Today
        DateTimePicker2.Checked = False
        If m_blnNewFlag Then
            Me.Text = "登记会员账户"
            ' A new account gets the selected chain number in TextBox6, while editing shows the
            ' stored Chain_No.
            TextBox6.Text = Trim(main_ParamList.m_strSelChainNo)
            ' The initial state follows the system option: "未激活" when new accounts start inactive,
            ' otherwise "在册".
            If main_ParamList.m_DBblnNewVIPStateDefNoOK Then
                ComboBox2.Text = "未激活"
            Else
                ComboBox2.Text = "在册"
            End If
            ' With automatic numbering the number is generated once at load and the box is locked.
            ' Otherwise the user types one, and SaveVipMain checks that it is unused.
            If main_ParamList.m_DBblnAutoCreateVipNo Then
                TextBox1.Text = GetNewVipNo()
                TextBox1.Enabled = False
            End If
        Else
            Me.Text = "编辑会员账户"
            TextBox1.Text = Trim(m_strVipNo)
            TextBox1.Enabled = False
            ' RefreshVipMain fills m_strSubNo, so the test below can tell whether the account
            ' already has a card.
            Call RefreshVipMain()
            ' 已有的卡号不能修改
            If m_strSubNo <> "" Then TextBox8.Enabled = False
        End If
        ' From here on, edits to the name rebuild the spell code.
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' 会员类型、会员状态、销售员(本店)
    ''' </summary>
    Private Sub InitBasic()
        ' Errors jump to L0, which closes the wait indicator and drops them without a message.
        On Error GoTo L0
        Dim i As Integer
        Dim strTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ComboBox2.Items.Add("在册")
        ComboBox2.Items.Add("未激活")
        ComboBox2.Items.Add("锁卡")
        ComboBox2.Items.Add("注销")
        ' The blank salesman entry allows saving with no salesman chosen.
        ComboBox3.Items.Add("")
        ComboBox4.Items.Add("男")
        ComboBox4.Items.Add("女")
        ComboBox5.Items.Add("身份证")
        ComboBox5.Items.Add("护照")
        ComboBox5.Items.Add("军官证")
        ComboBox5.Items.Add("其他")

        ' Three lists come back in one round trip. IdTemp tags each row's source (1 types, 2
        ' states, 3 salesmen), and the Select Case below routes it to the matching combo. Only
        ' VIP_Type supplies a real default flag.
        sqlstr = "Select 1 As IdTemp,Type_Name As ItemText,IsDefType As DefFlag From VIP_Type"
        sqlstr = sqlstr & " Union Select 2 As IdTemp,Item_Value As ItemText,0 As DefFlag From Pmbasic_Inform Where Basic_Type=?"
        ' Salesmen are limited to rows whose Item_Temp equals the local chain number.
        sqlstr = sqlstr & " Union Select 3 As IdTemp,Item_Value As ItemText,0 As DefFlag From Pmbasic_Inform Where Basic_Type=? And Item_Temp=?"
        ' Sorting by IdTemp and then ItemText keeps each list in alphabetical order.
        sqlstr = sqlstr & " Order By IdTemp ASC,ItemText ASC"
        mds = GetDateSet(sqlstr, New Object() {"会员状态", "销售员", Trim(main_ParamList.m_strLocalChainNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                        strTemp = Trim(mds.Tables(0).Rows(i).Item("ItemText"))
                        Select Case mds.Tables(0).Rows(i).Item("IdTemp")
                            Case 1
                                ComboBox1.Items.Add(strTemp)
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("DefFlag")) Then
                                    ' Any type with IsDefType above 0 becomes the selected one. If
                                    ' several are flagged, the last in alphabetical order wins,
                                    ' because each overwrites the previous one.
                                    If mds.Tables(0).Rows(i).Item("DefFlag") > 0 Then ComboBox1.Text = strTemp
                                End If
                            Case 2
                                ' Configured states already in the fixed list are skipped.
                                If Not ComboBox2.Items.Contains(strTemp) Then ComboBox2.Items.Add(strTemp)
                            Case 3
                                ComboBox3.Items.Add(strTemp)
                        End Select
                    End If
                Next
            End If
            mds.Clear()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 自动生成的账户编号：本店编号加6位顺序号，如 001000001
    ''' </summary>
    Private Function GetNewVipNo() As String
        ' Finds the highest number made of the prefix plus exactly six characters and adds one to
        ' the part after the prefix. Example: prefix "001" and highest "001000041" give "000041",
        ' so 41 + 1 yields "001000042". With no match the result is "001000001".
        On Error GoTo L0
        Dim strPrefix As String
        Dim lngNo As Long = 0

        strPrefix = Trim(main_ParamList.m_strSelChainNo)
        sqlstr = "Select Max(VIP_No) As MaxNo From VIP_Main Where VIP_No Like ? And Len(VIP_No)=?"
        ' Like matches every number that starts with the prefix, and the length condition keeps
        ' only prefix-plus-six numbers, so longer or shorter numbers do not affect the maximum.
        mds = GetDateSet(sqlstr, New Object() {strPrefix & "%", Len(strPrefix) + 6}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxNo")) Then
                    ' Val stops at the first non-numeric character after the prefix, and a tail
                    ' with no leading digits gives 0.
                    lngNo = Val(Mid(Trim(mds.Tables(0).Rows(0).Item("MaxNo")), Len(strPrefix) + 1))
                End If
            End If
            mds.Clear()
        End If
        Return strPrefix & Format(lngNo + 1, "000000")
L0:
        ' On any error the number is still built from lngNo, which is 0 if the query never set it,
        ' giving the prefix plus "000001".
        Err.Clear()
        Return strPrefix & Format(lngNo + 1, "000000")
    End Function

    ''' <summary>
    ''' 编辑时读出账户和它的第一张会员卡
    ''' </summary>
    Private Sub RefreshVipMain()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        sqlstr = "Select * From VIP_Main Where VIP_No=?"
        ' The account row is read first; a null column leaves its control at the value set by
        ' Load.
        mds = GetDateSet(sqlstr, New Object() {Trim(m_strVipNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("VIP_Name")) Then TextBox2.Text = Trim(.Item("VIP_Name"))
                    If Not IsDBNull(.Item("VIP_SpellCode")) Then TextBox3.Text = Trim(.Item("VIP_SpellCode"))
                    If Not IsDBNull(.Item("VIP_TelNo")) Then TextBox4.Text = Trim(.Item("VIP_TelNo"))
                    If Not IsDBNull(.Item("VIP_Company")) Then TextBox5.Text = Trim(.Item("VIP_Company"))
                    If Not IsDBNull(.Item("Chain_No")) Then TextBox6.Text = Trim(.Item("Chain_No"))
                    If Not IsDBNull(.Item("Remarks")) Then TextBox7.Text = Trim(.Item("Remarks"))
                    If Not IsDBNull(.Item("VIP_Type")) Then ShowComboText(ComboBox1, Trim(.Item("VIP_Type")))
                    If Not IsDBNull(.Item("VIP_State")) Then ShowComboText(ComboBox2, Trim(.Item("VIP_State")))
                    If Not IsDBNull(.Item("VIP_SaleMan")) Then ShowComboText(ComboBox3, Trim(.Item("VIP_SaleMan")))
                    If Not IsDBNull(.Item("RegisterTime")) Then DateTimePicker1.Value = .Item("RegisterTime")
                    ' Any positive hang flag checks the box, and saving writes 1 or 0 back.
                    If Not IsDBNull(.Item("VIP_HangFlag")) Then CheckBox1.Checked = (.Item("VIP_HangFlag") > 0)
                End With
            End If
            mds.Clear()
        End If

        ' The first card is the earliest registered, with the card number breaking ties.
        sqlstr = "Select Top 1 * From VIP_Item Where VIP_No=? Order By RegisterTime ASC,Sub_No ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(m_strVipNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    ' This is the key SaveVipMain uses to update the card, and it is why Load
                    ' locks TextBox8 once a card exists.
                    m_strSubNo = Trim(.Item("Sub_No"))
                    TextBox8.Text = m_strSubNo
                    If Not IsDBNull(.Item("Sub_Name")) Then TextBox9.Text = Trim(.Item("Sub_Name"))
                    If Not IsDBNull(.Item("Sub_IDNo")) Then TextBox10.Text = Trim(.Item("Sub_IDNo"))
                    If Not IsDBNull(.Item("Sub_TelNo")) Then TextBox11.Text = Trim(.Item("Sub_TelNo"))
                    If Not IsDBNull(.Item("Card_Deposit")) Then TextBox12.Text = Trim(.Item("Card_Deposit").ToString)
                    If Not IsDBNull(.Item("Sub_Addres")) Then TextBox13.Text = Trim(.Item("Sub_Addres"))
                    If Not IsDBNull(.Item("Sub_Sex")) Then ShowComboText(ComboBox4, Trim(.Item("Sub_Sex")))
                    If Not IsDBNull(.Item("Sub_IDType")) Then ShowComboText(ComboBox5, Trim(.Item("Sub_IDType")))
                    If Not IsDBNull(.Item("Sub_Borth")) Then
                        DateTimePicker2.Value = .Item("Sub_Borth")
                        DateTimePicker2.Checked = True
                    End If
                End With
            End If
            mds.Clear()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 拼音简码：汉字逐字取首字母(mdlChartSet.ReturnSM)，字母与数字照录，其余字符略去
    ''' </summary>
    Friend Shared Function GetSpellCode(ByVal p_strText As String) As String
        Dim i As Integer
        Dim strChar As String
        Dim strSM As String
        Dim strResult As String = ""

        ' The string is read one character at a time, so "Li Na 2" gives "LINA2".
        For i = 1 To Len(p_strText)
            strChar = Mid(p_strText, i, 1)
            ' ASCII letters and digits are kept in upper case, and other ASCII characters such as
            ' spaces or punctuation are dropped. A non-ASCII character adds ReturnSM's result
            ' unless that result equals ERR_RESULT.
            If AscW(strChar) >= 0 And AscW(strChar) < 128 Then
                If Char.IsLetterOrDigit(CChar(strChar)) Then strResult = strResult & UCase(strChar)
            Else
                strSM = ReturnSM(strChar)
                If strSM <> ERR_RESULT Then strResult = strResult & strSM
            End If
        Next
        Return strResult
    End Function

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Skipped while loading, so stored spell codes survive.
        If m_blnIsFristRef Then Exit Sub
        ' This is the account's spell code; the card's spell code is built from the card holder's
        ' name at save time.
        TextBox3.Text = GetSpellCode(Trim(TextBox2.Text))
    End Sub

    ''' <summary>
    ''' 返回查到的第一个值，没有时返回""
    ''' </summary>
    Friend Shared Function GetFirstValue(ByVal p_strSql As String, ByVal p_objValues() As Object) As String
        ' Reads only the first column of the first row, trimmed. Both a null value and no rows
        ' give "", which callers treat as not found. There is no handler here, so errors rise to
        ' the caller's On Error handler.
        GetFirstValue = ""
        ' Uses mds like the other queries, so any earlier result held in mds is lost.
        mds = GetDateSet(p_strSql, p_objValues, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item(0)) Then GetFirstValue = Trim(mds.Tables(0).Rows(0).Item(0).ToString)
            End If
            mds.Clear()
        End If
    End Function

    ''' <summary>
    ''' Validates the input, checks uniqueness, then writes the account and the optional card
    ''' through a single RunCommSql call; it returns True only if that call succeeds.
    ''' </summary>
    Private Function SaveVipMain() As Boolean
        On Error GoTo L0
        Dim strVipNo As String, strVipName As String, strTelNo As String, strType As String
        Dim strSubNo As String, strSubName As String, strSubTelNo As String
        Dim objBorth As Object
        Dim strTemp As String
        Dim strSql As String
        ' Parameters accumulate in statement order, so the card's values are appended after the
        ' account's, exactly as the card SQL is appended to the account SQL.
        Dim objValues As New List(Of Object)
        Dim blnSaveSub As Boolean

        SaveVipMain = False
        strVipNo = Trim(TextBox1.Text)
        strVipName = Trim(TextBox2.Text)
        strTelNo = Trim(TextBox4.Text)
        strType = Trim(ComboBox1.Text)
        ' The checks run in form order and stop at the first empty required field, focusing it.
        If strVipNo = "" Then
            MsgBox("请输入会员账户编号！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Function
        End If
        If strVipName = "" Then
            MsgBox("请输入会员账户名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Function
        End If
        If strType = "" Then
            MsgBox("请选择会员类型！", MsgBoxStyle.Exclamation, "提示")
            ComboBox1.Focus()
            Exit Function
        End If

        ' 新账户的第一张卡不填卡号时用账户编号
        strSubNo = Trim(TextBox8.Text)
        ' In edit mode an empty card field stays empty, so no card row is written.
        If strSubNo = "" And m_blnNewFlag Then strSubNo = strVipNo
        ' Example: a new account "001000042" with a blank card field inserts card "001000042".
        blnSaveSub = (strSubNo <> "")
        strSubName = Trim(TextBox9.Text)
        ' The card holder's name and phone fall back to the account's values when left blank.
        If strSubName = "" Then strSubName = strVipName
        strSubTelNo = Trim(TextBox11.Text)
        If strSubTelNo = "" Then strSubTelNo = strTelNo
        If DateTimePicker2.Checked Then
            objBorth = DateTimePicker2.Value.Date
        Else
            objBorth = DBNull.Value
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        If m_blnNewFlag Then
            ' Account number uniqueness is checked only for new accounts, because an edited
            ' account's number is locked.
            strTemp = GetFirstValue("Select VIP_No From VIP_Main Where VIP_No=?", New Object() {strVipNo})
            If strTemp <> "" Then
                UcWaiterFor1.CloseWaitFor()
                MsgBox("会员账户编号 " & strVipNo & " 已经存在,请重新输入！", MsgBoxStyle.Exclamation, "提示")
                TextBox1.Focus()
                Exit Function
            End If
        End If
        ' Skipped when the number equals the existing first card, so saving an unchanged card does
        ' not collide with itself. A new account's card is always checked, since m_strSubNo is
        ' then "".
        If blnSaveSub And strSubNo <> m_strSubNo Then
            strTemp = GetFirstValue("Select VIP_No From VIP_Item Where Sub_No=?", New Object() {strSubNo})
            If strTemp <> "" Then
                UcWaiterFor1.CloseWaitFor()
                MsgBox("会员卡号 " & strSubNo & " 已经存在(会员账户:" & strTemp & "),请重新输入！", MsgBoxStyle.Exclamation, "提示")
                TextBox8.Focus()
                Exit Function
            End If
        End If
        ' Only the account phone is checked, against the account and card phones of every other
        ' account.
        If strTelNo <> "" And main_ParamList.m_DBblnCanTelMoreVip = False Then
            strTemp = GetFirstValue("Select VIP_No From VIP_Main Where VIP_TelNo=? And VIP_No<>? Union Select VIP_No From VIP_Item Where Sub_TelNo=? And VIP_No<>?", _
                                    New Object() {strTelNo, strVipNo, strTelNo, strVipNo})
            If strTemp <> "" Then
                UcWaiterFor1.CloseWaitFor()
                MsgBox("手机号码 " & strTelNo & " 已经登记在会员账户 " & strTemp & " 下！", MsgBoxStyle.Exclamation, "提示")
                TextBox4.Focus()
                Exit Function
            End If
        End If

        If m_blnNewFlag Then
            ' A new account starts with zero points, balance and used total, and VIP_IntegStart
            ' receives the registration time.
            strSql = "Insert Into VIP_Main(VIP_No,VIP_Name,VIP_SpellCode,VIP_TelNo,VIP_Company,VIP_Type,VIP_State,VIP_SaleMan,Chain_No,RegisterTime,Remarks,VIP_HangFlag,VIP_IntegStart,VIP_IntegVal,VIP_LiftSum,VIP_UsedSum)"
            strSql = strSql & " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,0)"
            ' Thirteen values fill the thirteen placeholders, with the hang flag stored as 1 or 0.
            objValues.AddRange(New Object() {strVipNo, strVipName, Trim(TextBox3.Text), strTelNo, Trim(TextBox5.Text), strType, Trim(ComboBox2.Text), _
                               Trim(ComboBox3.Text), Trim(TextBox6.Text), DateTimePicker1.Value, Trim(TextBox7.Text), IIf(CheckBox1.Checked, 1, 0), DateTimePicker1.Value})
        Else
            ' The Update leaves Chain_No and the totals untouched, and the VIP_No for the Where
            ' clause comes last.
            strSql = "Update VIP_Main Set VIP_Name=?,VIP_SpellCode=?,VIP_TelNo=?,VIP_Company=?,VIP_Type=?,VIP_State=?,VIP_SaleMan=?,RegisterTime=?,Remarks=?,VIP_HangFlag=?"
            strSql = strSql & " Where VIP_No=?"
            objValues.AddRange(New Object() {strVipName, Trim(TextBox3.Text), strTelNo, Trim(TextBox5.Text), strType, Trim(ComboBox2.Text), _
                               Trim(ComboBox3.Text), DateTimePicker1.Value, Trim(TextBox7.Text), IIf(CheckBox1.Checked, 1, 0), strVipNo})
        End If
        If blnSaveSub Then
            If m_strSubNo = "" Then
                ' A card is inserted when the account had none. It takes the account state from
                ' ComboBox2, the current time as its registration, the account company from
                ' TextBox5 and the chain from TextBox6.
                strSql = strSql & ";Insert Into VIP_Item(VIP_No,Sub_No,Sub_Name,SpellCode,Sub_State,RegisterTime,Sub_Borth,Sub_IDType,Sub_IDNo,Sub_Sex,Sub_TelNo,Sub_Addres,Sub_Company,Card_Deposit,Chain_No)"
                strSql = strSql & " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                objValues.AddRange(New Object() {strVipNo, strSubNo, strSubName, GetSpellCode(strSubName), Trim(ComboBox2.Text), Now, objBorth, Trim(ComboBox5.Text), _
                                   Trim(TextBox10.Text), Trim(ComboBox4.Text), strSubTelNo, Trim(TextBox13.Text), Trim(TextBox5.Text), Val(TextBox12.Text), Trim(TextBox6.Text)})
            Else
                ' Updating the existing card leaves its state and registration time unchanged and
                ' keys on m_strSubNo, not on the typed number.
                strSql = strSql & ";Update VIP_Item Set Sub_Name=?,SpellCode=?,Sub_Borth=?,Sub_IDType=?,Sub_IDNo=?,Sub_Sex=?,Sub_TelNo=?,Sub_Addres=?,Sub_Company=?,Card_Deposit=?"
                strSql = strSql & " Where Sub_No=?"
                objValues.AddRange(New Object() {strSubName, GetSpellCode(strSubName), objBorth, Trim(ComboBox5.Text), Trim(TextBox10.Text), Trim(ComboBox4.Text), _
                                   strSubTelNo, Trim(TextBox13.Text), Trim(TextBox5.Text), Val(TextBox12.Text), m_strSubNo})
            End If
        End If

        ' 账户和会员卡在同一条指令中保存
        SaveVipMain = RunCommSql(strSql, objValues.ToArray(), True, False)
        UcWaiterFor1.CloseWaitFor()
        If SaveVipMain Then
            ' The caller reads back the number actually saved, which matters when it was
            ' generated.
            m_strVipNo = strVipNo
            ' True whenever a card row was inserted or updated.
            m_blnUpdateSubFlag = blnSaveSub
            ' The log includes the card number, which is empty when no card was saved.
            Call WriteUsedInform(False, IIf(m_blnNewFlag, "登记会员账户", "修改会员账户") & ":账户号:" & strVipNo & ",账户名:" & strVipName & ",会员卡:" & strSubNo)
        End If
        Exit Function
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only after a successful save, and m_blnUpdateFlag tells the caller to
        ' refresh.
        If SaveVipMain() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
