Option Strict Off
Option Explicit On

''' <summary>
''' Edits one order bill. ListView1 shows the catalog, filtered by TextBox7, and ListView2 shows the
''' items on the bill. The header lives in the text boxes, NumericUpDown1 and ComboBox1. For an
''' existing bill, each item added or deleted and each card or customer pick is written to Bill_Main
''' or Bill_Item at once. For a new bill, everything stays in the controls until Button3 inserts the
''' header and then the rows. After closing, the caller reads m_blnUpdateFlag and m_blnIsRetReck.
''' </summary>
Public Class frmBillEdit
    ''' <summary>
    ''' Set by the caller before the form loads. It chooses between the insert and update paths in
    ''' InitControl, SaveBillMain, SaveBillItemList, AddSelItemToList, Button1, Button6 and Button7.
    ''' </summary>
    Public m_blnNewFlag As Boolean        '是否新增点单
    ''' <summary>
    ''' Load resets it to False. It becomes True after a full save, or after a card or customer pick
    ''' is written for an existing bill. The caller can read it to see whether the database changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean     '是否修改
    ''' <summary>
    ''' This value is joined unquoted into the WHERE clauses, so it must be numeric text for an
    ''' existing bill. After a new header is inserted, it is replaced by the value looked up from
    ''' the new bill number.
    ''' </summary>
    Public m_strListNo As String          '<本>单标识(为"0"时表示是新单据)
    ''' <summary>
    ''' Load clears it. Button5 sets it before saving or closing, so the caller can tell a checkout
    ''' request from a plain close.
    ''' </summary>
    Public m_blnIsRetReck As Boolean      '是否结账
    ''' <summary>
    ''' Both totals are rebuilt from ListView2 by RefreshSumTotle or from Bill_Item by
    ''' RefreshBillItemList. SaveBillMain writes them into Item_Count and Item_Value.
    ''' </summary>
    Private m_fltSumItemCount As Double   '商品合计数量
    Private m_fltSumItemValue As Double   '商品合计金额
    ''' <summary>
    ''' Only filled for a new bill. SaveBillMain regenerates the bill number from this same
    ''' timestamp at save time.
    ''' </summary>
    Private m_datSerDateTemp As Date      '临时服务器当前时间
    ''' <summary>
    ''' Stays True for the whole of Load, so the TextChanged, ValueChanged and SelectedIndexChanged
    ''' handlers neither re-query nor mark the bill modified while controls are being filled.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean '是否第一次刷新数据
    Private m_strBillState As String       '单据状态
    ''' <summary>
    ''' Checked by FormClosing and Button5 to decide whether a save must run first. Button3_Click
    ''' clears it only when both saves succeed.
    ''' </summary>
    Private m_blnModifyFlg As Boolean     '点单是否已修改

#Region "窗体全局事件"
    ''' <summary>
    ''' Saving here goes through Button3_Click. When that succeeds it clears the flag itself and
    ''' asks the form to close.
    ''' </summary>
    Private Sub frmBillEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '判断当前点单是否已经修改,如果已修改在窗体关闭前自动保存该单据
        If (m_blnModifyFlg) Then
            Button3_Click(sender, e)
            ' The flag is still set when the save failed or Button3 is disabled. Answering No
            ' keeps the form open.
            If (m_blnModifyFlg) Then e.Cancel = (MsgBox("点单未能保存,确实要放弃修改并关闭吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No)
        End If
    End Sub

    ''' <summary>
    ''' Each shortcut checks the button's Enabled state, so a button turned off by RefreshUseLimit
    ''' cannot be triggered from the keyboard either.
    ''' </summary>
    Private Sub frmBillEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then      '关闭窗体
            If Button4.Enabled = True Then Button4_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F1) Then          '保存点单
            If Button3.Enabled = True Then Button3_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F4) Then          '结账
            If Button5.Enabled = True Then Button5_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F7) Then          '维护客户
            If Button7.Enabled = True Then Button7_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F8) Then
            ' F8 opens the member card reader.
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub
#End Region

