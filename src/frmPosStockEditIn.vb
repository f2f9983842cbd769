''' <summary>
''' Edits one purchase bill, or a purchase-return bill when m_blnTHFlag is set, as a header row in
''' Pos_Stock_Bill plus detail rows in Pos_Stock_List linked by BListNo. The caller sets
''' m_strListNo, m_blnNewFlag and m_blnReadOnly before showing the form. Load fills the supplier,
''' depot and handler lists, loads an existing bill, and locks editing when read-only or when the
''' stored BillState is above zero. Items are chosen in frmPosItemSel and copied back into
''' ListView1. SaveStockBill writes the header and all details through one RunCommSql call, and
''' auditing saves first and then calls CheckStockBillList.
''' </summary>
Public Class frmPosStockEditIn
    ' 采购入库单;采购退货单(frmPosStockEditTH)也用本窗体,只是单据类型不同。
    ' 单据保存后为未审核状态,可修改或删除;审核后库存按单据增减(mdlStock.CheckStockBillList),不能再修改。
    Public m_strListNo As String                     '单据编号(Pos_Stock_Bill.List_No),新单据为"0"
    ''' <summary>
    ''' After the first successful insert this is cleared, so saving the same form again updates the
    ''' bill just created.
    ''' </summary>
    Public m_blnNewFlag As Boolean                   '新建单据的标志
    Public m_blnReadOnly As Boolean                  '只查看单据
    ''' <summary>
    ''' The flag is reset at the end of Load and set True after each successful save, so the caller
    ''' can read it once the dialog closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                '单据是否更新的标志
    ''' <summary>
    ''' The flag selects the "CT"/"CG" detail type, the number kind 2/1, and the BType text, and it
    ''' is passed to the item selector.
    ''' </summary>
    Protected m_blnTHFlag As Boolean                 '采购退货单的标志
    ''' <summary>
    ''' Set from GetNewPosStockBillNo on the first save, or read from the stored bill.
    ''' </summary>
    Private m_strBillNo As String                    '单据号

    Private Sub frmPosStockEditIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then    '保存
            ' F1 saves only while Button1 is enabled, so a read-only bill cannot be saved from the
            ' keyboard.
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then  '返回
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosStockEditIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_strBillNo = ""
        TextBox1.Text = ""
        TextBox6.Text = Trim(main_ParamList.m_strUserName)
        DateTimePicker1.Value = Now
        ' InitBasic must run before InitBillInfor. InitBasic clears and refills the lists that
        ' SetComboText later extends with stored values.
        Call InitBasic()
        If m_blnNewFlag = False Then Call InitBillInfor()
        Call RefreshSumTotle()

        ' This is checked after InitBillInfor so that a bill found to be audited is locked as
        ' well.
        If m_blnReadOnly Then
            GroupBox2.Enabled = False
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        End If
        ' Reset last so that loading the form does not count as an update.
        m_blnUpdateFlag = False
    End Sub

    '供应商、仓库与经办人
    Private Sub InitBasic()
        On Error GoTo L0
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        ' A single UNION query returns three kinds of row tagged by IdTemp: 1 for depots, 2 for
        ' suppliers whose Comp_State is not 1, and 3 for handler names. The parameters bind in
        ' order as chain, pos, chain, local chain.
        sqlstr = "Select 1 As IdTemp,Depot_Name As ItemText,'' As ItemNo From Pos_Depot Where Chain_No=? And Pos_No=?"
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,Comp_Name As ItemText,Comp_No As ItemNo From Pos_Company Where Chain_No=? And (Comp_State Is Null Or Comp_State<>1)"
        sqlstr = sqlstr & " UNION Select 3 As IdTemp,Item_Value As ItemText,'' As ItemNo From Pmbasic_Inform Where Basic_Type='库存经办人' And Item_Temp=?"
        sqlstr = sqlstr & " Order By IdTemp ASC,ItemNo ASC,ItemText ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Integer
                Dim strItem As String
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                        strItem = Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                        ' IdTemp picks the target combo. Suppliers are shown as "no|name", which
                        ' SaveStockBill splits at the first "|".
                        Select Case CInt(mds.Tables(0).Rows(i).Item("IdTemp"))
                            Case 1
                                ComboBox2.Items.Add(strItem)
                            Case 2
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString) & "|" & strItem)
                            Case 3
                                ComboBox3.Items.Add(strItem)
                        End Select
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' The first depot is preselected so a new bill has a default depot. Supplier and handler
        ' start empty.
        If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '已被删除的供应商或仓库仍按单据显示
    Private Sub SetComboText(ByVal p_objCombo As ComboBox, ByVal p_strText As String)
        ' Empty values are skipped. A stored value missing from the list, such as a supplier with
        ' Comp_State 1, is added so the bill still shows it.
        If Trim(p_strText) = "" Then Exit Sub
        If Not p_objCombo.Items.Contains(p_strText) Then p_objCombo.Items.Add(p_strText)
        p_objCombo.Text = p_strText
    End Sub

    '读取单据信息
    Private Sub InitBillInfor()
        On Error GoTo L0
        Dim itmX As ListViewItem
        Dim i As Integer

        sqlstr = "Select * From Pos_Stock_Bill Where List_No=?"
        ' List_No binds as an integer through Val, so non-numeric text becomes 0.
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        If Not IsDBNull(.Item("Bill_No")) Then m_strBillNo = Trim(.Item("Bill_No").ToString)
                        TextBox1.Text = m_strBillNo
                        If Not IsDBNull(.Item("Made_Time")) Then DateTimePicker1.Value = .Item("Made_Time")
                        If Not IsDBNull(.Item("Made_Man")) Then TextBox6.Text = Trim(.Item("Made_Man").ToString)
                        ' The supplier is built into the same "no|name" form as InitBasic so that
                        ' Contains matches an existing entry.
                        If Not IsDBNull(.Item("Comp_No")) Then SetComboText(ComboBox1, Trim(.Item("Comp_No").ToString) & "|" & Trim(.Item("Comp_Name").ToString))
                        If Not IsDBNull(.Item("DepotName")) Then SetComboText(ComboBox2, Trim(.Item("DepotName").ToString))
                        If Not IsDBNull(.Item("UserName")) Then ComboBox3.Text = Trim(.Item("UserName").ToString)
                        If Not IsDBNull(.Item("OrderNo")) Then TextBox2.Text = Trim(.Item("OrderNo").ToString)
                        If Not IsDBNull(.Item("PayForVal")) Then TextBox3.Text = Trim(.Item("PayForVal").ToString)
                        If Not IsDBNull(.Item("PaySendVal")) Then TextBox4.Text = Trim(.Item("PaySendVal").ToString)
                        If Not IsDBNull(.Item("Remarks")) Then TextBox5.Text = Trim(.Item("Remarks").ToString)
                        If Not IsDBNull(.Item("BillState")) Then
                            ' A BillState above zero makes the bill read-only. A value of 0 or
                            ' NULL stays editable, matching the state test in SaveStockBill.
                            If .Item("BillState") > 0 Then m_blnReadOnly = True
                        End If
                    End With
                End If
            End If
            mds.Clear()
        End If

        '单据明细
        ListView1.Items.Clear()
        ' Column order sets the subitem indices that RefreshSumTotle and SaveStockBill read: 3 is
        ' price, 4 is count, 5 is value and 6 is type.
        sqlstr = "Select Item_No,Item_Name,Item_Unite,Item_Price,Item_Count,Item_Value,Item_Type From Pos_Stock_List Where BListNo=? Order By Item_No ASC"
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itmX = New ListViewItem
                    itmX.Text = Trim(mds.Tables(0).Rows(i).Item("Item_No").ToString)
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Price").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Count").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Value").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Type").ToString))
                    ListView1.Items.Add(itmX)
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '合计数量与金额
    Private Sub RefreshSumTotle()
        Dim p_sumCount As Double = 0
        Dim p_sumLine As Double = 0
        Dim itmX As ListViewItem
        For Each itmX In ListView1.Items
            ' Val reads the leading number, and text counts as 0. For example, counts 2 and 3.5
            ' with values 10 and 7.246 give 数量 5.5 and 金额 17.25.
            p_sumCount += Val(itmX.SubItems(4).Text)
            p_sumLine += Val(itmX.SubItems(5).Text)
        Next
        Label9.Text = "合计=> 数量:" & Trim(p_sumCount.ToString) & "    金额:" & Trim(Math.Round(p_sumLine, 2).ToString)
    End Sub

    '选择项目: 已有的明细带入选择窗体,确定后以选择结果为单据明细
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmSel As New frmPosItemSel
        Dim itmX As ListViewItem
        ' The rows are cloned into the selector so its edits do not touch this list unless they
        ' are confirmed.
        frmSel.m_blnIsCTFlag = m_blnTHFlag
        For Each itmX In ListView1.Items
            frmSel.ListView2.Items.Add(CType(itmX.Clone, ListViewItem))
        Next
        frmSel.ShowDialog()
        ' The rows are replaced and the totals recomputed only when the selector sets
        ' m_blnUpdateFlag.
        If frmSel.m_blnUpdateFlag Then
            ListView1.Items.Clear()
            For Each itmX In frmSel.ListView2.Items
                ListView1.Items.Add(CType(itmX.Clone, ListViewItem))
            Next
            Call RefreshSumTotle()
        End If
        frmSel.Dispose()
        frmSel = Nothing
    End Sub

    '保存单据
    Private Function SaveStockBill() As Boolean
        On Error GoTo L0
        SaveStockBill = False
        ' InStr is 1-based and returns 0 when no "|" is present. For "S01|Acme" it gives 4, so
        ' Mid(1, 3) is "S01" and Mid(5) is "Acme".
        Dim lngPos As Integer = InStr(ComboBox1.Text, "|")
        If lngPos < 1 Then
            MsgBox("请选择供应商！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(ComboBox2.Text) = "" Then
            MsgBox("请选择仓库！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If ListView1.Items.Count < 1 Then
            MsgBox("请选择单据项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' Empty amount boxes are allowed, because Val turns them into 0 when saving.
        If (Trim(TextBox3.Text) <> "" And Not IsNumeric(Trim(TextBox3.Text))) Or (Trim(TextBox4.Text) <> "" And Not IsNumeric(Trim(TextBox4.Text))) Then
            MsgBox("请输入正确的金额！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' This type is written into every detail row, and on update it also limits which old
        ' details are deleted.
        Dim strType As String = IIf(m_blnTHFlag, "CT", "CG")
        Dim dblCount As Double = 0
        Dim dblValue As Double = 0
        Dim itmX As ListViewItem
        For Each itmX In ListView1.Items
            dblCount += Val(itmX.SubItems(4).Text)
            dblValue += Val(itmX.SubItems(5).Text)
        Next

        Dim lstValues As New List(Of Object)
        ' The order of objHead matches the first eleven markers of both the insert and the update,
        ' so both statements must change together.
        Dim objHead() As Object = {DateTimePicker1.Value, Trim(Mid(ComboBox1.Text, 1, lngPos - 1)), Trim(Mid(ComboBox1.Text, lngPos + 1)), Trim(ComboBox3.Text), Trim(ComboBox2.Text), _
                                   dblCount, Math.Round(dblValue, 2), Val(TextBox3.Text), Val(TextBox4.Text), Trim(TextBox2.Text), Trim(TextBox5.Text)}
        Dim strWhere As String
        If m_blnNewFlag Then
            ' A new bill gets its number first. An empty number aborts the save before anything is
            ' written, and the insert stores BillState as the literal 0.
            m_strBillNo = GetNewPosStockBillNo(True, IIf(m_blnTHFlag, 2, 1), Trim(main_ParamList.m_strSelChainNo))
            If Trim(m_strBillNo) = "" Then
                MsgBox("获取单据号失败！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
            sqlstr = "Insert Into Pos_Stock_Bill(Made_Time,Comp_No,Comp_Name,UserName,DepotName,ItemCount,ItemValue,PayForVal,PaySendVal,OrderNo,Remarks"
            sqlstr = sqlstr & ",Bill_No,Chain_No,Pos_No,BType,BillState,Made_Man) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,?)"
            lstValues.AddRange(objHead)
            lstValues.AddRange(New Object() {m_strBillNo, Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strLocalPosNo), IIf(m_blnTHFlag, "退货", "采购"), Trim(main_ParamList.m_strUserName)})
            ' Detail inserts for a new bill find their header by Bill_No and chain, because
            ' List_No is not known until the header exists.
            strWhere = " Where Bill_No=? And Chain_No=?"
        Else
            sqlstr = "Update Pos_Stock_Bill Set Made_Time=?,Comp_No=?,Comp_Name=?,UserName=?,DepotName=?,ItemCount=?,ItemValue=?,PayForVal=?,PaySendVal=?,OrderNo=?,Remarks=?"
            ' The update and the delete below both touch only a bill whose BillState is 0 or NULL,
            ' so an audited bill stays unchanged.
            sqlstr = sqlstr & " Where List_No=? And (BillState=0 Or BillState Is Null)"
            lstValues.AddRange(objHead)
            lstValues.Add(CInt(Val(m_strListNo)))
            ' Old details are deleted and then reinserted from the current list. The subquery
            ' applies the same state guard to the delete.
            sqlstr = sqlstr & ";Delete From Pos_Stock_List Where BListNo=? And Bill_Type=? And BListNo In (Select List_No From Pos_Stock_Bill Where List_No=? And (BillState=0 Or BillState Is Null))"
            lstValues.AddRange(New Object() {CInt(Val(m_strListNo)), strType, CInt(Val(m_strListNo))})
            strWhere = " Where List_No=? And (BillState=0 Or BillState Is Null)"
        End If

        '单据明细
        For Each itmX In ListView1.Items
            sqlstr = sqlstr & ";Insert Into Pos_Stock_List(BListNo,Bill_Type,Item_No,Item_Name,Item_Unite,Item_Price,Item_Count,Item_Value,Item_Type,DepotName)"
            ' Each detail takes BListNo from the header's List_No through INSERT…SELECT. For a new
            ' bill with 2 items, the bound values number 16 + 2×11 = 38.
            sqlstr = sqlstr & " Select List_No,?,?,?,?,?,?,?,?,? From Pos_Stock_Bill" & strWhere
            lstValues.AddRange(New Object() {strType, Trim(itmX.Text), Trim(itmX.SubItems(1).Text), Trim(itmX.SubItems(2).Text), Val(itmX.SubItems(3).Text), _
                                             Val(itmX.SubItems(4).Text), Val(itmX.SubItems(5).Text), Trim(itmX.SubItems(6).Text), Trim(ComboBox2.Text)})
            If m_blnNewFlag Then
                lstValues.AddRange(New Object() {m_strBillNo, Trim(main_ParamList.m_strSelChainNo)})
            Else
                lstValues.Add(CInt(Val(m_strListNo)))
            End If
        Next

        ' The whole batch runs in one call. If it fails, the bill number, flags and text box stay
        ' as they were.
        If RunCommSql(sqlstr, lstValues.ToArray, False, False) Then
            If m_blnNewFlag Then
                ' List_No is looked up by bill number so that later saves and the audit address
                ' the stored row.
                m_strListNo = GetBillListFromStockBillNo(True, m_strBillNo)
                m_blnNewFlag = False
                WriteUsedInform(False, "添加库存单据:" & Trim(m_strBillNo) & ",ListNo:" & Trim(m_strListNo))
            Else
                WriteUsedInform(False, "修改库存单据:" & Trim(m_strBillNo) & ",ListNo:" & Trim(m_strListNo))
            End If
            TextBox1.Text = m_strBillNo
            m_blnUpdateFlag = True
            SaveStockBill = True
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveStockBill() Then Me.Close()
    End Sub

    '审核单据: 先保存,再按单据增减库存
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MsgBox("审核后单据不能再修改,库存将按本单据更新。确实要审核该单据吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' Saving first makes the audit apply what is on screen, and a failed save stops the audit.
        If SaveStockBill() = False Then Exit Sub
        If CheckStockBillList(m_strListNo, False) Then
            WriteUsedInform(False, "审核库存单据:" & Trim(m_strBillNo) & ",ListNo:" & Trim(m_strListNo))
            ' The form closes only when the audit succeeds. Otherwise the saved bill stays open.
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the selector only while the bill is editable.
        If Button3.Enabled Then Button3_Click(sender, e)
    End Sub
End Class
