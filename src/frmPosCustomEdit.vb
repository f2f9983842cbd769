Option Strict Off
Option Explicit On
''' <summary>
''' 添加或编辑一个营业客户(Pos_Custom_Infor), 由客户资料管理打开。客户编号在本地分店内唯一;
''' 保险期限未勾选时保存为空。
''' </summary>
Public Class frmPosCustomEdit
    ''' <summary>
    ''' Passed through Val for both the duplicate check and the update key, so "0" becomes 0 and the
    ''' duplicate check then excludes no existing row.
    ''' </summary>
    Public m_strListNo As String                     '客户唯一编号("0"为新客户)
    ''' <summary>
    ''' Read by the caller after the dialog closes. Only Button1_Click sets it to True, after a
    ''' successful save, and Load resets it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                '信息是否更新的标志
    ''' <summary>
    ''' Set by the caller before the form is shown. It chooses between loading and updating an
    ''' existing row and inserting a new one.
    ''' </summary>
    Public m_blnNewFlag As Boolean                   '新建信息的标志

    ''' <summary>
    ''' F1 goes through Button1_Click, so a keyboard save gets the same validation and
    ''' close-on-success as the button.
    ''' </summary>
    Private Sub frmPosCustomEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '确定
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCustomEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The date defaults to today and unchecked before any loading, so an existing customer
        ' whose BX_EndDay is null keeps the box unchecked.
        DateTimePicker1.Value = Today
        DateTimePicker1.Checked = False
        If m_blnNewFlag = False Then
            Call InitCustomInfor()
        End If
        ' Reset after the controls are filled, so loading a record never counts as an update.
        m_blnUpdateFlag = False
    End Sub

    '读取客户信息
    Private Sub InitCustomInfor()
        ' Fills the controls from the first row whose List_No matches m_strListNo. With no
        ' matching row the fields stay empty. Any error is shown in a message box and swallowed,
        ' and the form stays open.
        On Error GoTo errProc
        sqlstr = "Select * From Pos_Custom_Infor Where List_No=?"
        mds = GetDateSet(sqlstr, New Object() {Val(m_strListNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        TextBox1.Text = Trim(.Item("Custom_No").ToString)
                        TextBox2.Text = Trim(.Item("Custom_Name").ToString)
                        TextBox3.Text = Trim(.Item("Custom_TelNo").ToString)
                        TextBox4.Text = Trim(.Item("Custom_IDNo").ToString)
                        TextBox5.Text = Trim(.Item("Custom_Address").ToString)
                        TextBox6.Text = Trim(.Item("Custom_CarNo").ToString)
                        TextBox7.Text = Trim(.Item("Custom_CarType").ToString)
                        TextBox8.Text = Trim(.Item("Custom_CarColor").ToString)
                        TextBox9.Text = Trim(.Item("VIP_No").ToString)
                        TextBox10.Text = Trim(.Item("BX_Company").ToString)
                        ' A null BX_EndDay keeps the picker unchecked, which SaveCustomInfor turns
                        ' back into Nothing on save.
                        If Not IsDBNull(.Item("BX_EndDay")) Then
                            DateTimePicker1.Value = CDate(.Item("BX_EndDay"))
                            DateTimePicker1.Checked = True
                        End If
                        TextBox11.Text = Trim(.Item("BX_Remarks").ToString)
                        TextBox12.Text = Trim(.Item("Custom_Remarks").ToString)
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

    ''' <summary>
    ''' Returns True only when RunCommSql reports success. A missing number or name, a duplicate
    ''' number, or an error returns False, which keeps the dialog open.
    ''' </summary>
    Private Function SaveCustomInfor() As Boolean
        Dim l_blnHave As Boolean = False
        Dim l_objEndDay As Object = Nothing

        On Error GoTo errProc
        SaveCustomInfor = False
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入客户编号！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入客户名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Function
        End If

        '检查客户编号是否已经存在
        sqlstr = "Select List_No From Pos_Custom_Infor Where Chain_No=? And Custom_No=? And List_No<>?"
        ' Looks for another record in the local chain with the same number. When editing List_No
        ' 12 and keeping its Custom_No, the row itself is excluded and nothing is found. A new
        ' customer (List_No 0) is compared with every row of the chain.
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strLocalChainNo), Trim(TextBox1.Text), Val(m_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then l_blnHave = True
            End If
            mds.Clear()
        End If
        If l_blnHave = True Then
            MsgBox("已经存在客户编号为 " & Trim(TextBox1.Text) & " 的客户！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' l_objEndDay stays Nothing when the box is unchecked. Only the date part is kept, so no
        ' time of day is stored.
        If DateTimePicker1.Checked = True Then l_objEndDay = DateTimePicker1.Value.Date
        If m_blnNewFlag = True Then
            ' New rows take Chain_No from the local chain. List_No is not supplied here.
            sqlstr = "Insert Into Pos_Custom_Infor(Chain_No,Custom_No,Custom_Name,Custom_TelNo,Custom_IDNo,Custom_Address,Custom_CarNo"
            sqlstr = sqlstr & ",Custom_CarType,Custom_CarColor,VIP_No,BX_Company,BX_EndDay,BX_Remarks,Custom_Remarks) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            ' The 14 values must stay in the same order as the 14 columns and placeholders.
            SaveCustomInfor = RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strLocalChainNo), Trim(TextBox1.Text), Trim(TextBox2.Text), Trim(TextBox3.Text), Trim(TextBox4.Text), Trim(TextBox5.Text), Trim(TextBox6.Text), Trim(TextBox7.Text), Trim(TextBox8.Text), Trim(TextBox9.Text), Trim(TextBox10.Text), l_objEndDay, Trim(TextBox11.Text), Trim(TextBox12.Text)}, True, False)
            If SaveCustomInfor = True Then
                ' The usage log entry is written only after a successful insert.
                Call WriteUsedInform(False, "添加客户资料:" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
            End If
        Else
            ' The update is keyed by List_No and does not write Chain_No, so a customer cannot
            ' move to another chain from this form.
            sqlstr = "Update Pos_Custom_Infor Set Custom_No=?,Custom_Name=?,Custom_TelNo=?,Custom_IDNo=?,Custom_Address=?,Custom_CarNo=?"
            sqlstr = sqlstr & ",Custom_CarType=?,Custom_CarColor=?,VIP_No=?,BX_Company=?,BX_EndDay=?,BX_Remarks=?,Custom_Remarks=? Where List_No=?"
            ' Val(m_strListNo) goes last to match the Where placeholder that follows the 13 Set
            ' values.
            SaveCustomInfor = RunCommSql(sqlstr, New Object() {Trim(TextBox1.Text), Trim(TextBox2.Text), Trim(TextBox3.Text), Trim(TextBox4.Text), Trim(TextBox5.Text), Trim(TextBox6.Text), Trim(TextBox7.Text), Trim(TextBox8.Text), Trim(TextBox9.Text), Trim(TextBox10.Text), l_objEndDay, Trim(TextBox11.Text), Trim(TextBox12.Text), Val(m_strListNo)}, True, False)
            If SaveCustomInfor = True Then
                Call WriteUsedInform(False, "修改客户资料:" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
            End If
        End If
        Exit Function
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveCustomInfor() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
