' Records a cash top-up to a member account, with an optional scan-code payment path. Load fills
' the payment-type and salesperson lists and checks user rights, then a one-shot timer loads the
' member type's recharge scheme into the m_fltPayCase fields and two cached data sets.
' TextBox4_TextChanged reads that state to compute the gift amount and list any bonus points and
' vouchers. SavePayForItem runs the VIP_AddPayForVal procedure and fetches the new receipt number,
' so printing can follow. Both save buttons then send an SMS, set m_blnUpdateFlag and close.
Imports System.Math

Public Class frmInputCash
    ''' <summary>
    ''' Load resets this to False, and only a successful save sets it True before closing. A caller
    ''' can read it after the dialog closes to learn whether a top-up was recorded.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' The caller sets the member number and sub-number before showing the form. They key the
    ''' scheme lookup, the stored-procedure call, the receipt lookup and the SMS.
    ''' </summary>
    Public m_strVIPNo As String
    Public m_strVIPSubNo As String
    ''' <summary>
    ''' Each save attempt sets this to zero, then to paid plus gift just before the stored procedure
    ''' runs. It therefore holds that sum even when the command then fails.
    ''' </summary>
    Public m_fltNewPayFor As Double
    Public m_strVIPName As String
    Public m_strVIPSubName As String
    ''' <summary>
    ''' Load compares this with the selected chain. Unless remote top-ups are allowed, a mismatch
    ''' disables both save buttons and shows LabelA.
    ''' </summary>
    Public m_strVIPChainNo As String
    ''' <summary>
    ''' When False, SavePayForItem rejects negative paid or gift amounts. InitControl clears it when
    ''' GetUserLimits("men_bar139") returns False.
    ''' </summary>
    Private m_blnCanInputFuShu As Boolean

    ''' <summary>
    ''' Receipt number passed to the print form. It stays empty until SavePayForItem fills it from
    ''' GetNowMaxListNo.
    ''' </summary>
    Private m_strListNo As String
    ''' <summary>
    ''' A list number of "0" means no itemised scheme. Type 1 uses the B fields (threshold, step,
    ''' gift per step), type 2 uses the cached item tables, and any other type uses the A fields
    ''' (threshold and percentage).
    ''' </summary>
    Private m_strPayCaseListNo As String
    Private m_strPayCaseName As String
    Private m_intPayCaseType As Integer
    Private m_fltPayCaseAVal As Double
    Private m_fltPayCaseAFree As Double
    Private m_fltPayCaseBVal As Double
    Private m_fltPayCaseBSub As Double
    Private m_fltPayCaseBFree As Double
    ''' <summary>
    ''' For a type-2 scheme, m_CMds holds its items (paid amount, gift, points) and m_CMds2 holds
    ''' the vouchers linked to those items. The Disposed handler releases both.
    ''' </summary>
    Private m_CMds As New DataSet
    Private m_CMds2 As New DataSet

    ''' <summary>
    ''' Starts True so TextChanged ignores any text set before Load. Load sets it False, and from
    ''' then on every edit of TextBox4 recomputes the gift.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' Resets the scheme to none and disables Button5 before reading, so a member without a scheme
    ''' gets the default percentage branch at zero. Any error is swallowed, which keeps whatever
    ''' fields were already set.
    ''' </summary>
    Private Sub GetPayForCaseInform()
        On Error GoTo ErrHand
        m_strPayCaseListNo = "0"
        m_strPayCaseName = ""
        m_intPayCaseType = 0
        m_fltPayCaseAVal = 0
        m_fltPayCaseAFree = 0
        m_fltPayCaseBVal = 0
        m_fltPayCaseBSub = 0
        m_fltPayCaseBFree = 0
        Button5.Enabled = False
        ' Joins the member to its type to get the scheme name. Single quotes are doubled so the
        ' value stays inside the SQL literal.
        sqlstr = "SELECT a.PayForCase FROM VIP_Type a,VIP_Main b WHERE a.Type_Name=b.VIP_Type AND b.VIP_No='" & m_strVIPNo.Replace("'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0).Item("PayForCase")) = False Then
                    m_strPayCaseName = Trim(mds.Tables(0).Rows(0).Item("PayForCase"))
                End If
            End If
            mds.Clear()
        End If

        If m_strPayCaseName.Length > 0 Then
            sqlstr = "SELECT ListNo,CaseType,CAPayVal,CAFreeRate,CBPayVal,CBSubVal,CBFreeVal FROM VIP_PayForCase"
            sqlstr &= " Where CaseName='" & m_strPayCaseName.Replace("'", "''") & "'"

            mds = GetDateSet(sqlstr, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first scheme row is read. NULL numeric columns become 0, so a
                    ' partly filled scheme computes no gift for the missing parts.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                        m_strPayCaseListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CaseType")) = False Then
                        m_intPayCaseType = mds.Tables(0).Rows(0).Item("CaseType")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CAPayVal")) = False Then
                        m_fltPayCaseAVal = mds.Tables(0).Rows(0).Item("CAPayVal")
                    Else
                        m_fltPayCaseAVal = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CAFreeRate")) = False Then
                        m_fltPayCaseAFree = mds.Tables(0).Rows(0).Item("CAFreeRate")
                    Else
                        m_fltPayCaseAFree = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBPayVal")) = False Then
                        m_fltPayCaseBVal = mds.Tables(0).Rows(0).Item("CBPayVal")
                    Else
                        m_fltPayCaseBVal = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBSubVal")) = False Then
                        m_fltPayCaseBSub = mds.Tables(0).Rows(0).Item("CBSubVal")
                    Else
                        m_fltPayCaseBSub = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBFreeVal")) = False Then
                        m_fltPayCaseBFree = mds.Tables(0).Rows(0).Item("CBFreeVal")
                    Else
                        m_fltPayCaseBFree = 0
                    End If
                End If
                mds.Clear()
            End If

            ' An empty list number is turned into "0" so the test below treats it as no itemised
            ' scheme.
            If m_intPayCaseType = 2 Then
                If m_strPayCaseListNo = "" Then
                    m_strPayCaseListNo = "0"
                End If
                If m_strPayCaseListNo <> "0" Then
                    ' Items whose Chain_No is empty apply to every chain, and the rest apply only
                    ' to the selected chain. The voucher query below uses the same rule on the
                    ' item table.
                    sqlstr = "SELECT ListNo,ItemPayVal,ItemFreeVal,Send_IntegVal FROM VIP_PayForCaseItem" & _
                    " WHERE CListNo=" & m_strPayCaseListNo & " And (Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "' Or Chain_No='')"
                    m_CMds = GetDateSet(sqlstr, False)

                    sqlstr = "SELECT a.SListNo,c.Item_Value,a.Send_VoucherCount,c.Item_Days,c.Chain_No FROM VIP_PayForCaseItemSub a,VIP_PayForCaseItem b,TR_Vouchers_Type c" & _
                            " Where a.SListNo=b.ListNo And a.VTListNo=c.ListNo And b.CListNo=" & m_strPayCaseListNo & " And (b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "' Or b.Chain_No='')"
                    m_CMds2 = GetDateSet(sqlstr, False)
                    ' Button5 is enabled only here, so the scheme-selection dialog opens only with
                    ' a real type-2 list number.
                    Button5.Enabled = True
                End If
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order is save, print, SMS, close. Printing must follow the save because the save sets
    ''' m_strListNo, the receipt number. The SMS re-reads the amounts from the text boxes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SavePayForItem() = True Then
            Button3_Click(sender, e)

            Dim dbl_PayForVal As Double
            Dim dbl_FreeVal As Double
            ' Val reads the leading number, so "200元" gives 200 and text with no leading number
            ' gives 0.
            dbl_PayForVal = Val(TextBox4.Text)
            dbl_FreeVal = Val(TextBox5.Text)

            SMS_SendTextB(m_strVIPNo, m_strVIPSubNo, dbl_PayForVal, dbl_FreeVal)

            m_blnUpdateFlag = True
            ' A failed save leaves the form open with the input intact.
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Prints the receipt. m_strListNo is empty until a save has run. Button3 is disabled in
    ''' InitControl, so this runs only from the save paths.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmPrint As New frmPayForPrint
        frmPrint.m_blnCanSendSMSFlag = False

        frmPrint.m_datPayForDate = DateTimePicker1.Value
        frmPrint.m_strPayType = Trim(ComboBox1.Text)
        frmPrint.m_strPayFor = TextBox4.Text
        frmPrint.m_strPayFree = TextBox5.Text
        frmPrint.m_strVIPNo = m_strVIPNo
        frmPrint.m_strVIPName = m_strVIPName
        frmPrint.m_strVIPSubNo = m_strVIPSubNo
        frmPrint.m_strVIPSubName = m_strVIPSubName
        frmPrint.m_strVIPChainNo = m_strVIPChainNo
        frmPrint.m_strListNo = m_strListNo
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

    ''' <summary>
    ''' Releases the cached scheme data sets. Errors during disposal are ignored.
    ''' </summary>
    Private Sub frmInputCash_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo ErrHand

        If Not m_CMds Is Nothing Then
            m_CMds.Dispose()
        End If
        If Not m_CMds2 Is Nothing Then
            m_CMds2.Dispose()
        End If
        m_CMds = Nothing
        m_CMds2 = Nothing

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmInputCash_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 saves only while Button1 is enabled, so the chain check in Load also blocks the
        ' shortcut. Escape closes without saving.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' InitControl fills the lists and applies rights before the timer starts. The scheme lookup
    ''' therefore runs after the form is shown, and clearing the first-refresh flag lets later edits
    ''' of TextBox4 compute gifts.
    ''' </summary>
    Private Sub frmInputCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        InitControl()
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        m_blnIsFristRefresh = False
        ListBox1.Items.Clear()

        LabelA.Visible = False
        ' With remote top-ups allowed, any member can be topped up here. Otherwise only members of
        ' the selected chain can, for example chain "001" on a "001" member, while a "002" member
        ' gets disabled buttons and the LabelA notice.
        If main_ParamList.m_DBblnCanRemotePayVIP = True Then
            Button1.Enabled = True
            Button4.Enabled = True
        Else
            If m_strVIPChainNo <> main_ParamList.m_strSelChainNo Then
                Button1.Enabled = False
                Button4.Enabled = False
                LabelA.Visible = True
            Else
                Button1.Enabled = True
                Button4.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows the member, user and selected chain read-only data, clears the receipt number, fills
    ''' the lists and applies the two permission checks.
    ''' </summary>
    Private Sub InitControl()
        TextBox1.Text = m_strVIPNo
        TextBox2.Text = m_strVIPSubNo
        TextBox3.Text = Trim(main_ParamList.m_strUserName)
        TextBox7.Text = Trim(main_ParamList.m_strSelChainNo)
        TextBox8.Text = Trim(main_ParamList.m_strSelChainName)

        m_strListNo = ""
        InitBasic()

        ' The default allows negative amounts; the permission check below can revoke it.
        m_blnCanInputFuShu = True
        If GetUserLimits("men_bar138") = False Then      ' 判断用户权限
            TextBox5.Enabled = False
        Else
            TextBox5.Enabled = True
        End If

        Button3.Enabled = False
        If GetUserLimits("men_bar139") = False Then
            m_blnCanInputFuShu = False
        End If
    End Sub

    ''' <summary>
    ''' Both combo boxes start with a blank entry, and ComboBox1 then gets the cash entry ahead of
    ''' the database rows. One UNION query tags payment methods with IdTemp 1 and the local chain's
    ''' salespeople with IdTemp 2. Ordering by that tag puts payment methods first, and rows with a
    ''' NULL or other tag are skipped.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrHand
        Dim intItem As Integer
        Dim i As Long
        Dim k As Long

        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("现金")
        ComboBox2.Items.Add("")
        ' Cash is excluded from the query because it was already added by hand above.
        sqlstr = "Select 1 As IdTemp,Item_Value From Pmbasic_Inform Where Basic_Type='付款方式' And Item_Value<>'现金'"
        sqlstr = sqlstr & " Union Select 2 As IdTemp,Item_Value From Pmbasic_Inform Where Basic_Type='销售员' And Item_Temp='" & Trim(main_ParamList.m_strLocalChainNo).Replace("'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp ASC"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For k = 0 To i
                        If IsDBNull(mds.Tables(0).Rows(k).Item("IdTemp")) = False Then
                            intItem = mds.Tables(0).Rows(k).Item("IdTemp")
                        Else
                            intItem = 0
                        End If

                        If intItem = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(k).Item("Item_Value")) = False Then
                                ComboBox1.Items.Add(mds.Tables(0).Rows(k).Item("Item_Value").ToString)
                            End If
                        ElseIf intItem = 2 Then
                            If IsDBNull(mds.Tables(0).Rows(k).Item("Item_Value")) = False Then
                                ComboBox2.Items.Add(mds.Tables(0).Rows(k).Item("Item_Value").ToString)
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Leaves no payment type chosen, so the user must pick one before SavePayForItem accepts
        ' the input.
        ComboBox1.Text = ""

        ComboBox2.Items.Add("")

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks in order: member, chain, payment type, a nonzero amount, then non-negative amounts
    ''' when the right is missing. Each failure shows a message and returns False. For example, paid
    ''' 0 with gift 0 is refused, while paid -50 passes when negatives are allowed.
    ''' </summary>
    Private Function SavePayForItem(Optional ByVal p_strPayForBillNo As String = "") As Boolean
        On Error GoTo ErrHand
        Dim strChainNo As String
        Dim dblPayForVal As Double
        Dim dblGivePremium As Double
        Dim strPayType As String

        Dim strListPayFor As String
        Dim blnExeR As Boolean


        blnExeR = False
        m_fltNewPayFor = 0
        If Trim(m_strVIPNo) = "" Then
            MsgBox("请选择要操作的会员账户！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        strChainNo = Trim(TextBox7.Text)
        If Trim(strChainNo) = "" Then
            MsgBox("请选择要操作入账的分店！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        strPayType = Trim(ComboBox1.Text)

        dblPayForVal = Val(TextBox4.Text)
        dblGivePremium = Val(TextBox5.Text)

        If Trim(strPayType) = "" Then
            MsgBox("请选择收款方式！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        If (dblPayForVal = 0) And (dblGivePremium = 0) Then
            MsgBox("请输入收款金额或赠送金额！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        If m_blnCanInputFuShu = False Then
            If dblPayForVal < 0 Then
                MsgBox("收款金额不能为负数！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Exit Function
            End If

            If dblGivePremium < 0 Then
                MsgBox("赠送金额不能为负数！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Exit Function
            End If
        End If

        Dim pDescribe As String
        ' Payment type, paid text and gift text are joined, with the TextBox6 remark appended
        ' directly with no separator. Single quotes are removed from the result.
        pDescribe = Trim(ComboBox1.Text) & ",充值:" & Trim(TextBox4.Text) & ",赠送:" & Trim(TextBox5.Text) & Trim(TextBox6.Text)
        pDescribe = pDescribe.Replace("'", "")

        ' A bill number from the scan-code path is appended as PayID only when it is longer than
        ' five characters. The default empty argument skips it.
        If p_strPayForBillNo.Length > 5 Then
            If pDescribe.Length > 0 Then
                pDescribe = pDescribe & ",PayID:" & p_strPayForBillNo
            Else
                pDescribe = "PayID:" & p_strPayForBillNo
            End If
        End If

        ' Parameters in order: chain, member, sub-number, user, payment type, paid amount, gift
        ' amount, description, an empty string and the salesperson. The two amounts are inserted
        ' unquoted from ToString.
        sqlstr = "EXECUTE VIP_AddPayForVal '" & Trim(strChainNo).Replace("'", "''") & "','" & Trim(m_strVIPNo).Replace("'", "''") & "','"
        sqlstr = sqlstr & Trim(m_strVIPSubNo).Replace("'", "''") & "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "','"
        sqlstr = sqlstr & Trim(strPayType).Replace("'", "''") & "'," & Trim(dblPayForVal.ToString) & ","
        sqlstr = sqlstr & Trim(dblGivePremium.ToString) & ",'" & pDescribe.Replace("'", "''") & "','','" & Trim(ComboBox2.Text).Replace("'", "''") & "'"

        m_fltNewPayFor = dblPayForVal + dblGivePremium
        blnExeR = RunCommSql(sqlstr, True, False)

        ' Runs whether or not the command succeeded. The receipt number is whatever recent
        ' recharge row the lookup finds.
        m_strListNo = GetNowMaxListNo(strChainNo, m_strVIPNo, m_strVIPSubNo, Trim(main_ParamList.m_strUserName))

        Dim blnUploadFlag As Boolean
        blnUploadFlag = False
        strListPayFor = "会员充值:分店号" & Trim(strChainNo) & ",账号:" & Trim(m_strVIPNo) & "," & pDescribe
        ' The usage log entry is written with blnUploadFlag False and is not tied to the command's
        ' result.
        WriteUsedInform(blnUploadFlag, strListPayFor)
        Return blnExeR
' Reports the error and returns blnExeR as it stood at the failure. It is False if the failure
' came before RunCommSql returned.
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Return blnExeR
    End Function

    ''' <summary>
    ''' Finds the receipt by taking the highest List_No among this chain, member, sub-number and
    ''' user's recharge rows from the last hour. This relies on the row just written being the
    ''' newest. Returns "" when none match or on error.
    ''' </summary>
    Private Function GetNowMaxListNo(ByVal p_strSelChainNo As String, ByVal p_strVIP_No As String, ByVal p_strSub_No As String, ByVal p_strUserName As String) As String
        On Error GoTo ErrHand
        Dim strTemp As String
        strTemp = ""

        sqlstr = "Select Max(List_No)As MaxListNo From VIP_Consume_List Where Chain_No='" & p_strSelChainNo.Replace("'", "''") & "' And VIP_No='" & p_strVIP_No.Replace("'", "''")
        sqlstr = sqlstr & "' And Sub_No='" & p_strSub_No.Replace("'", "''") & "' And User_Name='" & p_strUserName.Replace("'", "''")
        sqlstr = sqlstr & "' And Score_Item='账户充值' And Trade_Date>DateAdd(hour,-1,GetDate())"

        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) = False Then
                        strTemp = mds.Tables(0).Rows(0).Item("MaxListNo").ToString
                    End If
                End If
            End If
            mds.Clear()
        End If

        Return strTemp
ErrHand:
        Err.Clear()
        Return strTemp
    End Function

    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Enter moves focus from ComboBox1 to TextBox4, then TextBox5, then TextBox6. If the next
        ' box is disabled, focus stays where it is.
        If e.KeyCode = Keys.Enter Then
            If TextBox4.Enabled = True Then
                TextBox4.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox5.Enabled = True Then
                TextBox5.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox6.Enabled = True Then
                TextBox6.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes the scheme lookup run exactly once per form instance.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        GetPayForCaseInform()
    End Sub

    ''' <summary>
    ''' Recomputes the gift into TextBox5 and rebuilds the ListBox1 summary on every edit of the
    ''' paid amount.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        On Error GoTo ErrHand
        Dim dblPayVal As Double
        Dim dblGivingVal As Double
        Dim strTemp As String

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        dblPayVal = Val(TextBox4.Text)
        ' The gift is whole steps times the gift per step, once the threshold is reached and the
        ' step is positive. Example: threshold 100, step 100, gift 10, paid 350 gives Int(3.5)=3
        ' steps, so 30.
        If m_intPayCaseType = 1 Then        '充值方案1
            If dblPayVal >= m_fltPayCaseBVal Then
                If m_fltPayCaseBSub > 0 Then
                    dblGivingVal = Int(dblPayVal / m_fltPayCaseBSub) * m_fltPayCaseBFree
                    dblGivingVal = Round(dblGivingVal, 2)
                    TextBox5.Text = Trim(dblGivingVal.ToString)
                Else
                    TextBox5.Text = ""
                End If
            Else
                TextBox5.Text = ""
            End If

            strTemp = "1.充值 " & Trim(dblPayVal.ToString)
            ' Below the threshold dblGivingVal stays 0, so only the paid amount is listed.
            If dblGivingVal > 0 Then
                strTemp = strTemp & " 赠送 " & Trim(dblGivingVal.ToString) & " 元"
            End If
            ListBox1.Items.Clear()
            ListBox1.Items.Add(strTemp)

        ElseIf m_intPayCaseType = 2 Then    '充值方案2
            Dim intIntTemp As Integer
            Dim fltTotalFOR As Double
            Dim fltVoucherVal As Double
            Dim fltGivePoints As Double
            Dim intEsNullRowCount As Integer
            Dim intEsReadRowCount As Integer
            Dim intI As Integer
            Dim intJ As Integer
            Dim lngListNo As Long
            Dim lngSListNo As Long
            Dim strChainNo As String

            strChainNo = ""
            fltGivePoints = 0
            ' Line counter for the summary: the top-up line is 1, and each points or voucher line
            ' increments it before being numbered.
            intEsNullRowCount = 1
            dblGivingVal = 0
            If Not m_CMds Is Nothing Then
                If m_CMds.Tables.Count > 0 Then
                    intEsReadRowCount = m_CMds.Tables(0).Rows.Count
                    If intEsReadRowCount > 0 Then
                        ListBox1.Items.Clear()

                        For intI = 0 To intEsReadRowCount - 1
                            If IsDBNull(m_CMds.Tables(0).Rows(intI).Item("ItemPayVal")) = False Then
                                fltTotalFOR = m_CMds.Tables(0).Rows(intI).Item("ItemPayVal")
                                If dblPayVal = fltTotalFOR Then
                                    If IsDBNull(m_CMds.Tables(0).Rows(intI).Item("ListNo")) = False Then
                                        lngListNo = m_CMds.Tables(0).Rows(intI).Item("ListNo")
                                    Else
                                        lngListNo = 0
                                    End If

                                    If IsDBNull(m_CMds.Tables(0).Rows(intI).Item("ItemFreeVal")) = False Then
                                        dblGivingVal = m_CMds.Tables(0).Rows(intI).Item("ItemFreeVal")
                                    End If
                                    strTemp = "1.充值 " & Trim(fltTotalFOR.ToString)
                                    If dblGivingVal <> 0 Then
                                        strTemp = strTemp & " 赠送 " & Trim(dblGivingVal.ToString) & " 元"
                                    End If
                                    ListBox1.Items.Add(strTemp)

                                    If IsDBNull(m_CMds.Tables(0).Rows(intI).Item("Send_IntegVal")) = False Then
                                        fltGivePoints = m_CMds.Tables(0).Rows(intI).Item("Send_IntegVal")
                                    Else
                                        fltGivePoints = 0
                                    End If

                                    If fltGivePoints > 0 Then
                                        intEsNullRowCount = intEsNullRowCount + 1
                                        strTemp = "2.再赠送 " & Trim(fltGivePoints.ToString) & " 积分"
                                        ListBox1.Items.Add(strTemp)
                                    End If

                                    If m_CMds2 Is Nothing Then
                                        Exit For
                                    End If

                                    If m_CMds2.Tables.Count > 0 Then
                                        ' This reuses the outer row count for the voucher table.
                                        ' The outer loop always exits after this match, so its
                                        ' bound is no longer needed.
                                        intEsReadRowCount = m_CMds2.Tables(0).Rows.Count
                                        If intEsReadRowCount > 0 Then
                                            For intJ = 0 To intEsReadRowCount - 1
                                                If IsDBNull(m_CMds2.Tables(0).Rows(intJ).Item("SListNo")) = False Then
                                                    lngSListNo = m_CMds2.Tables(0).Rows(intJ).Item("SListNo")
                                                Else
                                                    lngSListNo = 0
                                                End If
                                                ' 允许重复（考虑到有些卡券面额必须重复领取才能激活使用）
                                                If lngSListNo = lngListNo Then
                                                    If IsDBNull(m_CMds2.Tables(0).Rows(intJ).Item("Item_Value")) = False Then
                                                        fltVoucherVal = m_CMds2.Tables(0).Rows(intJ).Item("Item_Value")
                                                    Else
                                                        fltVoucherVal = 0
                                                    End If
                                                    If IsDBNull(m_CMds2.Tables(0).Rows(intJ).Item("Send_VoucherCount")) = False Then
                                                        intIntTemp = m_CMds2.Tables(0).Rows(intJ).Item("Send_VoucherCount")
                                                    Else
                                                        intIntTemp = 0
                                                    End If

                                                    If IsDBNull(m_CMds2.Tables(0).Rows(intJ).Item("Chain_No")) = False Then
                                                        strChainNo = m_CMds2.Tables(0).Rows(intJ).Item("Chain_No")
                                                    Else
                                                        strChainNo = ""
                                                    End If

                                                    ' A voucher line is listed only when both count and
                                                    ' face value are positive. A non-empty Chain_No adds
                                                    ' the single-store restriction to the text.
                                                    If intIntTemp > 0 And fltVoucherVal > 0 Then
                                                        intEsNullRowCount = intEsNullRowCount + 1
                                                        If strChainNo.Length > 0 Then
                                                            strTemp = Trim(intEsNullRowCount.ToString) & ".再赠送面额为 " & Trim(fltVoucherVal.ToString) & " 的电子券 " & Trim(intIntTemp.ToString) & " 张 (仅在" & strChainNo & "店使用)"
                                                        Else
                                                            strTemp = Trim(intEsNullRowCount.ToString) & ".再赠送面额为 " & Trim(fltVoucherVal.ToString) & " 的电子券 " & Trim(intIntTemp.ToString) & " 张"
                                                        End If
                                                        ListBox1.Items.Add(strTemp)
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            ' A zero gift shows as a blank box rather than "0".
            If dblGivingVal = 0 Then
                TextBox5.Text = ""
            Else
                TextBox5.Text = Trim(dblGivingVal.ToString)
            End If

        Else
            ' The gift is a percentage of the paid amount once the threshold is reached. Example:
            ' threshold 100, rate 5, paid 200 gives 200 × 0.01 × 5 = 10.
            If dblPayVal >= m_fltPayCaseAVal Then
                dblGivingVal = dblPayVal * 0.01 * m_fltPayCaseAFree
                dblGivingVal = Round(dblGivingVal, 2)
                TextBox5.Text = Trim(dblGivingVal.ToString)
            Else
                TextBox5.Text = ""
            End If

            strTemp = "1.充值 " & Trim(dblPayVal.ToString)
            If dblGivingVal > 0 Then
                strTemp = strTemp & " 赠送 " & Trim(dblGivingVal.ToString) & " 元"
            End If
            ListBox1.Items.Clear()
            ListBox1.Items.Add(strTemp)
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Disables itself on entry so a second click cannot start another payment. Every path that
    ''' does not close the form enables it again, including errors.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrHand
        If Button4.Enabled = False Then Exit Sub
        Button4.Enabled = False
        Dim blnFlag1 As Boolean = False
        Dim dblPayForVal As Double
        Dim strReturnText As String
        strReturnText = ""

        ' The paid amount is read with StringToDouble here. The save path below still reads it
        ' with Val.
        dblPayForVal = main_ParamList.StringToDouble(TextBox4.Text)

        If dblPayForVal = 0 Then
            MsgBox("请输入要支付的金额！", MsgBoxStyle.Exclamation, "提示")
            Button4.Enabled = True
            Exit Sub
        End If

        main_payItem.ClearAll()
        main_payItem.m_strItemName = "PMS会员充值"
        main_payItem.m_strOrderNo = ""
        main_payItem.m_strRemarks = main_ParamList.m_strSelChainName
        ' The amount goes to the payment service in cents, for example 12.34 becomes 1234.
        main_payItem.m_lngPayForVal = CInt(dblPayForVal * 100)
        main_payItem.m_strMchBillNo = ""
        Call RunPayForDoWith()

        ' Return id 1 means paid, and the returned text is kept as the bill number. Id 2 means the
        ' payment service was not found. Any other id just re-enables the button.
        If main_payItem.m_intReturnID = 1 Then
            strReturnText = main_payItem.m_strReturnText
            blnFlag1 = True
        ElseIf main_payItem.m_intReturnID = 2 Then
            MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示-支付失败")
        End If

        If blnFlag1 = True Then
            ' Sets the payment type shown in ComboBox1, so SavePayForItem records this top-up
            ' under the scan-code type.
            DisplayPayType("扫码支付")
            If SavePayForItem(strReturnText) = True Then
                Button3_Click(sender, e)

                Dim dbl_PayForVal As Double
                Dim dbl_FreeVal As Double
                dbl_PayForVal = Val(TextBox4.Text)
                dbl_FreeVal = Val(TextBox5.Text)

                SMS_SendTextB(m_strVIPNo, m_strVIPSubNo, dbl_PayForVal, dbl_FreeVal)

                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        End If
        Button4.Enabled = True
        Exit Sub
ErrHand:
        Button4.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Compares trimmed entries and adds the item only when it is missing. It then sets the text,
    ''' which SavePayForItem reads as the payment type.
    ''' </summary>
    Private Sub DisplayPayType(ByVal p_strItem As String)
        On Error GoTo ErrHand

        p_strItem = Trim(p_strItem)
        Dim intI As Integer
        Dim intTemp As Integer
        Dim blnIsExist As Boolean
        blnIsExist = False

        intTemp = ComboBox1.Items.Count
        If intTemp > 0 Then
            For intI = 0 To intTemp - 1
                If Trim(ComboBox1.Items().Item(intI)) = p_strItem Then
                    blnIsExist = True
                    Exit For
                End If
            Next
        End If
        If blnIsExist = False Then
            ComboBox1.Items.Add(p_strItem)
        End If

        ComboBox1.Text = Trim(p_strItem)
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the scheme picker for the loaded type-2 scheme. A confirmed choice is written into
    ''' TextBox4, and that edit fires TextChanged, which recomputes the gift and summary.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ErrHand
        Dim dlgInto As New frmSelectPayForCase
        dlgInto.m_strPayCaseListNo = m_strPayCaseListNo
        dlgInto.ShowDialog()
        If dlgInto.m_blnUpdateFlag = True Then
            TextBox4.Text = dlgInto.m_fltSelPayVal
        End If
        dlgInto.Dispose()
        dlgInto = Nothing

        If TextBox4.Enabled = True Then
            TextBox4.Focus()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
