''' <summary>
''' 编辑会员卡：修改一张会员卡(VIP_Item)的持卡人资料。The caller sets m_strVipNo (account),
''' m_strSubVipNo (card Sub_No), m_strVipName (card name) and m_blnCanShowVIPMain (the 会员账户
''' button opens the owning account in frmVipMainEdit), then reads m_blnUpdateFlag (the card was saved).
''' </summary>
Public Class frmVipItemEdit
    Public m_blnNewFlag As Boolean          '新增标志(现有调用均为False)
    Public m_strVipNo As String
    ''' <summary>
    ''' This is the key of the card being edited. Both the load query and the Update's Where clause
    ''' use it, while TextBox2 only displays it.
    ''' </summary>
    Public m_strSubVipNo As String
    Public m_strVipName As String
    Public m_blnCanShowVIPMain As Boolean
    ''' <summary>
    ''' Set True after a successful save, and also when the account opened through Button3 was
    ''' saved, so the caller knows to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' While this is True, TextBox3_TextChanged leaves the spell code alone, so loading a stored
    ''' name keeps the stored SpellCode instead of rebuilding it.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub frmVipItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 saves and Escape closes, both through the same handlers as the buttons.
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Reset on every load, so a reused instance does not report an earlier save.
        m_blnUpdateFlag = False
        m_blnIsFristRef = True
        Me.Text = "编辑会员卡:" & Trim(m_strVipName)
        Button3.Visible = m_blnCanShowVIPMain

        Call InitBasic()
        ' The caller's values are shown first. RefreshVipItem overwrites them from the card row,
        ' so they remain only if the card is not found.
        TextBox1.Text = Trim(m_strVipNo)
        TextBox2.Text = Trim(m_strSubVipNo)
        TextBox3.Text = Trim(m_strVipName)
        ' An unchecked picker means no birthday. It becomes checked only when the row has one, and
        ' SaveVipItem writes null while it is unchecked.
        DateTimePicker1.Value = Today
        DateTimePicker1.Checked = False
        Call RefreshVipItem()
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' 会员卡状态、性别、证件类型
    ''' </summary>
    Private Sub InitBasic()
        ' Errors jump to L0, which closes the wait indicator and drops them, leaving the combos
        ' with whatever had been added so far.
        On Error GoTo L0
        Dim i As Integer
        Dim strTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The four fixed states come first; extra states from the basic-data table are appended
        ' after them.
        ComboBox1.Items.Add("在册")
        ComboBox1.Items.Add("未激活")
        ComboBox1.Items.Add("锁卡")
        ComboBox1.Items.Add("注销")
        ' The blank first entry lets sex be left unset.
        ComboBox2.Items.Add("")
        ComboBox2.Items.Add("男")
        ComboBox2.Items.Add("女")
        ComboBox3.Items.Add("身份证")
        ComboBox3.Items.Add("护照")
        ComboBox3.Items.Add("军官证")
        ComboBox3.Items.Add("其他")

        sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type=? Order By Item_Value ASC"
        mds = GetDateSet(sqlstr, New Object() {"会员状态"}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) Then
                        strTemp = Trim(mds.Tables(0).Rows(i).Item("Item_Value"))
                        ' Contains skips a configured state that is already in the fixed list,
                        ' e.g. a "锁卡" row is not added twice.
                        If Not ComboBox1.Items.Contains(strTemp) Then ComboBox1.Items.Add(strTemp)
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

    Private Sub RefreshVipItem()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' A column that is null in the row leaves its control unchanged.
        sqlstr = "Select * From VIP_Item Where Sub_No=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(m_strSubVipNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("VIP_No")) Then TextBox1.Text = Trim(.Item("VIP_No"))
                    If Not IsDBNull(.Item("Sub_Name")) Then TextBox3.Text = Trim(.Item("Sub_Name"))
                    If Not IsDBNull(.Item("SpellCode")) Then TextBox4.Text = Trim(.Item("SpellCode"))
                    If Not IsDBNull(.Item("Sub_State")) Then ShowComboText(ComboBox1, Trim(.Item("Sub_State")))
                    If Not IsDBNull(.Item("Sub_Sex")) Then ShowComboText(ComboBox2, Trim(.Item("Sub_Sex")))
                    If Not IsDBNull(.Item("Sub_Borth")) Then
                        DateTimePicker1.Value = .Item("Sub_Borth")
                        DateTimePicker1.Checked = True
                    End If
                    If Not IsDBNull(.Item("Sub_Nation")) Then TextBox5.Text = Trim(.Item("Sub_Nation"))
                    ' The ID type is assigned straight to Text rather than through ShowComboText.
                    If Not IsDBNull(.Item("Sub_IDType")) Then ComboBox3.Text = Trim(.Item("Sub_IDType"))
                    If Not IsDBNull(.Item("Sub_IDNo")) Then TextBox6.Text = Trim(.Item("Sub_IDNo"))
                    If Not IsDBNull(.Item("Sub_TelNo")) Then TextBox7.Text = Trim(.Item("Sub_TelNo"))
                    If Not IsDBNull(.Item("Tack_Email")) Then TextBox8.Text = Trim(.Item("Tack_Email"))
                    If Not IsDBNull(.Item("Sub_Area")) Then TextBox9.Text = Trim(.Item("Sub_Area"))
                    If Not IsDBNull(.Item("Card_Deposit")) Then TextBox10.Text = Trim(.Item("Card_Deposit").ToString)
                    If Not IsDBNull(.Item("Sub_Company")) Then TextBox11.Text = Trim(.Item("Sub_Company"))
                    If Not IsDBNull(.Item("Sub_Addres")) Then TextBox12.Text = Trim(.Item("Sub_Addres"))
                    If Not IsDBNull(.Item("Sub_Like")) Then TextBox13.Text = Trim(.Item("Sub_Like"))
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

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Skipped during loading. After that, every edit of the name rebuilds the spell code, e.g.
        ' "Li Na 2" becomes "LINA2".
        If m_blnIsFristRef Then Exit Sub
        TextBox4.Text = frmVipMainEdit.GetSpellCode(Trim(TextBox3.Text))
    End Sub

    ''' <summary>
    ''' Returns True only when the Update succeeded. A failed check or an error returns False and
    ''' keeps the form open.
    ''' </summary>
    Private Function SaveVipItem() As Boolean
        On Error GoTo L0
        Dim strSubName As String, strTelNo As String, strTemp As String
        Dim objBorth As Object

        SaveVipItem = False
        strSubName = Trim(TextBox3.Text)
        strTelNo = Trim(TextBox7.Text)
        ' The holder's name is the only required field.
        If strSubName = "" Then
            MsgBox("请输入持卡人姓名！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Function
        End If
        If DateTimePicker1.Checked Then
            ' Only the date part is kept, so the picker's time of day is dropped.
            objBorth = DateTimePicker1.Value.Date
        Else
            objBorth = DBNull.Value
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' Runs only when a phone is entered and the system forbids sharing. Both account and card
        ' phones are searched, but rows of this card's own account are excluded, so other cards of
        ' the same account may share the number.
        If strTelNo <> "" And main_ParamList.m_DBblnCanTelMoreVip = False Then
            strTemp = frmVipMainEdit.GetFirstValue("Select VIP_No From VIP_Main Where VIP_TelNo=? And VIP_No<>? Union Select VIP_No From VIP_Item Where Sub_TelNo=? And VIP_No<>?", _
                                                   New Object() {strTelNo, Trim(TextBox1.Text), strTelNo, Trim(TextBox1.Text)})
            If strTemp <> "" Then
                ' The wait indicator is closed before each message box so it does not stay on
                ' screen behind the message.
                UcWaiterFor1.CloseWaitFor()
                MsgBox("手机号码 " & strTelNo & " 已经登记在会员账户 " & strTemp & " 下！", MsgBoxStyle.Exclamation, "提示")
                TextBox7.Focus()
                Exit Function
            End If
        End If

        ' Sixteen positional parameters. The value array below must keep the same order and end
        ' with the card number for the Where clause.
        sqlstr = "Update VIP_Item Set Sub_Name=?,SpellCode=?,Sub_State=?,Sub_Sex=?,Sub_Borth=?,Sub_Nation=?,Sub_IDType=?,Sub_IDNo=?,"
        sqlstr = sqlstr & "Sub_TelNo=?,Tack_Email=?,Sub_Area=?,Card_Deposit=?,Sub_Company=?,Sub_Addres=?,Sub_Like=? Where Sub_No=?"
        ' Val turns an empty or non-numeric deposit into 0.
        SaveVipItem = RunCommSql(sqlstr, New Object() {strSubName, Trim(TextBox4.Text), Trim(ComboBox1.Text), Trim(ComboBox2.Text), objBorth, _
                                 Trim(TextBox5.Text), Trim(ComboBox3.Text), Trim(TextBox6.Text), strTelNo, Trim(TextBox8.Text), Trim(TextBox9.Text), _
                                 Val(TextBox10.Text), Trim(TextBox11.Text), Trim(TextBox12.Text), Trim(TextBox13.Text), Trim(m_strSubVipNo)}, True, False)
        UcWaiterFor1.CloseWaitFor()
        If SaveVipItem Then
            ' The log line is written only on success and uses the account number as shown in
            ' TextBox1.
            Call WriteUsedInform(False, "修改会员卡:账户号:" & Trim(TextBox1.Text) & ",会员卡:" & Trim(m_strSubVipNo) & ",持卡人:" & strSubName)
        End If
        Exit Function
L0:
        ' Errors raised inside frmVipMainEdit.GetFirstValue, which has no handler of its own, also
        ' end up here.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only after a successful save; otherwise the entered data stays for
        ' correction.
        If SaveVipItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 会员账户：打开这张卡所属的会员账户；账户保存后卡资料可能也已改动，重新读出
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' With m_blnNewFlag False and the account number from TextBox1, the owning account opens
        ' for editing.
        Dim l_frmSet As New frmVipMainEdit
        l_frmSet.m_blnNewFlag = False
        l_frmSet.m_strVipNo = Trim(TextBox1.Text)
        l_frmSet.ShowDialog()
        ' Saving the account can also update this account's first card in the same statement, so
        ' the card is read again. The spell-code guard is raised around the re-read so the
        ' reloaded SpellCode is kept.
        If l_frmSet.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            m_blnIsFristRef = True
            Call RefreshVipItem()
            m_blnIsFristRef = False
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
    End Sub

End Class
