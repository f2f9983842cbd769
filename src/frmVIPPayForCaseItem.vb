''' <summary>
''' 固定充值金额方案的一个充值项目:返回充值金额、赠送金额、赠送积分和适用分店,由调用者保存到VIP_PayForCaseItem。
''' 已保存的项目(m_strListNo不为"0")在此维护其赠送的电子券(VIP_PayForCaseItemSub),经frmVIPPayForCaseItemSub选择。
''' </summary>
Public Class frmVIPPayForCaseItem
    Public m_blnIsNewFlag As Boolean
    Public m_fltPayVal As Double            '充值金额
    Public m_fltFreeVal As Double           '赠送金额
    Public m_fltSendIntegral As Double      '赠送积分
    Public m_strChainNo As String = ""      '适用分店,""为所有分店
    Public m_strListNo As String = "0"      '充值项目VIP_PayForCaseItem.ListNo,未保存为"0"
    Public m_blnUpdateFlag As Boolean

    Private Sub frmVIPPayForCaseItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPPayForCaseItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand
        Dim i As Long
        Dim strText As String

        Call SetFormIcon(Me)
        ' A blank or non-numeric list number is treated as "0", the unsaved state, which disables
        ' the voucher buttons below.
        If Trim(m_strListNo) = "" Or Not IsNumeric(m_strListNo) Then m_strListNo = "0"

        TextBox1.Text = Trim(m_fltPayVal.ToString)
        TextBox2.Text = Trim(m_fltFreeVal.ToString)
        TextBox3.Text = Trim(m_fltSendIntegral.ToString)

        ComboBox1.Items.Add("<所有>")
        ' "<所有>" is selected first and stays selected unless a branch row matches m_strChainNo.
        ComboBox1.SelectedIndex = 0
        sqlstr = "Select Chain_No,Chain_Name From Chain_Infor Order By Chain_No"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    strText = Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_Name").ToString)
                    ComboBox1.Items.Add(strText)
                    ' The match requires the text to start with the number followed by "|", so
                    ' branch "01" selects "01|…" but not "012|…".
                    If Trim(m_strChainNo) <> "" And InStr(strText, Trim(m_strChainNo) & "|") = 1 Then ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                Next
            End If
            mds.Clear()
        End If

        '只有已保存的项目才能设置赠送的电子券
        ButtonS1.Enabled = (m_strListNo <> "0")
        ButtonS2.Enabled = ButtonS1.Enabled
        ButtonS3.Enabled = ButtonS1.Enabled
        Label5.Visible = Not ButtonS1.Enabled
        If m_strListNo <> "0" Then Call RefreshVoucherList()

        ' Reset on every load, and only Button1_Click sets it, so closing with Escape or Button2
        ' reports no change.
        m_blnUpdateFlag = False
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    '刷新本项目赠送的电子券
    Private Sub RefreshVoucherList()
        On Error GoTo ErrorHand
        Dim i As Long
        Dim itemA As ListViewItem
        Dim strText As String

        ListView1.Items.Clear()
        ' Each row joins one sub row of this item to its voucher type in TR_Vouchers_Type; a sub
        ' row whose VTListNo has no type row is not listed.
        sqlstr = "Select a.VTListNo,a.Send_VoucherCount,b.Item_Type,b.Item_Value,b.Item_Days,b.Chain_No From VIP_PayForCaseItemSub a,TR_Vouchers_Type b Where a.VTListNo=b.ListNo And a.SListNo=? Order By b.Item_Type"
        mds = GetDateSet(sqlstr, New Object() {CLng(m_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    With mds.Tables(0).Rows(CInt(i))
                        itemA = New ListViewItem(Trim(.Item("Item_Type").ToString))
                        itemA.SubItems.Add(Trim(main_ParamList.StringToDouble(.Item("Item_Value").ToString).ToString))
                        itemA.SubItems.Add(Trim(.Item("Item_Days").ToString))
                        strText = Trim(.Item("Chain_No").ToString)
                        ' An empty Chain_No on the voucher type is shown as "所有".
                        If strText = "" Then strText = "所有"
                        itemA.SubItems.Add(strText)
                        itemA.SubItems.Add(Trim(.Item("Send_VoucherCount").ToString))
                        ' The Tag keeps VTListNo, which ButtonS2 and ButtonS3 use together with
                        ' SListNo as the key of the sub row.
                        itemA.Tag = Trim(.Item("VTListNo").ToString)
                    End With
                    ListView1.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    '本项目是否已赠送此类电子券(p_strOldVTListNo为正在修改的那一条)
    Private Function ExistsVoucher(ByVal p_strVTListNo As String, ByVal p_strOldVTListNo As String) As Boolean
        ' When editing type 5 and keeping it, VTListNo<>5 excludes that row and the check passes;
        ' changing it to 7 fails if 7 is already on this item. An add passes "0" as the old
        ' number. There is no error trap here, so a failed CLng goes to the caller's handler.
        ExistsVoucher = False
        sqlstr = "Select VTListNo From VIP_PayForCaseItemSub Where SListNo=? And VTListNo=? And VTListNo<>?"
        mds = GetDateSet(sqlstr, New Object() {CLng(m_strListNo), CLng(p_strVTListNo), CLng(p_strOldVTListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ExistsVoucher = (mds.Tables(0).Rows.Count > 0)
            End If
            mds.Clear()
        End If
        If ExistsVoucher Then MsgBox("该充值项目已经赠送这种电子券！", MsgBoxStyle.Exclamation, "提示")
    End Function

    '添加电子券
    Private Sub ButtonS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.Click
        On Error GoTo ErrorHand
        Dim frm As New frmVIPPayForCaseItemSub
        ' "0" and a count of 1 are the defaults for a new voucher; the sub form returns the chosen
        ' type and count in the same two fields.
        frm.m_strVTListNo = "0"
        frm.m_intVoucherCount = 1
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            If ExistsVoucher(frm.m_strVTListNo, "0") = False Then
                sqlstr = "Insert Into VIP_PayForCaseItemSub(SListNo,VTListNo,Send_VoucherCount) Values(?,?,?)"
                If RunCommSql(sqlstr, New Object() {CLng(m_strListNo), CLng(frm.m_strVTListNo), frm.m_intVoucherCount}, True, False) Then
                    Call RefreshVoucherList()
                End If
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    '编辑电子券
    Private Sub ButtonS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS2.Click
        On Error GoTo ErrorHand
        Dim strOldVTListNo As String
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        strOldVTListNo = Trim(ListView1.SelectedItems(0).Tag)

        Dim frm As New frmVIPPayForCaseItemSub
        frm.m_strVTListNo = strOldVTListNo
        ' SubItems(4) is the Send_VoucherCount column, the last one added in RefreshVoucherList.
        frm.m_intVoucherCount = CInt(main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(4).Text))
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            If ExistsVoucher(frm.m_strVTListNo, strOldVTListNo) = False Then
                ' The WHERE uses the old type number, so the row is still found when the type
                ' itself changes.
                sqlstr = "Update VIP_PayForCaseItemSub Set VTListNo=?,Send_VoucherCount=? Where SListNo=? And VTListNo=?"
                If RunCommSql(sqlstr, New Object() {CLng(frm.m_strVTListNo), frm.m_intVoucherCount, CLng(m_strListNo), CLng(strOldVTListNo)}, True, False) Then
                    Call RefreshVoucherList()
                End If
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    '删除电子券
    Private Sub ButtonS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS3.Click
        On Error GoTo ErrorHand
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("确实要删除选择的赠送电子券吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "Delete From VIP_PayForCaseItemSub Where SListNo=? And VTListNo=?"
        ' Deletes the sub row keyed by this item and the selected row's Tag, then reloads the
        ' list.
        If RunCommSql(sqlstr, New Object() {CLng(m_strListNo), CLng(ListView1.SelectedItems(0).Tag)}, True, False) Then
            Call RefreshVoucherList()
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click edits only when the buttons are enabled, which means the item has been
        ' saved.
        If ButtonS2.Enabled Then Call ButtonS2_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ID As Integer
        ' Only the pay amount is checked; the free amount and the points are taken as
        ' StringToDouble converts them.
        If main_ParamList.StringToDouble(TextBox1.Text) <= 0 Then
            MsgBox("请输入充值金额！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        m_fltPayVal = main_ParamList.StringToDouble(TextBox1.Text)
        m_fltFreeVal = main_ParamList.StringToDouble(TextBox2.Text)
        m_fltSendIntegral = main_ParamList.StringToDouble(TextBox3.Text)
        ' "003|East" gives ID 4 and m_strChainNo "003"; "<所有>" has no "|", so it becomes "", which
        ' means all branches.
        ID = InStr(ComboBox1.Text, "|")
        If ID > 0 Then
            m_strChainNo = Trim(Mid(ComboBox1.Text, 1, ID - 1))
        Else
            m_strChainNo = ""
        End If
        ' The values are only handed back through the public fields; the caller should read them
        ' only when this flag is True.
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
