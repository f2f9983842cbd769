''' <summary>
''' Adds or edits one supplier row in Pos_Company. The caller sets m_blnNewFlag and, for an edit,
''' m_strListNo (the row's List_No) before ShowDialog, then reads m_blnUpdateFlag afterwards. Load
''' shows the selected chain and local POS and defaults the state to 在册; for an edit, InitItemInfor
''' fills the boxes from the row and remembers its Comp_No in m_strDefCompNo. Button1 or F1 runs
''' SavePosCompany, which validates, checks for a duplicate number, then inserts or updates. Only a
''' successful save sets the flag and closes; Escape or Button2 closes with it still False.
''' </summary>
Public Class frmPosCompanyEdit
    ' 供应商信息: 添加或修改一个供应商(Pos_Company)
    Public m_strListNo As String                     '信息编号
    Public m_blnUpdateFlag As Boolean                '信息是否更新的标志
    Public m_blnNewFlag As Boolean                   '新建信息的标志
    ''' <summary>
    ''' Comp_No as loaded, or empty for a new supplier; SavePosCompany compares the edited number
    ''' against it to decide whether the duplicate check is needed.
    ''' </summary>
    Dim m_strDefCompNo As String

    Private Sub frmPosCompanyEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCompanyEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        TextBox2.Text = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("在册")
        ComboBox1.Items.Add("注销")
        ComboBox1.Text = "在册"
        m_strDefCompNo = ""
        If m_blnNewFlag = False Then InitItemInfor()
        ' Reset after loading, so the caller sees True only when Button1 later saves successfully.
        m_blnUpdateFlag = False
    End Sub

    '读取供应商信息
    Private Sub InitItemInfor()
        On Error GoTo errProc
        sqlstr = "Select * From Pos_Company Where List_No=?"
        ' Val makes a blank or non-numeric m_strListNo 0, so the query then looks up List_No 0.
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strListNo))}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        ' Chain_No and Pos_No replace the "number|name" text that Load put in
                        ' TextBox1 and TextBox2 with the stored numbers alone.
                        If Not IsDBNull(.Item("Chain_No")) Then TextBox1.Text = Trim(.Item("Chain_No").ToString)
                        If Not IsDBNull(.Item("Pos_No")) Then TextBox2.Text = Trim(.Item("Pos_No").ToString)
                        If Not IsDBNull(.Item("Comp_No")) Then TextBox3.Text = Trim(.Item("Comp_No").ToString)
                        m_strDefCompNo = Trim(TextBox3.Text)
                        If Not IsDBNull(.Item("Comp_Name")) Then TextBox4.Text = Trim(.Item("Comp_Name").ToString)
                        If Not IsDBNull(.Item("Comp_Type")) Then TextBox5.Text = Trim(.Item("Comp_Type").ToString)
                        If Not IsDBNull(.Item("Comp_State")) Then
                            ' Only state 1 shows 注销 and any other value keeps 在册; saving writes 注销
                            ' back as 1 and everything else as 0.
                            If .Item("Comp_State") = 1 Then ComboBox1.Text = "注销"
                        End If
                        If Not IsDBNull(.Item("Comp_LinkMan")) Then TextBox6.Text = Trim(.Item("Comp_LinkMan").ToString)
                        If Not IsDBNull(.Item("Comp_Tel")) Then TextBox7.Text = Trim(.Item("Comp_Tel").ToString)
                        If Not IsDBNull(.Item("Comp_Address")) Then TextBox8.Text = Trim(.Item("Comp_Address").ToString)
                        If Not IsDBNull(.Item("Comp_Remarks")) Then TextBox9.Text = Trim(.Item("Comp_Remarks").ToString)
                    End With
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SavePosCompany() As Boolean
        On Error GoTo errProc
        SavePosCompany = False
        If Trim(TextBox3.Text) = "" Then
            MsgBox("请输入公司编号！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Function
        End If
        If Trim(TextBox4.Text) = "" Then
            MsgBox("请输入公司名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox4.Focus()
            Exit Function
        End If

        '检查是否已经存在同编号的供应商
        If m_blnNewFlag Or m_strDefCompNo <> Trim(TextBox3.Text) Then
            sqlstr = "Select List_No From Pos_Company Where Chain_No=? And Comp_No=?"
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(TextBox3.Text)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Returns the False set at the start, so the form stays open for the
                        ' number to be changed.
                        mds.Clear()
                        MsgBox("已经存在编号为 " & Trim(TextBox3.Text) & " 的供应商！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
        End If

        Dim lstValues As New List(Of Object)
        ' These eight values match the first eight placeholders in both statements; Insert then
        ' appends Chain_No and Pos_No, and Update appends List_No for its Where, so the order must
        ' follow the column lists.
        lstValues.AddRange(New Object() {Trim(TextBox3.Text), Trim(TextBox4.Text), Trim(TextBox5.Text), IIf(Trim(ComboBox1.Text) = "注销", 1, 0), _
                                         Trim(TextBox6.Text), Trim(TextBox7.Text), Trim(TextBox8.Text), Trim(TextBox9.Text)})
        If m_blnNewFlag Then
            sqlstr = "Insert Into Pos_Company(Comp_No,Comp_Name,Comp_Type,Comp_State,Comp_LinkMan,Comp_Tel,Comp_Address,Comp_Remarks,Chain_No,Pos_No)"
            sqlstr = sqlstr & " Values(?,?,?,?,?,?,?,?,?,?)"
            ' A new row takes the session's selected chain and local POS, not the text shown in
            ' TextBox1 and TextBox2.
            lstValues.Add(Trim(main_ParamList.m_strSelChainNo))
            lstValues.Add(Trim(main_ParamList.m_strLocalPosNo))
            SavePosCompany = RunCommSql(sqlstr, lstValues.ToArray, False, False)
            ' The operation log is written only when the statement ran.
            If SavePosCompany Then WriteUsedInform(False, "添加供应商:" & Trim(TextBox3.Text) & "|" & Trim(TextBox4.Text))
        Else
            sqlstr = "Update Pos_Company Set Comp_No=?,Comp_Name=?,Comp_Type=?,Comp_State=?,Comp_LinkMan=?,Comp_Tel=?,Comp_Address=?,Comp_Remarks=? Where List_No=?"
            lstValues.Add(CInt(Val(m_strListNo)))
            SavePosCompany = RunCommSql(sqlstr, lstValues.ToArray, False, False)
            If SavePosCompany Then WriteUsedInform(False, "修改供应商:" & Trim(TextBox3.Text) & "|" & Trim(TextBox4.Text) & ",ID:" & Trim(m_strListNo))
        End If
        Exit Function
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SavePosCompany() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
