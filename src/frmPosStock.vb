''' <summary>
''' A list form for purchase and purchase-return stock bills in the selected chain. Load fills the
''' fixed chain box and a default 30-day date range, then starts Timer1, whose single tick runs
''' InitBasic and then RefreshPOSStock. InitBasic fills the point-of-sale, supplier and review-state
''' filter boxes with "code|name" entries that GetSelChainNo later splits back into codes.
''' RefreshPOSStock reads those filters, queries Pos_Stock_Bill and rebuilds ListView1 with one row
''' per bill plus a totals row. The buttons add, edit, delete or print bills using the column
''' positions and the List_No in each row's Tag, and refresh the list after a change.
''' </summary>
Public Class frmPosStock
    ' 采购入库/采购退货/采购及采购退货管理
    Private m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Escape goes through the same handler as the close button, so both close the form in one way.
    ''' </summary>
    Private Sub frmPosStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' 处理键盘事件
        If e.KeyCode = Keys.Escape Then Button8_Click(sender, e)
    End Sub

    Private Sub frmPosStock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 窗体初始化
        mdlPublic.SetFormIcon(Me)

        '是否第一次刷新
        m_blnIsFristRef = True

        ' 营业点名称
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName))
        ' The box holds only the currently selected chain and is disabled, so GetSelChainNo(2)
        ' always yields that chain's code as the query's Chain_No.
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False

        ' 初始化日期
        DateTimePicker1.Value = Today()
        ' Adding 23.9999 hours to today's midnight gives about 23:59:59.64, which formats to
        ' 23:59:59 in the query. The end date must be taken from DateTimePicker1 before it is
        ' moved back 30 days on the next line.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-30)

        ' 刷新数据
        Timer1.Enabled = True
    End Sub

    Private Sub ReSizeForm()
        ' 调整控件大小
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosStock_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' 窗体大小改变
        ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' 开始刷新管里
        Timer1.Enabled = False
        InitBasic()
        RefreshPOSStock()
        m_blnIsFristRef = False
    End Sub

    Private Sub InitBasic()
        ' 初始化基础资料
        On Error GoTo L0
        Dim intTemp As Long
        Dim intCount As Long
        Dim strTemp As String
        Dim strItemText As String

        '营业点
        ComboBox2.Items.Clear()
        ' The "all" entry comes first in each box. GetSelChainNo turns it into an empty code,
        ' which drops that filter from the query.
        ComboBox2.Items.Add("<所有>")

        '供应商
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")

        '单据状态
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")
        ComboBox4.Items.Add("已审核")
        ComboBox4.Items.Add("未审核")

        '默认增加本营业点
        strTemp = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ' The local point of sale is added here directly and excluded from the query below, so it
        ' appears once, right after "all".
        ComboBox2.Items.Add(strTemp)

        ' 装入基础资料
        sqlstr = "Select 1 As IdTemp,'营业点' As Basic_Type,Pos_Name As ItemText,Pos_No As ItemNo From Pos_Infor"
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Pos_No<>'" & Replace(Trim(main_ParamList.m_strLocalPosNo), "'", "''") & "'"
        ' The UNION tags point-of-sale rows with IdTemp 1 and suppliers with IdTemp 2. The ORDER
        ' BY therefore lists every point of sale before any supplier, each group sorted by code.
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,'供应商' As Basic_Type,Comp_Name As ItemText,Comp_No As ItemNo"
        sqlstr = sqlstr & " From Pos_Company Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp ASC,ItemNo ASC"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intTemp = mds.Tables(0).Rows.Count
                If intTemp > 0 Then
                    intTemp = intTemp - 1

                    For intCount = 0 To intTemp
                        ' 基础资料类别
                        If IsDBNull(mds.Tables(0).Rows(intCount).Item("Basic_Type")) = False Then
                            strItemText = Trim(mds.Tables(0).Rows(intCount).Item("Basic_Type"))
                        Else
                            strItemText = ""
                        End If

                        ' Rows whose Basic_Type is null become an empty string and match neither
                        ' case, so they are skipped.
                        Select Case strItemText
                            Case "营业点"
                                ' 营业点代码对应名称
                                If IsDBNull(mds.Tables(0).Rows(intCount).Item("ItemNo")) = False Then
                                    ' Entries are stored as "code|name". A null code gives "|name"
                                    ' and a null name gives "code|", and both still contain the
                                    ' separator GetSelChainNo looks for.
                                    strTemp = Trim(mds.Tables(0).Rows(intCount).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(intCount).Item("ItemText")) = False Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(intCount).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox2.Items.Add(strTemp)
                            Case "供应商"
                                ' 供应商代码对应名称
                                If IsDBNull(mds.Tables(0).Rows(intCount).Item("ItemNo")) = False Then
                                    strTemp = Trim(mds.Tables(0).Rows(intCount).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(intCount).Item("ItemText")) = False Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(intCount).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        '默认第一项
        strTemp = Trim(main_ParamList.m_strLocalPosNo) & "|" & Trim(main_ParamList.m_strLocalPosName)
        ComboBox2.Text = strTemp
        ComboBox1.Text = "<所有>"
        ' The list opens on unreviewed bills of the local point of sale, for all suppliers.
        ComboBox4.Text = "未审核"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the code part of a filter box: 1 is the point-of-sale box, 2 the chain box, and any
    ''' other value the supplier box. For "P01|Store A" it returns "P01". For the "all" entry, or
    ''' text with no "|", it returns an empty string.
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_intPosNo As Integer) As String
        ' 获取所选项的代码
        On Error GoTo L0
        Dim lngTemp As Long
        Dim strValue As String
        GetSelChainNo = ""

        If p_intPosNo = 1 Then
            strValue = Trim(ComboBox2.Text)
        ElseIf p_intPosNo = 2 Then
            strValue = Trim(ComboBox3.Text)
        Else
            strValue = Trim(ComboBox1.Text)
        End If

        ' 全部判断
        If Trim(strValue) = "<所有>" Then
            strValue = ""
        Else
            lngTemp = InStr(strValue, "|")
            If lngTemp > 0 Then
                strValue = Mid(strValue, 1, lngTemp - 1)
            Else
                strValue = ""
            End If
        End If
        Return strValue
