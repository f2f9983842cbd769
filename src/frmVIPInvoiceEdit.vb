''' <summary>
''' 会员开票信息：新开或修改一条 VIP_Invoice_List 记录。The caller sets m_blnIsNewFlag,
''' m_strDefListNo ("0" when new) and m_strVIPNo, then reads m_blnUpdateFlag.
''' </summary>
Public Class frmVIPInvoiceEdit
    ''' <summary>
    ''' True inserts a new row; False loads and then updates the row whose ListNo is m_strDefListNo.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    Public m_strDefListNo As String
    Public m_strVIPNo As String
    ''' <summary>
    ''' Becomes True only after a successful save, so the caller can tell whether anything changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmVIPInvoiceEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPInvoiceEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Reset on every load, so closing with Escape or Button2 reports no change.
        m_blnUpdateFlag = False
        TextBox5.Text = Trim(m_strVIPNo)
        ' New invoices default to the current time; for edits, RefreshInvoice replaces it with the
        ' stored TradeTime unless that is null.
        DateTimePicker1.Value = Now
        If m_blnIsNewFlag = False Then
            Call RefreshInvoice()
        End If
    End Sub

    ''' <summary>
    ''' 修改时读出原记录
    ''' </summary>
    Private Sub RefreshInvoice()
        On Error GoTo L0
        sqlstr = "SELECT * FROM VIP_Invoice_List WHERE ListNo=?"
        ' Val reads only the leading number, so "12abc" gives 12 and text with no leading number
        ' gives 0.
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strDefListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("TradeTime")) Then DateTimePicker1.Value = .Item("TradeTime")
                    If Not IsDBNull(.Item("Inv_Name")) Then TextBox1.Text = Trim(.Item("Inv_Name"))
                    If Not IsDBNull(.Item("Inv_No")) Then TextBox2.Text = Trim(.Item("Inv_No"))
                    If Not IsDBNull(.Item("Inv_Val")) Then TextBox3.Text = Trim(.Item("Inv_Val").ToString)
                    If Not IsDBNull(.Item("Remarks")) Then TextBox4.Text = Trim(.Item("Remarks"))
                End With
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        ' A load error is cleared silently and leaves whatever fields were already filled.
        Err.Clear()
    End Sub

    Private Function SaveInvoice() As Boolean
        On Error GoTo L0
        Dim dblInvVal As Double

        SaveInvoice = False
        If Trim(m_strVIPNo) = "" Then
            MsgBox("请选择要开票的会员账户！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入开票单位名称！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入发票编号！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Function
        End If
        ' Val stops at the first character that is not part of a number, so "12.5元" gives 12.5 and
        ' text with no leading number gives 0, which is rejected; a negative amount passes this
        ' check.
        dblInvVal = Val(TextBox3.Text)
        If dblInvVal = 0 Then
            MsgBox("请输入开票金额！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Function
        End If

        ' The insert stores the current user and branch. The update keeps the row's Chain_No and
        ' VIP_No and rewrites only TradeMan and the editable fields.
        If m_blnIsNewFlag Then
            sqlstr = "INSERT INTO VIP_Invoice_List(TradeTime,TradeMan,Chain_No,VIP_No,Inv_Name,Inv_No,Inv_Val,Remarks) VALUES(?,?,?,?,?,?,?,?)"
            SaveInvoice = RunCommSql(sqlstr, New Object() {DateTimePicker1.Value, Trim(main_ParamList.m_strUserName), Trim(main_ParamList.m_strSelChainNo), _
                                     Trim(m_strVIPNo), Trim(TextBox1.Text), Trim(TextBox2.Text), dblInvVal, Trim(TextBox4.Text)}, True, False)
        Else
            sqlstr = "UPDATE VIP_Invoice_List SET TradeTime=?,TradeMan=?,Inv_Name=?,Inv_No=?,Inv_Val=?,Remarks=? WHERE ListNo=?"
            SaveInvoice = RunCommSql(sqlstr, New Object() {DateTimePicker1.Value, Trim(main_ParamList.m_strUserName), Trim(TextBox1.Text), _
                                     Trim(TextBox2.Text), dblInvVal, Trim(TextBox4.Text), CLng(Val(m_strDefListNo))}, True, False)
        End If
        ' The log entry is written only after the database call reports success.
        If SaveInvoice Then
            Call WriteUsedInform(False, IIf(m_blnIsNewFlag, "新开发票", "修改发票") & ":会员账户:" & Trim(m_strVIPNo) & ",单位名称:" & Trim(TextBox1.Text) & ",发票号:" & Trim(TextBox2.Text) & ",开票金额:" & Trim(dblInvVal.ToString))
        End If
        Exit Function
L0:
        ' Any runtime error shows its message and leaves the result False, so the form stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveInvoice() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
