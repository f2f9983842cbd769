''' <summary>
''' Edits one row of item data: the opener fills the public fields, Load copies them into the three
''' text boxes, and SaveItem validates the input and writes it. When m_blnNewFlag is True a new row
''' is inserted; otherwise the row keyed by m_strListNo is updated. Either way, a row with the same
''' type, value and temp is first rejected as a duplicate. m_blnUpdateFlag is reset on every load
''' and set to True only after a successful save, just before the form closes.
''' </summary>
Public Class frmSellerEdit
    Public m_strItemType As String
    Public m_strItemText As String
    Public m_strItemTemp As String
    ''' <summary>
    ''' Row key for updates; it is read through Val, so non-numeric text becomes 0.
    ''' </summary>
    Public m_strListNo As String
    Public m_blnUpdateFlag As Boolean '判断是否更新
    Public m_blnNewFlag As Boolean  '判断是否新加

    Private Sub frmSellerEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 takes the same path as the save button, and Escape the same path as the close
            ' button.
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSellerEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载主窗体图标
        SetFormIcon(Me)
        If m_blnNewFlag = True Then '新增
            TextBox1.Text = Trim(m_strItemType)
            ' A new item starts with an empty name, so SaveItem refuses to save until one is
            ' typed.
            TextBox2.Text = ""
            TextBox3.Text = Trim(m_strItemTemp)
        Else
            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = Trim(m_strItemText)
            TextBox3.Text = Trim(m_strItemTemp)
        End If
        '显示标题
        Me.Text = m_strItemType & "编辑"
        ' Reset so that a form closed without saving leaves the flag False.
        m_blnUpdateFlag = False
    End Sub

    Private Function SaveItem() As Boolean
        ' Any runtime error jumps to L0, which shows the message and returns the default False.
        On Error GoTo L0

        Dim dblTemp As Double
        Dim blnTag As Boolean
        Dim strTemp As String

        blnTag = False
        '规范级别的数据录入
        Select Case Trim(m_strItemType)
            Case "所属级别"
                ' For this type the third box is forced to a number: Val("3.50abc") gives 3.5, so
                ' the box shows "3.5", and text with no leading digits shows "0".
                dblTemp = Val(TextBox3.Text)
                TextBox3.Text = Trim(dblTemp.ToString)
        End Select

        '检查数据的有效性
        If Trim(TextBox1.Text) = "" Then
            MsgBox("没有选择项目的所属类型！", MsgBoxStyle.Exclamation, "提示")
            ' Leaving through L1 returns False, so Button1_Click keeps the form open.
            GoTo L1
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
            GoTo L1
        End If

        If m_blnNewFlag = True Then
            '检查是否有相同的数据
            sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
            ' The duplicate test uses the temp value passed in by the opener, not the edited third
            ' box.
            sqlstr = sqlstr & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "' And Item_Temp='" & Replace(Trim(m_strItemTemp), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        GoTo L1
                    End If
                End If
                mds.Clear()
            End If

            '保存项目内容
            sqlstr = "Insert Into Pmbasic_Inform(Basic_Type,Item_Value,Item_Temp) Values('" & Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(TextBox2.Text), "'", "''") & "','" & Replace(Trim(TextBox3.Text), "'", "''") & "')"
            strTemp = "If Not Exists(Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
            strTemp = strTemp & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "' And Item_Temp='" & Replace(Trim(m_strItemTemp), "'", "''") & "') "
            ' Prefixing the insert with If Not Exists repeats the duplicate test inside the same
            ' statement, so a matching row added after the SELECT above is not inserted again.
            sqlstr = strTemp & sqlstr

            SaveItem = RunCommSql(sqlstr, False, False)
            Exit Function
        End If

        '检查是否有相同的数据
        sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='" & Replace(Trim(TextBox1.Text), "'", "''")
        sqlstr = sqlstr & "' And Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''") & "' And Item_Temp='" & Replace(Trim(m_strItemTemp), "'", "''")
        ' Excludes the row being edited. When row 7 keeps its own name, only row 7 matches, so it
        ' does not count as a duplicate.
        sqlstr = sqlstr & "' And List_No<>" & Val(Trim(m_strListNo))
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在项目 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    GoTo L1
                End If
            End If
            mds.Clear()
        End If

        '更新数据
        sqlstr = "Update Pmbasic_Inform Set Item_Value='" & Replace(Trim(TextBox2.Text), "'", "''")
        sqlstr = sqlstr & "',Item_Temp='" & Replace(Trim(TextBox3.Text), "'", "''") & "'"
        ' The update changes only the value and temp columns; Basic_Type stays unchanged.
        sqlstr = sqlstr & " Where List_No=" & Val(Trim(m_strListNo))

        SaveItem = RunCommSql(sqlstr, False, False)
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
L1:
        Exit Function
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only a True result sets the flag and closes the form.
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then
            ' Enter moves from the name box to the third box, and Enter there saves.
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyValue = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

End Class