#Region "窗体初始化"
    ''' <summary>
    ''' Order matters. InitControl must reset or fill the header before RefreshBillMain overwrites
    ''' it. The catalog is loaded before the bill items. All of this runs with m_blnIsFristRefresh
    ''' True.
    ''' </summary>
    Private Sub frmBillEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)

        '开始设置初始化标志
        m_blnIsFristRefresh = True
        InitControl()
        RefreshPOSStockCount()   '刷新点单时未发生变化的库存数量
        InitBasic()
        RefreshUseLimit()        '权限入口刷新
        RefreshItemList()        '商品列表刷新
        ' A new bill starts with an empty ListView2 and zero totals from InitControl.
        If m_blnNewFlag = False Then
            RefreshBillMain()       '主单据信息刷新
            RefreshBillItemList()   '从单据商品刷新
        End If

        ' The flags are cleared only after every control is filled, so nothing done during loading
        ' counts as a user edit.
        m_blnUpdateFlag = False
        m_blnIsFristRefresh = False
        m_blnModifyFlg = False   '初始化时设置为未修改

        m_blnIsRetReck = False  '目前还没有进行结账
    End Sub

    '刷新点单时未发生变化的库存数量
    Private Sub RefreshPOSStockCount()
        ' Any failure of the stored procedure is swallowed, and loading continues.
        On Error GoTo L0

        ' This call passes 1 as the second argument. RefreshItemList passes 0 to the same
        ' procedure before every catalog load.
        mdlDataBase.sqlstr = " EXECUTE Pos_StockUpdateItemCountTemp '" & Trim(main_ParamList.m_strSelChainNo) & "',1"
        mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub RefreshUseLimit()
        ' The permission keys control checkout (Button5) and item deletion (Button6). A disabled
        ' button also blocks its keyboard shortcut.
        If (mdlPublic.GetUserLimits("men_bar106") = True) Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If

        '删除点单菜单权限
        If (mdlPublic.GetUserLimits("men_bar105") = True) Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If

        ' Column 13 shows Item_LaveTemp. When stock is not used, it is hidden and the name column
        ' grows by the same 50, from 118 to 168.
        If (main_ParamList.m_blnUseStockFlag = True) Then
            ListView1.Columns(1).Width = 118
            ListView1.Columns(13).Width = 50
        Else
            ListView1.Columns(13).Width = 0 '不启用库存时显示
            ListView1.Columns(1).Width = 168
        End If
    End Sub

    ''' <summary>
    ''' For a new bill, this generates the number, time, maker and point-of-sale fields. For an
    ''' existing bill, it blanks the header so RefreshBillMain can fill only the non-null columns.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo L0
        If m_blnNewFlag = True Then
            ' "0" marks a bill that is not yet in Bill_Main. It is replaced after SaveBillMain
            ' inserts the header.
            m_strListNo = "0"

            m_datSerDateTemp = GetServerDate(True)
            TextBox1.Text = CreateNewBillNo(m_datSerDateTemp)
            ' Each part is zero-padded, so a month of 3 becomes "03". This matches the "yyyy-MM-dd
            ' HH:mm" format that RefreshBillMain uses for saved bills.
            TextBox2.Text = CStr(m_datSerDateTemp.Year.ToString("D4")) & "-" & CStr(m_datSerDateTemp.Month.ToString("D2")) & "-" & CStr(m_datSerDateTemp.Day.ToString("D2")) & " " & CStr(m_datSerDateTemp.Hour.ToString("D2")) & ":" & CStr(m_datSerDateTemp.Minute.ToString("D2"))
            TextBox3.Text = Trim(main_ParamList.m_strUserName)
            TextBox4.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""
            '将TextBox8.Tag中保存客户流水号
            TextBox8.Text = ""
            ' A Tag of "0" means no customer is chosen. SaveBillMain reads it with Val into
            ' Custom_ListNo.
            TextBox8.Tag = "0"
            TextBox9.Text = Trim(main_ParamList.m_strLocalPosNo)

            ' The value is saved as Custom_Count, and 1 is the default head count.
            NumericUpDown1.Value = 1

            m_strBillState = "未结"
            m_fltSumItemCount = 0
            m_fltSumItemValue = 0
            Exit Sub
        End If

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""

        '将TextBox8.Tag中保存客户流水号
        TextBox8.Text = ""
        TextBox8.Tag = "0"
        TextBox9.Text = ""
        NumericUpDown1.Value = 1

        m_strBillState = "未结"
        m_fltSumItemCount = 0
        m_fltSumItemValue = 0

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with the salespeople of the selected chain, and the chosen text is saved as
    ''' ReturnMan. The leading empty entry lets a bill have no salesperson. Rows with a null name
    ''' are skipped.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        '初始化营销员信息
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("")
        ComboBox1.Text = ""
        mdlDataBase.sqlstr = "Select Pos_No,Saler_Name From Pos_Saler"

        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By Pos_No ASC,Saler_Name ASC"

        mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngCount As Long
                Dim lngRow As Long
                Dim strTextItem As String

                lngCount = mds.Tables(0).Rows.Count
                If (lngCount > 0) Then
                    lngCount = lngCount - 1
                    For lngRow = 0 To lngCount
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Saler_Name"))) Then
                            strTextItem = Trim(mds.Tables(0).Rows(lngRow).Item("Saler_Name"))
                            ComboBox1.Items.Add(strTextItem)
                        End If
                    Next
                End If
            End If
            ' Emptying the shared data set after reading keeps the next query from seeing these
            ' rows.
            mds.Clear()
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs on Load and again on every change to TextBox7. It rebuilds ListView1 from Item_List
    ''' joined with Item_Type for the selected chain and keeps the same row position selected.
    ''' Errors abandon the rebuild without a message.
    ''' </summary>
    Private Sub RefreshItemList()
        Dim objListItem As ListViewItem
        Dim lngCount As Long
        Dim lngRow As Long
        Dim intSelIndex As Integer

        On Error GoTo L0

        '更新库存数量
        mdlDataBase.sqlstr = " EXECUTE Pos_StockUpdateItemCountTemp '" & Trim(main_ParamList.m_strSelChainNo) & "',0"
        mdlDataBase.RunCommSql(mdlDataBase.sqlstr, True, False)

        ' The index must be taken before Clear, which drops the selection.
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems.Item(0).Index
        Else
            intSelIndex = 0
        End If
        ListView1.Items.Clear()

        mdlDataBase.sqlstr = "SELECT a.*,b.Type_Name From Item_List a,Item_Type b Where a.Type_ListNo=b.List_No And b.Chain_No='"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(main_ParamList.m_strSelChainNo) & "'"

        ' The filter matches a prefix of Item_No, or any part of Item_Name or Item_Spell. Typing
        ' ab gives Item_No Like 'ab%' Or Item_Name Like '%ab%' Or Item_Spell Like '%ab%'. Quotes
        ' are doubled, so O'K is sent as 'O''K'.
        If Trim(TextBox7.Text).Length > 0 Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And (a.Item_No Like '" & Replace(Trim(TextBox7.Text), "'", "''") & "%'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Or a.Item_Name Like '%" & Replace(Trim(TextBox7.Text), "'", "''") & "%'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Or a.Item_Spell Like '%" & Replace(Trim(TextBox7.Text), "'", "''") & "%')"
        End If

        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By a.Item_No ASC"

        mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If (lngCount > 0) Then
                    lngCount = lngCount - 1
                    For lngRow = 0 To lngCount
                        ' Column layout: 0 number, 1 name, 2 unit, 3 price, 4 VIP price, 5 price
                        ' flag, 6 rate flag, 7 points flag, 8 cost, 9 type name, 10 stock flag, 11
                        ' return value, 12 return factor, 13 stock count. AddSelItemToList reads
                        ' it by these indexes.
                        objListItem = New ListViewItem
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_No"))) Then
                            objListItem.Text = mds.Tables(0).Rows(lngRow).Item("Item_No")
                        Else
                            objListItem.Text = " "
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Name"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_Name")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Unite"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_Unite")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Price"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_Price").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_PriceVIP"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_PriceVIP").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        ' Flag columns are reduced to "1" for any value above zero, and to "0" for
                        ' zero, negative or null. AddSelItemToList and SaveBillItemList compare
                        ' them as text.
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_PriceFlg"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Item_PriceFlg") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_RateFlg"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Item_RateFlg") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_IntegFlg"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Item_IntegFlg") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_CostVal"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_CostVal").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Type_Name"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Type_Name").ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("StockFlag"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("StockFlag") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("ReturnVal"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("ReturnVal").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("ReturnPer"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("ReturnPer").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_LaveTemp"))) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Item_LaveTemp").ToString))
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        ' The Tag keeps the catalog List_No as text, or "0" when it is null.
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("List_No"))) Then
                            objListItem.Tag = mds.Tables(0).Rows(lngRow).Item("List_No").ToString
                        Else
                            objListItem.Tag = "0"
                        End If
                        ListView1.Items.Add(objListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The selection is restored by position, not by item. If row 5 was selected and the new
        ' filter leaves three rows, nothing is selected. With no earlier selection, the first row
        ' is chosen.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes the header to Bill_Main and returns True only when the statement ran. A new bill is
    ''' inserted and its List_No is fetched for SaveBillItemList. An existing bill has its editable
    ''' header columns updated by List_No. Any error jumps to L0 and leaves the result False.
    ''' </summary>
    Private Function SaveBillMain() As Boolean
        On Error GoTo L0
        Dim bytVip_ListNo As Long
        Dim strNewBillNo As String

        SaveBillMain = False

        ' Val turns the Tag into a number, so "17" gives 17 and "0" or non-numeric text gives 0.
        bytVip_ListNo = Val(TextBox8.Tag)
        ' Without a point-of-sale number, nothing is written for either path.
        If Trim(TextBox9.Text).Length < 1 Then
            MsgBox("请先设置本地营业点参数,未设置营业点号不能保存单据！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If m_blnNewFlag = True Then   '新增信息
            ' The number is regenerated from the timestamp taken at load. If the result is empty,
            ' the number shown since load is inserted instead.
            strNewBillNo = CreateNewBillNo(m_datSerDateTemp)
            If (strNewBillNo.Length > 0) Then
                TextBox1.Text = strNewBillNo
            End If

            mdlDataBase.sqlstr = "Insert Into Bill_Main(" _
                     & "Chain_No," _
                     & "Bill_No," _
                     & "Made_Man," _
                     & "Made_Time," _
                     & "Reck_Time," _
                     & "Custom_Name," _
                     & "Custom_Count," _
                     & "VIP_SubNo," _
                     & "Item_Count," _
                     & "Item_Value," _
                     & "Item_RateVal," _
                     & "AllBillValue," _
                     & "Item_FactPay," _
                     & "PrintTemp," _
                     & "Bill_State," _
                     & "Remarks," _
                     & "Pay_Cash," _
                     & "Pay_Credit," _
                     & "Pay_Check," _
                     & "Pay_VIP," _
                     & "Pay_Voucher," _
                     & "Pay_Exchange," _
                     & "Pay_Signing," _
                     & "Pay_Transfer," _
                     & "Reck_Man," _
                     & "Pos_No," _
                     & "Pos_Name," _
                     & "Custom_No," _
                     & "Custom_ListNo," _
                     & "ReturnMan" _
                     & ") Values('"
            ' Values follow the column list in order. TextBox3 fills Made_Man here and Reck_Man
            ' later. NumericUpDown1 fills Custom_Count, TextBox6 fills VIP_SubNo, and the two
            ' totals fill Item_Count and Item_Value. The server's GetDate() is used for both
            ' times.
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(mdlPublic.main_ParamList.m_strSelChainNo) & "','" & _
                    Trim(TextBox1.Text) & "','" & _
                    Trim(TextBox3.Text) & "',GetDate(),GetDate(),'" & _
                    Replace(Trim(TextBox4.Text), "'", "''") & "'," & _
                    Trim(NumericUpDown1.Value.ToString) & ",'" & _
                    Replace(Trim(TextBox6.Text), "'", "''") & "'," & _
                    Trim(m_fltSumItemCount.ToString) & "," & _
                    Trim(m_fltSumItemValue.ToString)
            ' Three zeros fill Item_RateVal, AllBillValue and Item_FactPay. After PrintTemp, state
            ' and Remarks, eight zeros fill the eight Pay_ columns. TextBox8 and its Tag then
            ' supply Custom_No and Custom_ListNo, and ComboBox1 supplies ReturnMan.
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & _
                    ",0,0,0,'','未结','" & _
                    Replace(Trim(TextBox5.Text), "'", "''") & "',0,0,0,0,0,0,0,0,'" & _
                    Trim(TextBox3.Text) & "','" & _
                    Trim(TextBox9.Text) & "','" & _
                    Trim(main_ParamList.m_strLocalPosName) & "','" & _
                    Replace(Trim(TextBox8.Text), "'", "''") & "'," & _
                    bytVip_ListNo.ToString & ",'" & _
                    Replace(Trim(ComboBox1.Text), "'", "''") & "')"

            If mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False) = True Then
                '取新点单的List_No值
                m_strListNo = mdlBill.GetBillListFromBillNo(False, Trim(TextBox1.Text))
                SaveBillMain = True
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                Exit Function
            End If
        Else  '修改
            ' The update path leaves Bill_No, Made_Man, Made_Time, state and payment columns
            ' untouched. A failed update returns False without a message, so Button3_Click simply
            ' does not close.
            mdlDataBase.sqlstr = "Update Bill_Main Set Custom_Name='" & Replace(Trim(TextBox4.Text), "'", "''") & "'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Custom_Count=" & Trim(NumericUpDown1.Value.ToString)
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",VIP_SubNo='" & Replace(Trim(TextBox6.Text), "'", "''") & "'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Item_Count=" & Trim(m_fltSumItemCount.ToString)
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Item_Value=" & Trim(m_fltSumItemValue.ToString)
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Pos_No='" & Trim(TextBox9.Text) & "',Pos_Name='" & Trim(main_ParamList.m_strLocalPosName) & "'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Custom_No='" & Replace(Trim(TextBox8.Text), "'", "''") & "',Custom_ListNo=" & bytVip_ListNo.ToString
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",ReturnMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",Remarks='" & Replace(Trim(TextBox5.Text), "'", "''") & "'"

            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where List_No=" & Trim(m_strListNo)
            If (mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False) = True) Then
                SaveBillMain = True
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Inserts the rows of ListView2 into Bill_Item only for a new bill. Rows of an existing bill
    ''' were already inserted when they were added, so that path returns True at once. On the first
    ''' failing insert it returns False, and rows inserted before it stay in the table.
    ''' </summary>
    Private Function SaveBillItemList() As Boolean
        On Error GoTo L0
        Dim blnItemPriceFlag As Boolean
        Dim blnItemRateFlag As Boolean
        Dim lngCount As Integer
        Dim lngRow As Integer

        SaveBillItemList = False
        If m_blnNewFlag = True Then   '新增信息
            lngCount = ListView2.Items.Count
            If (lngCount > 0) Then
                lngCount = lngCount - 1
                For lngRow = 0 To lngCount
                    ' In rows added by AddSelItemToList, column 10 holds the stock flag and column
                    ' 11 the "0" ordered marker. They become StockFlag and HaveStockFlg.
                    If (Trim(ListView2.Items(lngRow).SubItems(10).Text) = "1") Then
                        blnItemPriceFlag = True
                    Else
                        blnItemPriceFlag = False
                    End If
                    If (Trim(ListView2.Items(lngRow).SubItems(11).Text) = "1") Then
                        blnItemRateFlag = True
                    Else
                        blnItemRateFlag = False
                    End If
                    ' ListView2 columns map as follows: 9 item number, text name, 1 unit, 2 price,
                    ' 6 rate flag, 7 points flag, 8 cost, 3 count, 4 value, 5 type name, 12 and 13
                    ' return value and factor. Item_Rate is always 100.
                    mdlDataBase.sqlstr = "Insert Into Bill_Item(BListNo,Trade_Date,Item_No,Item_Name,Item_Unite,Item_Price,Item_RateFlg,Item_IntegFlg,"
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Item_CostVal,Item_Count,Item_Rate,Item_Value,Item_TypeName,StockFlag,HaveStockFlg,ReturnVal,ReturnPer) Values("
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(m_strListNo) & ",GetDate(),'" & Replace(Trim(ListView2.Items(lngRow).SubItems(9).Text), "'", "''")
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "','" & Replace(Trim(ListView2.Items(lngRow).Text), "'", "''")
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "','" & Replace(Trim(ListView2.Items(lngRow).SubItems(1).Text), "'", "''")
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "'," & Trim(ListView2.Items(lngRow).SubItems(2).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView2.Items(lngRow).SubItems(6).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView2.Items(lngRow).SubItems(7).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView2.Items(lngRow).SubItems(8).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView2.Items(lngRow).SubItems(3).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",100," & Trim(ListView2.Items(lngRow).SubItems(4).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",'" & Replace(Trim(ListView2.Items(lngRow).SubItems(5).Text), "'", "''") & "',"
                    If (blnItemPriceFlag = True) Then
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "1,"
                    Else
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "0,"
                    End If
                    If (blnItemRateFlag = True) Then
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "1,"
                    Else
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "0,"
                    End If
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(ListView2.Items(lngRow).SubItems(12).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView2.Items(lngRow).SubItems(13).Text)
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & ")"
                    If mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False) = False Then Exit Function
                Next
            End If
        End If
        Return True

        Exit Function
L0:
        Err.Clear()
    End Function
#End Region

#Region "单商品添加操作"
    ''' <summary>
    ''' When the filter leaves exactly one catalog row, Enter adds it directly through Button2.
    ''' Otherwise focus moves to the list so the user can pick one.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If (e.KeyCode = Keys.Enter) Then '回车则选择第一条记录
            If ListView1.Items.Count = 1 Then
                Button2_Click(sender, e)
            Else
                ListView1.Focus()
            End If
        ElseIf (e.KeyCode = Keys.Down) Then
            ListView1.Focus()
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        ' The guard stops a re-query while Load clears or fills TextBox7.
        If (m_blnIsFristRefresh = False) Then
            RefreshItemList()
        End If
    End Sub

    ''' <summary>
    ''' Clearing TextBox7 afterwards raises TextChanged, which reloads the full catalog and
    ''' reselects the same row position.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (ListView1.SelectedItems.Count > 0) Then
            AddSelItemToList(ListView1.SelectedItems.Item(0).Index)
            TextBox7.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Asks frmBillItemSel for count and price for the selected catalog row and computes the line
    ''' value. For an existing bill, it inserts the Bill_Item row and reloads ListView2. For a new
    ''' bill, it only appends to ListView2 for SaveBillItemList. The row added uses the layout
    ''' SaveBillItemList expects.
    ''' </summary>
    Private Sub AddSelItemToList(ByVal p_intSelIndex As Integer)
        Dim frmBillItemSelInfo As frmBillItemSel
        Dim objListItem As ListViewItem
        Dim fltItemCount As Double
        Dim fltItemPrice As Double
        Dim fltSubTotle As Double
        Dim fltItemReTurnVal As Double
        Dim fltItemReTurnPer As Double
        Dim blnItemPriceFlag As Boolean
        Dim blnItemRateFlag As Boolean

        If (ListView1.SelectedItems.Count > 0) Then
            '检查是不是库存商品
            If (Trim(ListView1.SelectedItems(0).SubItems(10).Text) = "1") Then
                blnItemPriceFlag = True
            Else
                blnItemPriceFlag = False
            End If
            ' Val gives 0 for empty or non-numeric text.
            fltItemReTurnVal = Val(ListView1.SelectedItems(0).SubItems(11).Text)
            fltItemReTurnPer = Val(ListView1.SelectedItems(0).SubItems(12).Text)

            frmBillItemSelInfo = New frmBillItemSel
            With frmBillItemSelInfo
                .m_fltItemCount = 1
                .m_strItemNo = Trim(ListView1.SelectedItems(0).Text)
                .m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                .m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                .m_strItemPrice = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                ' Column 5 is the price flag normalized by RefreshItemList.
                If (Trim(ListView1.SelectedItems(0).SubItems(5).Text) = "1") Then
                    .m_blnItemFlag = True
                Else
                    .m_blnItemFlag = False
                End If
                .ShowDialog()
                ' The dialog starts at a count of 1 and the catalog price. Its values are used
                ' only when its update flag is set.
                If (.m_blnUpdateFlag = True) Then   '开始添加商品到列表
                    fltItemCount = .m_fltItemCount
                    fltItemPrice = CDbl(.m_strItemPrice)
                    ' The line value is rounded to two decimals. For example, 3 × 12.5 gives 37.5,
                    ' and 0.333 × 10 gives 3.33.
                    fltSubTotle = Math.Round(fltItemCount * fltItemPrice, 2)
                    If (m_blnNewFlag = False) Then '如果是在修改原有的已有单据
                        ' Uses the same column order as SaveBillItemList. Count and price come
                        ' from the dialog and the rest from the catalog row. StockFlag takes the
                        ' stock flag, HaveStockFlg is 0, and Item_Rate is 100.
                        mdlDataBase.sqlstr = "Insert Into Bill_Item(BListNo,Trade_Date,Item_No,Item_Name,Item_Unite,Item_Price,Item_RateFlg,Item_IntegFlg,"
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Item_CostVal,Item_Count,Item_Rate,Item_Value,Item_TypeName,StockFlag,HaveStockFlg,ReturnVal,ReturnPer) Values("
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(m_strListNo) & ",GetDate(),'" & Replace(Trim(ListView1.SelectedItems(0).Text), "'", "''")
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "','" & Replace(Trim(ListView1.SelectedItems(0).SubItems(1).Text), "'", "''")
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "','" & Replace(Trim(ListView1.SelectedItems(0).SubItems(2).Text), "'", "''")
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "'," & Trim(fltItemPrice.ToString)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView1.SelectedItems(0).SubItems(6).Text)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView1.SelectedItems(0).SubItems(7).Text)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(ListView1.SelectedItems(0).SubItems(8).Text)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(fltItemCount.ToString)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",100," & Trim(fltSubTotle.ToString)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",'" & Replace(Trim(ListView1.SelectedItems(0).SubItems(9).Text), "'", "''") & "',"
                        If (blnItemPriceFlag = True) Then
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & "1,0,"
                        Else
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & "0,0,"
                        End If
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & Trim(fltItemReTurnVal.ToString) & "," & Trim(fltItemReTurnPer.ToString)
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & ")"
                        If (mdlDataBase.RunCommSql(mdlDataBase.sqlstr, True, False) = True) Then
                            objListItem = New ListViewItem
                            objListItem.Text = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                            objListItem.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(2).Text))
                            objListItem.SubItems.Add(Trim(fltItemPrice.ToString("F1")))
                            objListItem.SubItems.Add(Trim(fltItemCount.ToString))
                            objListItem.SubItems.Add(Trim(fltSubTotle.ToString("F2")))

                            '添加类型
                            objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(9).Text)
                            '添加折扣标记
                            objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(6).Text)
                            '添加积分标记
                            objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(7).Text)
                            '添加成本
                            objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(8).Text)
                            '记录编号
                            objListItem.SubItems.Add(ListView1.SelectedItems(0).Text)
                            '添加库存标记
                            If (blnItemPriceFlag = True) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                            '是否已点单标记
                            objListItem.SubItems.Add("0")
                            '返券点值
                            objListItem.SubItems.Add(fltItemReTurnVal.ToString)
                            '返券系数
                            objListItem.SubItems.Add(fltItemReTurnPer.ToString)

                            ListView2.Items.Add(objListItem)
                            RefreshSumTotle()
                            '重新加载已点商品以取得记录编号
                            ListView2.Items.Clear()
                            ' The reload gives every row its Bill_Item List_No in the Tag, which
                            ' Button6 needs for deleting. It also recomputes the totals from the
                            ' table.
                            RefreshBillItemList()
                        End If
                        ' This is set whether or not the insert succeeded, so closing or checkout
                        ' will still run a save.
                        m_blnModifyFlg = True
                    Else   '如果是属于新添加的商品
                        ' A row for a new bill gets no Tag. Button6 removes it from the list only,
                        ' without touching the database.
                        objListItem = New ListViewItem
                        objListItem.Text = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                        objListItem.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(2).Text))
                        objListItem.SubItems.Add(Trim(fltItemPrice.ToString("F2")))
                        objListItem.SubItems.Add(Trim(fltItemCount.ToString))
                        objListItem.SubItems.Add(Trim(fltSubTotle.ToString("F2")))

                        '添加类型
                        objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(9).Text)
                        objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(6).Text)
                        objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(7).Text)
                        objListItem.SubItems.Add(ListView1.SelectedItems(0).SubItems(8).Text)

                        objListItem.SubItems.Add(ListView1.SelectedItems(0).Text)

                        '添加库存处理标记
                        If (blnItemPriceFlag = True) Then
                            objListItem.SubItems.Add("1")
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        '是否已点单标记
                        objListItem.SubItems.Add("0")

                        objListItem.SubItems.Add(fltItemReTurnVal.ToString)
                        objListItem.SubItems.Add(fltItemReTurnPer.ToString)

                        ListView2.Items.Add(objListItem)
                        RefreshSumTotle()
                        m_blnModifyFlg = True
                    End If
                End If
            End With
            ' The dialog is disposed only after its values have been read.
            frmBillItemSelInfo.Dispose()
            frmBillItemSelInfo = Nothing
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Sums count (column 3) and value (column 4) over ListView2 into the totals and the label. Val
    ''' reads the leading number, so rows "2" and "1.5" give a count of 3.5, and "25.00" plus "7.50"
    ''' gives 32.5. If an error occurs mid-loop, the label stays at zero and the stored totals are
    ''' unchanged.
    ''' </summary>
    Private Sub RefreshSumTotle()
        Dim fltSumItemCount As Double        '商品总数量
        Dim fltSumItemValue As Double        '商品总金额
        Dim lngCount As Integer
        Dim lngRow As Integer

        On Error GoTo L0
        fltSumItemCount = 0
        fltSumItemValue = 0
        Label9.Text = "合计=> 数量:0    金额:0"

        lngCount = ListView2.Items.Count
        If (lngCount > 0) Then
            lngCount = lngCount - 1
            For lngRow = 0 To lngCount
                fltSumItemCount = fltSumItemCount + Val(ListView2.Items(lngRow).SubItems(3).Text)
                fltSumItemValue = fltSumItemValue + Val(ListView2.Items(lngRow).SubItems(4).Text)
            Next
        End If
        m_fltSumItemCount = fltSumItemCount
        m_fltSumItemValue = fltSumItemValue
        Label9.Text = "合计=> 数量:" & Trim(fltSumItemCount.ToString) & "    金额:" & Trim(fltSumItemValue.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads the header of the bill whose List_No is m_strListNo. Only non-null columns overwrite
    ''' the blanks left by InitControl. It runs during Load, so the change handlers do not mark the
    ''' bill modified.
    ''' </summary>
    Private Sub RefreshBillMain()
        Dim datMadeTime As Date

        On Error GoTo L0
        mdlDataBase.sqlstr = "Select Bill_No,Made_Time,Made_Man,Custom_Name,Custom_Count,VIP_SubNo,Bill_State,Remarks,Pos_No,"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Custom_ListNo,Custom_No,ReturnMan From Bill_Main Where List_No=" & Trim(m_strListNo)
        mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, False)
        If Not mds Is Nothing Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No"))) Then
                        TextBox1.Text = mds.Tables(0).Rows(0).Item("Bill_No")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Made_Time"))) Then
                        datMadeTime = CDate(mds.Tables(0).Rows(0).Item("Made_Time"))
                        TextBox2.Text = Trim(datMadeTime.ToString("yyyy-MM-dd HH:mm"))
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Made_Man"))) Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Made_Man"))
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name"))) Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Name"))
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Remarks"))) Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubNo"))) Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubNo"))
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Count"))) Then
                        ' A count outside the range of NumericUpDown1 raises an error, which jumps
                        ' to L0 and leaves the remaining fields unfilled.
                        NumericUpDown1.Value = CType(mds.Tables(0).Rows(0).Item("Custom_Count"), Decimal)
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Bill_State"))) Then
                        m_strBillState = Trim(mds.Tables(0).Rows(0).Item("Bill_State"))
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Pos_No"))) Then
                        TextBox9.Text = Trim(mds.Tables(0).Rows(0).Item("Pos_No"))
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Custom_No"))) Then
                        TextBox8.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_No").ToString)
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Custom_ListNo"))) Then
                        ' The Tag keeps Custom_ListNo. SaveBillMain reads it back through Val.
                        TextBox8.Tag = Trim(mds.Tables(0).Rows(0).Item("Custom_ListNo").ToString)
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("ReturnMan"))) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("ReturnMan").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Appends the rows of Bill_Item for this bill to ListView2 and rebuilds the totals from the
    ''' table. Callers must clear ListView2 first. The layout differs from new-bill rows: 0 name, 1
    ''' unit, 2 price, 3 count, 4 value, 5 type name, 6 stock flag, 7 ordered flag, 8 return value,
    ''' 9 return factor. The Tag holds List_No.
    ''' </summary>
    Private Sub RefreshBillItemList()
        Dim objListItem As ListViewItem
        Dim fltItemCount As Double
        Dim fltSumItemCount As Double        '商品总数量
        Dim fltSumItemValue As Double        '商品总金额
        Dim lngCount As Integer
        Dim lngRow As Integer

        On Error GoTo L0
        fltSumItemCount = 0
        fltSumItemValue = 0
        ' The label is reset first, so a failing query leaves zeros showing.
        Label9.Text = "合计=> 数量:0    金额:0"

        mdlDataBase.sqlstr = "Select List_No,Item_Name,Item_Unite,Item_Price,Item_Count,Item_Rate,Item_Value,"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Item_TypeName,StockFlag,HaveStockFlg,ReturnVal,ReturnPer From Bill_Item"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where BListNo=" & Trim(m_strListNo)

        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By Item_TypeName ASC,Item_Name ASC"

        mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If (lngCount > 0) Then
                    lngCount = lngCount - 1
                    For lngRow = 0 To lngCount
                        objListItem = New ListViewItem
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Name"))) Then
                            objListItem.Text = mds.Tables(0).Rows(lngRow).Item("Item_Name")
                        Else
                            objListItem.Text = " "
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Unite"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("Item_Unite"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Price"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("Item_Price").ToString)
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Count"))) Then
                            fltItemCount = CDbl(mds.Tables(0).Rows(lngRow).Item("Item_Count"))
                            objListItem.SubItems.Add(fltItemCount.ToString)
                            fltSumItemCount = fltSumItemCount + fltItemCount
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_Value"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("Item_Value").ToString)
                            ' A null Item_Value adds nothing to the total, so the sum matches only
                            ' the non-null rows.
                            fltSumItemValue = fltSumItemValue + mds.Tables(0).Rows(lngRow).Item("Item_Value")
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_TypeName"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("Item_TypeName"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("StockFlag"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("StockFlag") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("HaveStockFlg"))) Then
                            If (mds.Tables(0).Rows(lngRow).Item("HaveStockFlg") > 0) Then
                                objListItem.SubItems.Add("1")
                            Else
                                objListItem.SubItems.Add("0")
                            End If
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("ReturnVal"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("ReturnVal").ToString)
                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngRow).Item("ReturnPer"))) Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(lngRow).Item("ReturnPer").ToString)

                        Else
                            objListItem.SubItems.Add("0")
                        End If
                        objListItem.Tag = Trim(mds.Tables(0).Rows(lngRow).Item("List_No").ToString)

                        ListView2.Items.Add(objListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        m_fltSumItemCount = fltSumItemCount
        m_fltSumItemValue = fltSumItemValue
        Label9.Text = "合计=> 数量:" & Trim(fltSumItemCount.ToString) & "    金额:" & Trim(fltSumItemValue.ToString)

        Exit Sub
L0:
        Err.Clear()
    End Sub


#Region "商品列表事件"
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Arrow keys move focus between the panes. Up on the first catalog row returns to the search
    ''' box, and Right jumps to the bill items.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Button2_Click(sender, e)
        ElseIf (e.KeyCode = Keys.Up) Then
            If (ListView1.SelectedItems.Count > 0) Then
                If (ListView1.SelectedItems(0).Index = 0) Then   '如果是第一项商品
                    TextBox7.Focus()
                End If
            End If
        ElseIf (e.KeyCode = Keys.Right) Then
            ListView2.Focus()
        End If
    End Sub
#End Region

#Region "确定操作"
    ''' <summary>
    ''' Saves the header and then the items. Only when both succeed does it clear the modified flag,
    ''' set the update flag and close. If the items fail after the header succeeded, the message is
    ''' shown and the form stays open with the flag still set.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The check is needed because FormClosing, Button5 and the F1 shortcut call this handler
        ' directly.
        If Button3.Enabled = False Then Exit Sub
        If (SaveBillMain() = True) Then
            If (SaveBillItemList() = False) Then
                MsgBox("保存点单信息失败！", MsgBoxStyle.Exclamation, "错误")
                Exit Sub
            End If
            m_blnModifyFlg = False

            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub
#End Region

#Region "关闭"
    ''' <summary>
    ''' Closing goes through FormClosing, which saves first when the bill was modified.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
#End Region

#Region "删除点单"
    ''' <summary>
    ''' Removes the selected bill row. For an existing bill, it deletes the Bill_Item row by the
    ''' List_No in the Tag. It calls mdlStock.AddStockDubtList only when the delete succeeded and
    ''' both flags are "1". The row leaves ListView2 and the totals are recomputed whatever the
    ''' result of the delete.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim intSelIndex As Integer
        Dim strListNo As String
        Dim blnItemPriceFlag As Boolean
        Dim blnItemRateFlag As Boolean

        On Error GoTo L0
        If Button6.Enabled = False Then Exit Sub
        If ListView2.SelectedItems.Count > 0 Then
            intSelIndex = ListView2.SelectedItems.Item(0).Index
            strListNo = Trim(ListView2.SelectedItems(0).Tag)

            ' For rows loaded by RefreshBillItemList, columns 6 and 7 are the stock flag and the
            ' ordered flag.
            If (Trim(ListView2.SelectedItems(0).SubItems(6).Text) = "1") Then
                blnItemPriceFlag = True
            Else
                blnItemPriceFlag = False
            End If
            If (Trim(ListView2.SelectedItems(0).SubItems(7).Text) = "1") Then
                blnItemRateFlag = True
            Else
                blnItemRateFlag = False
            End If

            If (MsgBox("确实要删除选择的已点单信息吗？" & vbCrLf & vbCrLf & "名称:" & Trim(ListView2.Items(intSelIndex).Text), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                If m_blnNewFlag = False Then
                    mdlDataBase.sqlstr = "Delete From Bill_Item Where List_No=" & strListNo
                    ' AndAlso skips the stock call when the delete failed. The And of the two
                    ' flags requires both to be set.
                    If (mdlDataBase.RunCommSql(mdlDataBase.sqlstr, True, False) = True) AndAlso (blnItemPriceFlag And blnItemRateFlag) Then
                        '添加库存修改标记
                        mdlStock.AddStockDubtList()
                    End If
                End If
                ListView2.Items.RemoveAt(intSelIndex)
                RefreshSumTotle()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
#End Region

#Region "点单商品列表事件"
    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        ' Delete goes through Button6_Click, which itself refuses to run when the button is
        ' disabled.
        If (e.KeyCode = Keys.Delete) Then '删除单商品
            Button6_Click(sender, e)
        ElseIf (e.KeyCode = Keys.Left) Then
            ListView1.Focus()
        End If
    End Sub
#End Region

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Edits count only after Load has finished, so a count loaded from the database does not
        ' mark the bill modified.
        If (m_blnIsFristRefresh = False) Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If (m_blnIsFristRefresh = False) Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If (m_blnIsFristRefresh = False) Then
            m_blnModifyFlg = True
        End If
    End Sub

#Region "处理会员读卡操作"
    ''' <summary>
    ''' Opens the card reader with the configured input and card type options. On confirmation, the
    ''' card sub-number goes into TextBox6. For an existing bill it is also written straight to
    ''' VIP_SubNo. A new bill keeps it until SaveBillMain inserts the header. Errors are shown to
    ''' the user instead of being swallowed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmReadCardInfo As frmReadCard
        Dim strReadVipNo As String
        Dim strReadVipSubNo As String

        On Error GoTo L0

        '读取会员卡
        frmReadCardInfo = New frmReadCard
        With frmReadCardInfo
            .m_strDefSubNo = ""
            .m_blnCanInputVipNo = mdlPublic.main_ParamList.m_DBblnCanInputVipNo
            .m_intCardTypeID = mdlPublic.main_ParamList.m_DBintCardTypeID
            .m_blnMakeVipCard = False    '排除单据会员卡自动转发

            .ShowDialog()
            If .m_blnUpdateFlag = True Then
                strReadVipNo = .m_strReadVipNo
                strReadVipSubNo = .m_strReadVipSubNo
                TextBox6.Text = strReadVipSubNo
                ' The immediate update is ignored if it fails. m_blnUpdateFlag is set in either
                ' case.
                If (m_blnNewFlag = False) Then
                    mdlDataBase.sqlstr = "Update Bill_Main Set VIP_SubNo='" & Replace(strReadVipSubNo, "'", "''") & "' Where List_No=" & Trim(m_strListNo)
                    mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False)

                    m_blnUpdateFlag = True
                End If

            End If
        End With
        frmReadCardInfo.Dispose()
        frmReadCardInfo = Nothing

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
#End Region

#Region "结账处理"
    ''' <summary>
    ''' Sets the checkout flag before saving, so the caller sees it once the form closes. When the
    ''' save fails, the form stays open with the flag already set. An unmodified bill closes
    ''' immediately.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Button5.Enabled = False Then Exit Sub
        '判断当前点单是否已经修改,如果已修改在执行结账功能前自动保存该单据
        If (m_blnModifyFlg) Then
            m_blnIsRetReck = True   '设置结账标志
            Button3_Click(sender, e)
        Else
            m_blnIsRetReck = True   '设置结账标志
            Me.Close()
        End If
    End Sub
#End Region

#Region "选择收银点客户"
    ''' <summary>
    ''' Lets the user pick a point-of-sale customer. The number goes to TextBox8, its List_No to the
    ''' Tag and the name to TextBox4. Changing TextBox4 after load also marks the bill modified, so
    ''' closing will save again. For an existing bill, the three columns are also updated at once by
    ''' List_No.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim frmPosCustomSelInfo As frmPosCustomSel
        Dim strNewCustomNo As String
        Dim strNewListNo As String
        Dim strNewCustomName As String

        On Error GoTo L0

        frmPosCustomSelInfo = New frmPosCustomSel
        With frmPosCustomSelInfo
            .ShowDialog()
            If .m_blnUpdateFlag = True Then
                strNewCustomNo = .m_strSelCustomNo
                strNewCustomName = .m_strSelCustomName
                strNewListNo = .m_strSelCustomListNo
                TextBox8.Text = strNewCustomNo
                TextBox8.Tag = strNewListNo
                TextBox4.Text = strNewCustomName

                If (m_blnNewFlag = False) Then
                    mdlDataBase.sqlstr = "Update Bill_Main Set Custom_No='" & Replace(strNewCustomNo, "'", "''") & "',Custom_Name='" & Replace(strNewCustomName, "'", "''")
                    ' The list number is joined unquoted, so it must be numeric text.
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & "',Custom_ListNo=" & strNewListNo
                    mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where List_No=" & Trim(m_strListNo)
                    mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False)

                    m_blnUpdateFlag = True
                End If
            End If
        End With
        frmPosCustomSelInfo.Dispose()
        frmPosCustomSelInfo = Nothing

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
#End Region
    ''' <summary>
    ''' The guard ignores the ReturnMan value set by RefreshBillMain during Load.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If (m_blnIsFristRefresh = False) Then
            m_blnModifyFlg = True
        End If
    End Sub
End Class