L0:
        Err.Clear()
        ' On an error the function returns its initial empty value, which callers treat as no
        ' filter.
        Return GetSelChainNo
    End Function

    Private Sub RefreshPOSStock()
        ' 采购入库信息管里
        On Error GoTo L0
        Dim datTime As Date
        Dim intSel As Integer
        Dim Item As ListViewItem
        Dim intCount As Long
        Dim intTemp As Long
        Dim strTemp As String
        Dim strPosNo As String
        Dim strComNo As String
        Dim strStk_Type As String

        ' The wait indicator is closed on both the normal exit and the error path below.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' 保存已选择的列
        intSel = 0
        If ListView1.SelectedItems.Count > 0 Then
            ' Only the row index is remembered, not the bill, so after a reload the same position
            ' is selected even if the rows have changed.
            intSel = ListView1.SelectedItems(0).Index
        End If

        ' 重新读取数据
        ListView1.Items.Clear()

        strComNo = Trim(GetSelChainNo(2))
        strPosNo = Trim(GetSelChainNo(1))
        ' The third call reads the supplier box, so this variable holds a supplier code and
        ' filters on Comp_No.
        strStk_Type = Trim(GetSelChainNo(3))
        Dim strState As String = Trim(ComboBox4.Text)

        sqlstr = "Select * From Pos_Stock_Bill Where Chain_No='" & Replace(Trim(strComNo), "'", "''") & "'"
        ' Made_Time is compared against text in "yyyy-MM-dd HH:mm:ss" form, with both ends of the
        ' range inclusive.
        sqlstr = sqlstr & " And Made_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And Made_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        If Trim(strPosNo).Length > 0 Then
            sqlstr = sqlstr & " And Pos_No='" & Replace(Trim(strPosNo), "'", "''") & "'"
        End If

        ' With both type boxes checked, or with neither checked, no BType condition is added and
        ' both kinds are listed. Only a single checked box narrows the list to purchases or to
        ' returns.
        If CheckBox1.Checked And CheckBox2.Checked Then
        Else
            If CheckBox1.Checked Then
                sqlstr = sqlstr & " And BType='采购'"
            End If
            If CheckBox2.Checked Then
                sqlstr = sqlstr & " And BType='退货'"
            End If
        End If

        If Trim(strStk_Type).Length > 0 Then
            sqlstr = sqlstr & " And Comp_No='" & Replace(Trim(strStk_Type), "'", "''") & "'"
        End If

        '进一步判断过滤
        If Trim(strState) = "已审核" Then
            sqlstr = sqlstr & " And BillState>0"
        ElseIf Trim(strState) = "未审核" Then
            sqlstr = sqlstr & " And (BillState=0 Or BillState Is Null)"
        End If

        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intTemp = 0 To intCount
                        Item = New ListViewItem

                        ' 单号
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Bill_No")) = False Then
                            Item.Text = mds.Tables(0).Rows(intTemp).Item("Bill_No").ToString
                        Else
                            ' Null fields are shown as a single space, which Trim turns back into
                            ' an empty string when the row is read later.
                            Item.Text = " "
                        End If

                        ' 制单人
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Made_Man")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("Made_Man").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 制单时间
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Made_Time")) = False Then
                            datTime = mds.Tables(0).Rows(intTemp).Item("Made_Time")
                            Item.SubItems.Add(Trim(datTime.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 类型
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("BType")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("BType").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 状态
                        strTemp = "未审"
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("BillState")) = False Then
                            ' A null or zero BillState leaves the label as unreviewed, and only a
                            ' positive value shows as reviewed.
                            If mds.Tables(0).Rows(intTemp).Item("BillState") > 0 Then
                                strTemp = "已审"
                            End If
                        End If
                        Item.SubItems.Add(strTemp)

                        ' 供应商
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Comp_No")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(intTemp).Item("Comp_No"))
                        Else
                            strTemp = ""
                        End If

                        ' The supplier column is "code|name", or only the code when the name is
                        ' null.
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Comp_Name")) = False Then
                            strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(intTemp).Item("Comp_Name"))
                        End If
                        Item.SubItems.Add(strTemp)

                        ' 经办人
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("UserName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("UserName").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 仓库
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("DepotName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("DepotName").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 数量
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("ItemCount")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("ItemCount").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 金额
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("ItemValue")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("ItemValue").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 已付金额
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("PayForVal")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("PayForVal").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 原始单号
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("OrderNo")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("OrderNo").ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' 备注说明
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("Remarks")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(intTemp).Item("Remarks")))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' ListNo
                        If IsDBNull(mds.Tables(0).Rows(intTemp).Item("List_No")) = False Then
                            ' The Tag carries List_No, the key that the edit and delete handlers
                            ' pass on. Rows without one get "0".
                            Item.Tag = mds.Tables(0).Rows(intTemp).Item("List_No").ToString
                        Else
                            Item.Tag = "0"
                        End If

                        ListView1.Items.Add(Item)
                    Next

                    ' A totals row is appended after the bills. intCount was reduced by one for
                    ' the loop, so intCount + 1 is the bill count, e.g. 5 rows give "5 条". The
                    ' edit and delete handlers recognize the row by its "合计:" text.
                    Item = New ListViewItem
                    Item.Text = "合计:"
                    ' One count column plus eleven blanks pad the totals row to the same 13
                    ' columns as a bill row.
                    Item.SubItems.Add(Trim((intCount + 1).ToString) & " 条")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.Tag = "0"
                    ListView1.Items.Add(Item)
                End If
            End If
            mds.Clear()
        End If

        ' 选中行
        If ListView1.Items.Count > intSel Then
            ListView1.Items.Item(intSel).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click only opens the editor when the edit button is enabled, so it follows the
        ' same rules as the button.
        If Button3.Enabled = True Then Button3_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' 刷新
        RefreshPOSStock()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmInList As frmPosStockEditIn
        ' 采购入库
        frmInList = New frmPosStockEditIn()
        ' List number "0" with the new flag set tells the purchase editor to create a bill rather
        ' than load one.
        frmInList.m_strListNo = "0"
        frmInList.m_blnNewFlag = True
        frmInList.m_blnReadOnly = False
        frmInList.ShowDialog()
        ' The list is reloaded only when the dialog reports that it saved something.
        If frmInList.m_blnUpdateFlag = True Then
            ' 刷新
            RefreshPOSStock()
        End If
        frmInList.Dispose()
        frmInList = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' 编辑单据
        Dim frmInList As frmPosStockEditIn
        Dim frmTHList As frmPosStockEditTH
        Dim blnIsChecked As Boolean
        blnIsChecked = False
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的单据！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        Else
            ' The totals row has no bill behind it, so selecting it does nothing.
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        End If

        ' Reviewed bills are opened read-only. The state and type are read from columns 4 and 3 as
        ' filled by RefreshPOSStock.
        If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "已审" Then blnIsChecked = True
        ' Only the purchase type opens the purchase editor. Any other type, including a blank one,
        ' opens the return editor.
        If Trim(ListView1.SelectedItems(0).SubItems(3).Text) = "采购" Then
            ' 采购入库
            frmInList = New frmPosStockEditIn()
            frmInList.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            frmInList.m_blnNewFlag = False
            frmInList.m_blnReadOnly = blnIsChecked
            frmInList.ShowDialog()
            If frmInList.m_blnUpdateFlag = True Then
                ' 刷新
                RefreshPOSStock()
            End If
            frmInList.Dispose()
            frmInList = Nothing
        Else
            ' 采购退货
            frmTHList = New frmPosStockEditTH()
            frmTHList.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            frmTHList.m_blnNewFlag = False
            frmTHList.m_blnReadOnly = blnIsChecked
            frmTHList.ShowDialog()
            If frmTHList.m_blnUpdateFlag = True Then
                ' 刷新
                RefreshPOSStock()
            End If
            frmTHList.Dispose()
            frmTHList = Nothing
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' 删除单据
        On Error GoTo L0
        Dim strBillNo As String
        Dim strListNo As String
        If ListView1.SelectedItems.Count > 0 Then
            strBillNo = Trim(ListView1.SelectedItems(0).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的单据资料！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' The totals row is ignored, and reviewed bills are refused before the user is asked to
        ' confirm.
        If Trim(strBillNo) = "合计:" Then Exit Sub
        If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "已审" Then
            MsgBox("该单据已审核不能删除！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' A bill with a null Bill_No is shown as a space, which trims to empty and is treated as
        ' nothing selected.
        If Trim(strBillNo) = "" Then
            MsgBox("请选择要删除的单据资料！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的单据信息吗？" & Chr(13) & Chr(13), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' List_No is concatenated into the SQL without quotes, so anything that is not numeric
        ' stops the delete here.
        If Not IsNumeric(strListNo) Then Exit Sub

        ' Detail lines are deleted first, and the subquery only matches the bill while it is still
        ' unreviewed. Lines whose Bill_Type is XS or XT are left in place.
        sqlstr = "Delete From Pos_Stock_List Where BListNo In (Select List_No From Pos_Stock_Bill Where List_No="
        sqlstr = sqlstr & Trim(strListNo) & " And (BillState=0 Or BillState Is Null)) And (Bill_Type<>'XS' And Bill_Type<>'XT')"
        If RunCommSql(sqlstr, True, False) = True Then
            ' The bill header is deleted only after the detail delete succeeds, and again only
            ' while it is unreviewed. A bill reviewed in the meantime is therefore left untouched.
            sqlstr = "Delete Pos_Stock_Bill Where (BillState=0 Or BillState Is Null) And List_No=" & Trim(strListNo)
            If RunCommSql(sqlstr, False, False) = True Then
                ' 更新列表
                RefreshPOSStock()

                ' The deletion is logged with both the bill number and List_No once the list has
                ' been reloaded.
                WriteUsedInform(False, "删除库存单据:" & Trim(strBillNo) & ",ListNo:" & Trim(strListNo))
            End If
        End If
        Exit Sub
L0:
        ' Any error in the delete path is shown to the user with its description instead of being
        ' silently cleared.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' 打印
        Dim frmPrint As New frmListViewPrintSet()

        ' The print dialog receives the ListView itself, so it prints exactly what is on screen,
        ' including the totals row.
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = "采购进货管理"
        frmPrint.m_strReportSubTitle = "打印时间:" & Now()
        frmPrint.m_blnPageVerTypeFlg = True
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' 关闭窗体
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmInList As frmPosStockEditTH
        ' 采购退货
        frmInList = New frmPosStockEditTH()
        ' The new-bill settings mirror Button2 but open the return editor, and the list is
        ' refreshed only when that editor reports a save.
        frmInList.m_strListNo = "0"
        frmInList.m_blnNewFlag = True
        frmInList.m_blnReadOnly = False
        frmInList.ShowDialog()
        If frmInList.m_blnUpdateFlag = True Then
            ' 刷新
            RefreshPOSStock()
        End If
        frmInList.Dispose()
        frmInList = Nothing
    End Sub
End Class
