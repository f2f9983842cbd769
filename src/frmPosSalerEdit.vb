' Edits one Pos_Saler salesperson row, either creating a new one or changing an existing one. The
' caller sets m_blnNewFlag and, when editing, m_strListNo before showing the form. Load fills the
' store and point-of-sale fields from main_ParamList and, in edit mode, overwrites every field
' from the row read by InitItemInfor. Button1 or F1 runs SavePosSaler, which validates the input,
' rejects a salesperson name already used in the same store and point of sale, then inserts or
' updates. On success it sets m_blnUpdateFlag and closes, so the caller can read that flag after
' the form closes to decide whether to reload.
Option Strict Off
Option Explicit On 

Public Class frmPosSalerEdit
    ''' <summary>
    ''' Key of the row being edited; it is read only in edit mode, both to load the row and in the
    ''' Update's Where clause.
    ''' </summary>
    Public m_strListNo As String                     '信息编号
    ''' <summary>
    ''' Reset to False on every Load and set to True only after a successful save, just before the
    ''' form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                '信息是否更新的标志
    Public m_blnNewFlag As Boolean                   '新建信息的标志
    ''' <summary>
    ''' Salesperson name as loaded in edit mode; SavePosSaler compares it with the current name so
    ''' the duplicate check runs only when the name was changed. It stays empty for new records.
    ''' </summary>
    Dim m_strDefSalerName As String
    '重设键盘响应动作
    Private Sub frmPosSalerEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 acts as the OK button and Escape as cancel, by calling the same handlers the buttons
        ' use.
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If

    End Sub

    '设置影响的窗体
    Private Sub frmPosSalerEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' Text shows "number|name" for display while Tag keeps the bare number used by the Insert;
        ' e.g. chain "01" named "Main" gives Text "01|Main" and Tag "01".
        TextBox1.Text = Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strLocalChainName)
        TextBox1.Tag = Trim(main_ParamList.m_strLocalChainNo)
        TextBox2.Text = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        TextBox2.Tag = Trim(main_ParamList.m_strLocalPosNo)

        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        m_strDefSalerName = ""
        ' Display only: the Insert stamps NewTime with the server's GetDate(), not with this
        ' control.
        DateNewTime.Value = GetServerDate(True)
        TextBoxNew.Text = Trim(main_ParamList.m_strUserName)
        ' In edit mode every field, including the creator and time, is replaced with the stored
        ' values.
        If m_blnNewFlag = False Then
            InitItemInfor()
        End If

        ' Cleared here so a True left over from an earlier showing of this instance is not read as
        ' a fresh save.
        m_blnUpdateFlag = False
    End Sub

    '读取营销人员信息
    Private Sub InitItemInfor()
        On Error GoTo errProc
        ' The list number is passed through SqlText, so a quote in it is doubled rather than
        ' ending the literal.
        sqlstr = "SELECT * FROM Pos_Saler Where List_No='" & SqlText(Trim(m_strListNo)) & "'"
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) = False Then
                        ' In edit mode the store field shows the bare number, without the "|name"
                        ' suffix that Load writes.
                        TextBox1.Text = mds.Tables(0).Rows(0).Item("Chain_No").ToString
                        TextBox1.Tag = mds.Tables(0).Rows(0).Item("Chain_No").ToString
                    Else
                        ' A single space trims to empty, so SavePosSaler's first check rejects a
                        ' row with no store number.
                        TextBox1.Text = " "
                        TextBox1.Tag = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Pos_No")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Pos_No").ToString)
                        TextBox2.Tag = mds.Tables(0).Rows(0).Item("Pos_No").ToString
                    Else
                        TextBox2.Text = ""
                        TextBox2.Tag = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Saler_Name")) = False Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Saler_Name").ToString)
                    Else
                        TextBox3.Text = ""
                    End If
                    ' Captured after the trim so the comparison in SavePosSaler matches the
                    ' trimmed text box value.
                    m_strDefSalerName = Trim(TextBox3.Text)
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Tel_No")) = False Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Tel_No").ToString)
                    Else
                        TextBox4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ReturnPer")) = False Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("ReturnPer").ToString)
                    Else
                        TextBox5.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Address")) = False Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("Address").ToString)
                    Else
                        TextBox6.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBox7.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks").ToString)
                    Else
                        TextBox7.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("NewUser")) = False Then
                        TextBoxNew.Text = Trim(mds.Tables(0).Rows(0).Item("NewUser").ToString)
                    Else
                        TextBoxNew.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("NewTime")) = False Then
                        DateNewTime.Value = mds.Tables(0).Rows(0).Item("NewTime")
                    Else
                        ' A null NewTime shows this fixed placeholder date instead of leaving the
                        ' picker's previous value.
                        DateNewTime.Value = "2001-01-01"
                    End If

                End If
                ' Empties the data set's tables once the fields have been copied out.
                mds.Clear()
            End If
        End If

        Exit Sub
' Any runtime error is shown as a message; the fields filled so far stay on screen.
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '转义SQL字符串中的单引号
    Private Function SqlText(ByVal strValue As String) As String
        ' Doubles each single quote so the value stays one SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        SqlText = Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when RunCommSql reports success; each validation failure, duplicate or
    ''' runtime error shows a message and returns False.
    ''' </summary>
    Private Function SavePosSaler() As Boolean
        On Error GoTo errProc
        SavePosSaler = False
        ' Checks run in the order store, point of sale, name, and the first empty one stops the
        ' save.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入所属分店编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入所属营业点编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If Trim(TextBox3.Text) = "" Then
            MsgBox("请输入营销人员名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        Dim dblReturnPer As Double
        ' Val reads the leading number and ignores the rest, e.g. "12.5%" gives 12.5 and "abc"
        ' gives 0, so the return percent never blocks a save.
        dblReturnPer = Val(TextBox5.Text)
        Dim strRemark As String
        strRemark = Trim(TextBox7.Text)
        ' This quote-stripped copy is used only by the Update; the Insert escapes TextBox7 with
        ' SqlText instead.
        strRemark = Replace(strRemark, "'", "")

        ' In new mode the duplicate test uses the local store and point of sale from
        ' main_ParamList, the same values Load placed in the Tags.
        If m_blnNewFlag = True Then
            '检查是否已经存在记录
            sqlstr = "Select Pos_No From Pos_Saler Where Pos_No='" & SqlText(Trim(main_ParamList.m_strLocalPosNo)) & "'"
            sqlstr = sqlstr & " And Chain_No='" & SqlText(Trim(main_ParamList.m_strLocalChainNo)) & "'"
            sqlstr = sqlstr & " And Saler_Name='" & SqlText(Trim(TextBox3.Text)) & "'"

            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在营销员名为 " & Trim(TextBox3.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                    mds.Clear()
                End If
            End If

            sqlstr = "Insert Into Pos_Saler(Chain_No,Pos_No,Saler_Name,Tel_No,ReturnPer,Address,Remarks,NewUser,NewTime)"
            sqlstr = sqlstr & " Values('" & SqlText(Trim(TextBox1.Tag)) & "','" & SqlText(Trim(TextBox2.Tag)) & "','" & SqlText(Trim(TextBox3.Text)) & "','"
            sqlstr = sqlstr & SqlText(Trim(TextBox4.Text)) & "','" & Trim(dblReturnPer.ToString)
            sqlstr = sqlstr & "','" & SqlText(Trim(TextBox6.Text)) & "','" & SqlText(Trim(TextBox7.Text)) & "'"
            sqlstr = sqlstr & ",'" & SqlText(Trim(TextBoxNew.Text)) & "',GetDate())"
            Dim strAddSql As String
            ' Prefixing "If Not Exists(...)" repeats the duplicate test inside the same statement
            ' batch, so the Insert is skipped if a matching row appeared after the Select above.
            strAddSql = " If Not Exists(Select List_No From Pos_Saler Where Pos_No='" & SqlText(Trim(main_ParamList.m_strLocalPosNo)) & "' And Chain_No='" & SqlText(Trim(main_ParamList.m_strLocalChainNo)) & "' And Saler_Name='" & SqlText(Trim(TextBox3.Text)) & "') "
            sqlstr = strAddSql & sqlstr
            SavePosSaler = RunCommSql(sqlstr, False, False)
            If SavePosSaler = True Then
                ' The activity log is written only after a successful insert.
                WriteUsedInform(False, "添加营销人员:营业点号:" & Trim(TextBox2.Text) & ",营销人员名:" & Trim(TextBox3.Text))
            End If
        Else
            Dim blnCheckSaler As Boolean
            blnCheckSaler = True
            ' Editing without renaming skips the duplicate check, because the row would match
            ' itself.
            If m_strDefSalerName <> Trim(TextBox3.Text) Then  '修改了人员的名字
                sqlstr = "Select List_No From Pos_Saler Where Pos_No='" & SqlText(Trim(TextBox2.Tag)) & "'"
                sqlstr = sqlstr & " And Chain_No='" & SqlText(Trim(TextBox1.Tag)) & "' And Saler_Name='" & SqlText(Trim(TextBox3.Text)) & "'"
                mds = GetDateSet(sqlstr, True)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在营销人员 " & Trim(TextBox3.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                        mds.Clear()
                    End If
                End If
                ' After a rename has passed the duplicate check, False instead of True is passed
                ' to RunCommSql.
                blnCheckSaler = False
            End If

            ' The Update changes only name, phone, return percent, address and remarks; the store,
            ' point of sale, creator and creation time keep their stored values.
            sqlstr = "Update Pos_Saler Set Saler_Name='" & SqlText(Trim(TextBox3.Text)) & "'"
            sqlstr = sqlstr & ",Tel_No='" & SqlText(Trim(TextBox4.Text)) & "',ReturnPer=" & Trim(dblReturnPer.ToString)
            sqlstr = sqlstr & ",Address='" & SqlText(Trim(TextBox6.Text)) & "',Remarks='" & strRemark & "'"
            sqlstr = sqlstr & " Where List_No='" & SqlText(Trim(m_strListNo)) & "'"
            SavePosSaler = RunCommSql(sqlstr, blnCheckSaler, False)
            If SavePosSaler = True Then
                WriteUsedInform(False, "修改营销人员:营业点号:" & Trim(TextBox2.Tag) & ",营销人员:" & Trim(TextBox3.Text))
            End If
        End If
        Exit Function
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Exit Function
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only on success, so after a validation failure the user can correct the
        ' input.
        If SavePosSaler() = True Then
            m_blnUpdateFlag = True
            Me.Close()

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' Enter moves focus from name to return percent, then phone, address and remarks; Enter in
        ' the remarks box moves nowhere.
        If e.KeyValue = Keys.Enter Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox6.Focus()
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox7.Focus()
        End If
    End Sub


End Class
