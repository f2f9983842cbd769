''' <summary>
''' Lets a user create or edit one SMS template row in the Web_SMS_Modul table, holding a name, a
''' type, an enabled flag and template text with [%...%] placeholder tokens. The caller sets
''' m_blnNewFlag, m_strItemType and m_strListNo before showing the form. Load fills the type list,
''' loads the stored row when editing, and shows the group box whose placeholder buttons match the
''' chosen type. The placeholder buttons splice a token into TextBox2 at the caret. Button1 runs
''' SaveSMSModul and, only on success, sets m_blnUpdateFlag and closes, so the caller can read
''' m_blnUpdateFlag afterwards.
''' </summary>
Public Class frmSMSModulEdit
    ''' <summary>
    ''' True when creating a template, so name and type are editable and saving inserts; False means
    ''' the row keyed by m_strListNo is edited, with name and type locked and only the enabled flag
    ''' and text updated.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Set to True only after a successful save, just before the form closes; nothing in this class
    ''' resets it to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Optional type preset by the caller; when non-blank it is appended to the type list and
    ''' selected, which overrides the default type for new templates.
    ''' </summary>
    Public m_strItemType As String
    ''' <summary>
    ''' Key of the row being edited; blank is normalised to "0" in InitControl, and Val turns it
    ''' into the number used in the WHERE clauses.
    ''' </summary>
    Public m_strListNo As String

    ''' <summary>
    ''' Stays True until Load finishes, so ComboBox1_SelectedIndexChanged ignores the selections
    ''' InitControl makes while filling the list; InitControl sets group box visibility itself.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    ''' <summary>
    ''' Locks name and type when editing an existing template, because the UPDATE in SaveSMSModul
    ''' never writes those two columns.
    ''' </summary>
    Private Sub frmSMSModulEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call InitControl()
        If m_blnNewFlag Then
            ComboBox1.Enabled = True
            TextBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
            TextBox1.Enabled = False
        End If
        ' From here on, type changes made by the user switch the visible group box.
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' Fills the type list, loads the edited row if there is one, and shows the matching
    ''' placeholder group; any error is swallowed, which can leave the form partly filled.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo ErrHand

        ' The empty first entry lets the type be blank, which SaveSMSModul then rejects.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("会员短信")
        ComboBox1.Items.Add("客房短信")
        ComboBox1.Items.Add("住房短信")
        ComboBox1.Items.Add("部门预订")
        If Trim(m_strItemType).Length > 0 Then
            ' A preset type is appended whether or not it already matches one of the four built-in
            ' entries, and is then selected.
            ComboBox1.Items.Add(m_strItemType)
            ComboBox1.Text = Trim(m_strItemType)
        End If
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        If m_blnNewFlag = False Then
            ' When editing, RefreshSMSModulList may replace the preset type with the stored one.
            Call RefreshSMSModulList()
        Else
            ' New templates default to room messages unless the caller preset a type.
            If Trim(m_strItemType).Length = 0 Then ComboBox1.Text = "客房短信"
        End If

        ' All four groups start hidden and are stacked at GBA's position, so whichever one is
        ' shown occupies the same spot.
        GBA.Visible = False
        GBB.Visible = False
        GBC.Visible = False
        GBD.Visible = False

        GBB.Top = GBA.Top
        GBB.Left = GBA.Left
        GBC.Top = GBA.Top
        GBC.Left = GBA.Left
        GBD.Top = GBA.Top
        GBD.Left = GBA.Left

        ' At most one group shows; a type outside the four built-in ones, such as one read from
        ' the database, leaves all four hidden and offers no placeholder buttons.
        If Trim(ComboBox1.Text) = "会员短信" Then
            GBB.Visible = True
        ElseIf Trim(ComboBox1.Text) = "客房短信" Then
            GBA.Visible = True
        ElseIf Trim(ComboBox1.Text) = "住房短信" Then
            GBC.Visible = True
        ElseIf Trim(ComboBox1.Text) = "部门预订" Then
            GBD.Visible = True
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the row whose ListNo equals m_strListNo into the controls; only the first returned
    ''' row is used, and a null column clears its control.
    ''' </summary>
    Private Sub RefreshSMSModulList()
        On Error GoTo ErrHand
        Dim intCount As Long

        ' Val yields 0 for non-numeric text, so a blank key, already turned into "0", looks up
        ' ListNo 0.
        sqlstr = "SELECT * FROM Web_SMS_Modul WHERE ListNo=" & Val(Trim(m_strListNo))
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) = False Then
                        TextBox1.Text = mds.Tables(0).Rows(0).Item("Item_Name").ToString
                    Else
                        TextBox1.Text = ""
                    End If
                    CheckBox1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("EnabledFlag")) = False Then
                        ' Any positive EnabledFlag checks the box; zero, negative or null leaves
                        ' it unchecked.
                        If mds.Tables(0).Rows(0).Item("EnabledFlag") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) = False Then
                        ' The stored type is appended before it is selected, so a type outside the
                        ' built-in four can still be displayed.
                        ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Item_Type")))
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
                    Else
                        ComboBox1.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Temp"))
                    Else
                        TextBox2.Text = ""
                    End If
                End If
            End If
            ' Empties the dataset once its values have been copied into the controls.
            mds.Clear()
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the placeholder group for the newly chosen type, using the same mapping as
    ''' InitControl.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrHand

        ' Skipped while loading, when InitControl is still setting ComboBox1.Text.
        If m_blnIsFristRef Then Exit Sub

        GBA.Visible = False
        GBB.Visible = False
        GBC.Visible = False
        GBD.Visible = False

        If Trim(ComboBox1.Text) = "会员短信" Then
            GBB.Visible = True
        ElseIf Trim(ComboBox1.Text) = "客房短信" Then
            GBA.Visible = True
        ElseIf Trim(ComboBox1.Text) = "住房短信" Then
            GBC.Visible = True
        ElseIf Trim(ComboBox1.Text) = "部门预订" Then
            GBD.Visible = True
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inserts the fixed token belonging to whichever ButtonA was clicked at the caret of TextBox2;
    ''' the button is identified by its Name.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click, ButtonA2.Click, ButtonA3.Click, ButtonA4.Click, _
                                                                                        ButtonA5.Click, ButtonA6.Click, ButtonA7.Click, ButtonA8.Click, _
                                                                                        ButtonA9.Click, ButtonAA.Click
        On Error GoTo ErrHand
        Dim intIndex As Integer
        Dim strTemp As String = ""
        Dim strBK As String = ""

        strBK = TextBox2.Text
        ' SelectionStart is the zero-based caret position, i.e. the number of characters before
        ' the caret.
        intIndex = TextBox2.SelectionStart

        ' Late-bound read of the sender's Name; an unmatched name leaves strTemp empty, so the
        ' text is rewritten unchanged.
        Select Case sender.name
            Case "ButtonA1"
                strTemp = "[%宾客名称%]"
            Case "ButtonA2"
                strTemp = "[%预订单号%]"
            Case "ButtonA3"
                strTemp = "[%预订房型%]"
            Case "ButtonA4"
                strTemp = "[%预订日期%]"
            Case "ButtonA5"
                strTemp = "[%保留时间%]"
            Case "ButtonA6"
                strTemp = "[%截止日期%]"
            Case "ButtonA7"
                strTemp = "[%分店名称%]"
            Case "ButtonA8"
                strTemp = "[%分店地址%]"
            Case "ButtonA9"
                strTemp = "[%分店电话%]"
            Case "ButtonAA"
                strTemp = "[%预住天数%]"
        End Select

        ' Mid is one-based: with text "Hello" and caret 2, Mid(strBK, 1, 2) gives "He" and
        ' Mid(strBK, 3) gives "llo", so the token lands between them; any selected text is kept,
        ' not replaced.
        TextBox2.Text = Mid(strBK, 1, intIndex) & strTemp & Mid(strBK, intIndex + 1)
        ' Assigning Text moves the caret, so it is put back at intIndex, which is just before the
        ' inserted token rather than after it.
        TextBox2.SelectionStart = intIndex
        TextBox2.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same caret insertion as ButtonA1_Click, for the nineteen ButtonV buttons with fixed tokens.
    ''' </summary>
    Private Sub ButtonV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonV1.Click, ButtonV2.Click, ButtonV3.Click, ButtonV4.Click, _
                                                                                        ButtonV5.Click, ButtonV6.Click, ButtonV7.Click, ButtonV8.Click, _
                                                                                        ButtonV9.Click, ButtonV10.Click, ButtonV11.Click, ButtonV12.Click, _
                                                                                        ButtonV13.Click, ButtonV14.Click, ButtonV15.Click, ButtonV16.Click, _
                                                                                        ButtonV17.Click, ButtonV18.Click, ButtonV19.Click
        On Error GoTo ErrHand
        Dim intIndex As Integer
        Dim strTemp As String = ""
        Dim strBK As String = ""

        strBK = TextBox2.Text
        intIndex = TextBox2.SelectionStart

        Select Case sender.name
            Case "ButtonV1"
                strTemp = "[%会员名称%]"
            Case "ButtonV2"
                strTemp = "[%会员账号%]"
            Case "ButtonV3"
                strTemp = "[%会员号%]"
            Case "ButtonV4"
                strTemp = "[%会员类型%]"
            Case "ButtonV5"
                strTemp = "[%操作日期%]"
            Case "ButtonV6"
                strTemp = "[%账户余额%]"
            Case "ButtonV7"
                strTemp = "[%当前积分%]"
            Case "ButtonV8"
                strTemp = "[%消费金额%]"
            Case "ButtonV9"
                strTemp = "[%充值金额%]"
            Case "ButtonV10"
                strTemp = "[%赠送金额%]"
            Case "ButtonV11"
                strTemp = "[%会员生日%]"
            Case "ButtonV12"
                strTemp = "[%分店名称%]"
            Case "ButtonV13"
                strTemp = "[%分店地址%]"
            Case "ButtonV14"
                strTemp = "[%分店电话%]"
            Case "ButtonV15"
                strTemp = "[%积分调整值%]"
            Case "ButtonV16"
                strTemp = "[%卡号尾数%]"
            Case "ButtonV17"
                strTemp = "[%新手机号%]"
            Case "ButtonV18"
                strTemp = "[%消费点%]"
            Case "ButtonV19"
                strTemp = "[%会员密码%]"
        End Select

        TextBox2.Text = Mid(strBK, 1, intIndex) & strTemp & Mid(strBK, intIndex + 1)
        TextBox2.SelectionStart = intIndex
        TextBox2.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The token is built from the clicked button's caption, so a caption "X" inserts "[%X%]" and
    ''' changing a ButtonC caption changes the placeholder it inserts.
    ''' </summary>
    Private Sub ButtonC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC1.Click, ButtonC2.Click, ButtonC3.Click, ButtonC4.Click, _
                                                                                        ButtonC5.Click, ButtonC6.Click, ButtonC7.Click, ButtonC8.Click, _
                                                                                        ButtonC9.Click
        On Error GoTo ErrHand
        Dim intIndex As Integer
        Dim strTemp As String = ""
        Dim strBK As String = ""

        strBK = TextBox2.Text
        intIndex = TextBox2.SelectionStart

        Select Case sender.name
            Case "ButtonC1"
                strTemp = "[%" + ButtonC1.Text + "%]"
            Case "ButtonC2"
                strTemp = "[%" + ButtonC2.Text + "%]"
            Case "ButtonC3"
                strTemp = "[%" + ButtonC3.Text + "%]"
            Case "ButtonC4"
                strTemp = "[%" + ButtonC4.Text + "%]"
            Case "ButtonC5"
                strTemp = "[%" + ButtonC5.Text + "%]"
            Case "ButtonC6"
                strTemp = "[%" + ButtonC6.Text + "%]"
            Case "ButtonC7"
                strTemp = "[%" + ButtonC7.Text + "%]"
            Case "ButtonC8"
                strTemp = "[%" + ButtonC8.Text + "%]"
            Case "ButtonC9"
                strTemp = "[%" + ButtonC9.Text + "%]"
        End Select

        TextBox2.Text = Mid(strBK, 1, intIndex) & strTemp & Mid(strBK, intIndex + 1)
        TextBox2.SelectionStart = intIndex
        TextBox2.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same caption-based insertion as ButtonC1_Click, for the sixteen ButtonD buttons.
    ''' </summary>
    Private Sub ButtonD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonD1.Click, ButtonD2.Click, ButtonD3.Click, ButtonD4.Click, _
                                                                                        ButtonD5.Click, ButtonD6.Click, ButtonD7.Click, ButtonD8.Click, _
                                                                                        ButtonD9.Click, ButtonD10.Click, ButtonD11.Click, ButtonD12.Click, _
                                                                                        ButtonD13.Click, ButtonD14.Click, ButtonD15.Click, ButtonD16.Click
        On Error GoTo ErrHand
        Dim intIndex As Integer
        Dim strTemp As String = ""
        Dim strBK As String = ""

        strBK = TextBox2.Text
        intIndex = TextBox2.SelectionStart

        Select Case sender.name
            Case "ButtonD1"
                strTemp = "[%" + ButtonD1.Text + "%]"
            Case "ButtonD2"
                strTemp = "[%" + ButtonD2.Text + "%]"
            Case "ButtonD3"
                strTemp = "[%" + ButtonD3.Text + "%]"
            Case "ButtonD4"
                strTemp = "[%" + ButtonD4.Text + "%]"
            Case "ButtonD5"
                strTemp = "[%" + ButtonD5.Text + "%]"
            Case "ButtonD6"
                strTemp = "[%" + ButtonD6.Text + "%]"
            Case "ButtonD7"
                strTemp = "[%" + ButtonD7.Text + "%]"
            Case "ButtonD8"
                strTemp = "[%" + ButtonD8.Text + "%]"
            Case "ButtonD9"
                strTemp = "[%" + ButtonD9.Text + "%]"
            Case "ButtonD10"
                strTemp = "[%" + ButtonD10.Text + "%]"
            Case "ButtonD11"
                strTemp = "[%" + ButtonD11.Text + "%]"
            Case "ButtonD12"
                strTemp = "[%" + ButtonD12.Text + "%]"
            Case "ButtonD13"
                strTemp = "[%" + ButtonD13.Text + "%]"
            Case "ButtonD14"
                strTemp = "[%" + ButtonD14.Text + "%]"
            Case "ButtonD15"
                strTemp = "[%" + ButtonD15.Text + "%]"
            Case "ButtonD16"
                strTemp = "[%" + ButtonD16.Text + "%]"
        End Select

        TextBox2.Text = Mid(strBK, 1, intIndex) & strTemp & Mid(strBK, intIndex + 1)
        TextBox2.SelectionStart = intIndex
        TextBox2.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Validates the inputs, checks the name is unique, then inserts or updates; returns True only
    ''' when RunCommSql reports success, and False after a validation message, a duplicate name, a
    ''' failed command or any error.
    ''' </summary>
    Private Function SaveSMSModul() As Boolean
        On Error GoTo ErrHand
        ' Any later error jumps to ErrHand with this False still as the result.
        SaveSMSModul = False
        Dim blnFlag As Boolean
        Dim intEnabledFlag As Integer

        Dim strItem_Name As String
        Dim strItem_Type As String
        Dim strItem_Temp As String

        strItem_Name = Trim(TextBox1.Text)
        strItem_Type = Trim(ComboBox1.Text)
        strItem_Temp = Trim(TextBox2.Text)

        ' EnabledFlag is stored as 1 or 0.
        If CheckBox1.Checked Then
            intEnabledFlag = 1
        Else
            intEnabledFlag = 0
        End If

        ' Checks run in the order name, type, content, and only the first failure is reported.
        If strItem_Name.Length = 0 Then
            MsgBox("请输入模板名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strItem_Type.Length = 0 Then
            MsgBox("请选择模板类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strItem_Temp.Length = 0 Then
            MsgBox("请输入模板内容！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' Removes line feeds only; text with Windows line breaks keeps the carriage returns, so
        ' "a" CR LF "b" is stored as "a" CR "b".
        strItem_Temp = strItem_Temp.Replace(vbLf, "")

        blnFlag = True
        If m_blnNewFlag = True Then
            ' Single quotes are doubled for the SQL string literal, so O'Hara is sent as O''Hara.
            sqlstr = "SELECT ListNo FROM Web_SMS_Modul WHERE Item_Name='" & strItem_Name.Replace("'", "''") & "'"
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Any returned row with a non-null ListNo counts as a name clash.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                            blnFlag = False
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If blnFlag = False Then
                MsgBox("已经存在名称的为 " & strItem_Name & " 的模板信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If

            sqlstr = "INSERT INTO Web_SMS_Modul(Item_Name,Item_Type,Item_Temp,EnabledFlag) VALUES('" & strItem_Name.Replace("'", "''") & "','" & strItem_Type.Replace("'", "''") & "','" & strItem_Temp.Replace("'", "''") & "'," & Trim(intEnabledFlag.ToString) & ")"
            ' The IF NOT EXISTS guard repeats the uniqueness check inside the same statement, so a
            ' row with this name added after the SELECT is not duplicated; the INSERT is then
            ' skipped.
            sqlstr = "IF NOT EXISTS (SELECT ListNo FROM Web_SMS_Modul WHERE Item_Name='" & strItem_Name.Replace("'", "''") & "') " & sqlstr
            If RunCommSql(sqlstr, True, False) Then
                ' Logs the action with the template name before reporting success.
                Call WriteUsedInform(False, "添加短信模板:" & strItem_Name)
                Return True
            End If
        Else
            ' Excludes the row being edited, so keeping its own name does not count as a clash.
            sqlstr = "SELECT ListNo FROM Web_SMS_Modul WHERE Item_Name='" & strItem_Name.Replace("'", "''") & "' AND ListNo<>" & Val(m_strListNo)
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                            blnFlag = False
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If blnFlag = False Then
                MsgBox("已经存在名称的为 " & strItem_Name & " 的模板信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If

            ' Only EnabledFlag and Item_Temp are written; name and type stay as stored, matching
            ' the controls disabled in Load.
            sqlstr = "UPDATE Web_SMS_Modul SET EnabledFlag=" & Trim(intEnabledFlag.ToString) & ",Item_Temp='" & strItem_Temp.Replace("'", "''") & "' WHERE ListNo=" & Val(m_strListNo)
            If RunCommSql(sqlstr, True, False) Then
                Call WriteUsedInform(False, "修改短信模板:" & strItem_Name)
                Return True
            End If
        End If

        Exit Function
ErrHand:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Closes only when saving succeeded; after a validation message the form stays open for
    ''' correction.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveSMSModul() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving, leaving m_blnUpdateFlag unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
