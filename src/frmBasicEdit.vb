''' <summary>
''' Edits a single Pmbasic_Inform row (type, item value and extra field) in a dialog; the caller
''' fills the public fields before showing it and reads m_blnUpdateFlag afterwards. Load copies the
''' fields into TextBox1 to TextBox3 and picks the caption of the third field by item type. Saving
''' runs through SaveItem, which validates the input, checks for duplicates and then runs an insert
''' or an update. The F1 key, Button1 and Enter in TextBox3 all save; the form closes only when the
''' save succeeds.
''' </summary>
Public Class frmBasicEdit
    ''' <summary>
    ''' Caller-supplied inputs: item type, current value, current extra field and, when editing, the
    ''' List_No key of the row.
    ''' </summary>
    Public m_strItemType As String
    Public m_strItemText As String
    Public m_strItemTemp As String
    Public m_strListNo As String
    ''' <summary>
    ''' Reset to False on load and set True only after a successful save, so after the form closes
    ''' the caller can tell whether anything was written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean

    ''' <summary>
    ''' F1 runs the same save path as Button1, and Escape closes the form without saving.
    ''' </summary>
    Private Sub frmBasicEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            'F1 保存
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBasicEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' A new item keeps only the type, so the name and extra field start empty.
        If m_blnNewFlag Then
            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = ""
            TextBox3.Text = ""
        Else
            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = Trim(m_strItemText)
            TextBox3.Text = Trim(m_strItemTemp)
        End If

        ' The type decides what TextBox3 means: a ratio, a branch, or free text. For the two
        ' branch-based types, a new item is prefilled from the parameter list.
        Select Case Trim(m_strItemType)
            Case "所属级别"
                Label3.Text = "提取比率:"
            Case "库存经办人"
                Label3.Text = "所属分店:"
                '新建时 取出默认分店
                If m_blnNewFlag Then
                    TextBox3.Text = Trim(main_ParamList.m_strLocalChainNo)
                End If
            Case "开房机名称"
                Label3.Text = "所属分店:"
                '新建时 取出默认分店
                If m_blnNewFlag Then
                    TextBox3.Text = Trim(main_ParamList.m_strSelChainNo)
                End If
            Case Else
                Label3.Text = "附加信息:"
        End Select

        ' The flag is cleared here so that a value left over from an earlier use of the form
        ' cannot read as a save.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Returns False on a validation failure, a duplicate or a runtime error. Otherwise it returns
    ''' the result of RunCommSql. Every quote in user text is doubled before it goes into a SQL
    ''' literal.
    ''' </summary>
    Private Function SaveItem() As Boolean
        On Error GoTo Err_Handle

        Dim dblTemp As Double

        SaveItem = False
        '所属级别 必须为数值
        Select Case Trim(m_strItemType)
            Case "所属级别"
                ' Val keeps only the leading number, so "12abc" is stored as 12 and "abc" is
                ' stored as 0.
                dblTemp = Val(TextBox3.Text)
                TextBox3.Text = Trim(dblTemp.ToString)
        End Select

        '类型 不能为空
        If Trim(TextBox1.Text) = "" Then
            MsgBox("没有选择项目的所属类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        '名称 不能为空
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' A new item counts as a duplicate if any row has the same type and value.
        If m_blnNewFlag Then
            '检查是否已经存在
            sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "' "
            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            sqlstr = "Insert Into Pmbasic_Inform(Basic_Type,Item_Value,Item_Temp) Values('" & Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(TextBox2.Text), "'", "''") & "','" & Replace(Trim(TextBox3.Text), "'", "''") & "')"

            Dim strWhere As String
            ' The insert is wrapped in an If Not Exists guard, so a row that appears after the
            ' check above is still not duplicated.
            strWhere = "If Not Exists(Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
            strWhere = strWhere & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "') "
            sqlstr = strWhere & sqlstr
            Return RunCommSql(sqlstr, False, False)
        Else
            '检查是否已经存在
            sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
            ' An edit skips its own row through List_No. m_strListNo is added without quotes, so
            ' it must hold a numeric key.
            sqlstr = sqlstr & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") _
                & "' And List_No<>" & Trim(m_strListNo)
            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            ' An update changes only the value and the extra field, so the type of an existing row
            ' stays fixed.
            sqlstr = "Update Pmbasic_Inform Set Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "',Item_Temp='" & Replace(Trim(TextBox3.Text), "'", "''") & "'"
            sqlstr = sqlstr & " Where List_No=" & Trim(m_strListNo)
            Return RunCommSql(sqlstr, False, False)
        End If

        Exit Function
' Shows the runtime error. SaveItem was already set to False, so the caller sees a failed save.
Err_Handle:
        MsgBox(Err().Description, MsgBoxStyle.Exclamation, "错误")
        Err().Clear()

    End Function

    ''' <summary>
    ''' If the save fails, the form stays open so the user can correct the input.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves from the name to the extra field, and Enter there saves.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyValue = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub
End Class
