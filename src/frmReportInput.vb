''' <summary>
''' Shows a per-branch sales summary for a date range. On load it fills three filter combo boxes
''' from the database and, when the data source type is 0, runs the report at once; Button1 reruns
''' it later. RefreshReport reads the filters back from the combo box text, runs one grouped query,
''' and fills ListView1 with one row per branch plus a red total row, keeping the earlier selected
''' row index. Button2 gives the list and a subtitle built from the same controls to a print
''' settings dialog. Both data methods share the module-level sqlstr and mds, and each closes the
''' wait panel on success and on error.
''' </summary>
Public Class frmReportInput

    Private Sub frmReportInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '设置窗体标题
        Call mdlPublic.SetFormIcon(Me)

        '开始时间,结束时间
        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours sets the end to 23:59:59.64 of today. Because the query formats
        ' times to whole seconds, the default range covers the whole day inclusively.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The branch filter is enabled only when both flags are true. This must run before
        ' InitBasic, which checks ComboBox1.Enabled to decide whether to load the other branches.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        '初始化基本信息控件
        Call InitBasic()
        ' For other data source types the list stays empty until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshReport()
    End Sub

    ''' <summary>
    ''' GroupBox2 fills the height left below its top. ListView1 is sized from GroupBox2, so
    ''' GroupBox2 must be sized first.
    ''' </summary>
    Private Sub ReSizeForm()

        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Items in the branch and operator boxes take the form "No|Name", which RefreshReport splits
    ''' on the first "|". Sales staff items hold only the name.
    ''' </summary>
    Private Sub InitBasic()

        ' Any error closes the wait panel and leaves the lists as far as they were filled, and
        ' shows the error message.
        On Error GoTo L0

        Dim lngCount As Long
        Dim lngCur As Long
        Dim strBasicType As String
        Dim strItem As String

        '等待
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear() '意向人员

        ' "<所有>" is the first entry of each box. RefreshReport compares the chosen text with it to
        ' leave that filter out of the query.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")

        '自己为第一个
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The current branch and user are added by hand so they stay second in their lists. The
        ' query excludes them, so they do not appear twice.
        ComboBox1.Items.Add(strItem)

        strItem = Trim(main_ParamList.m_strUserNo) & "|" & Trim(main_ParamList.m_strUserName)
        ComboBox2.Items.Add(strItem)
        '获取其他的名称
        sqlstr = ""
        ' When branch selection is disabled, no branch rows are queried and the text starts
        ' directly with the operator select. The leading space keeps the UNION text valid when
        ' both parts are present.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' Single quotes are doubled so names with an apostrophe stay inside the SQL string
            ' literal. The same is done for every value put into these queries.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If

        sqlstr = sqlstr & " Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
        sqlstr = sqlstr & " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
        ' Only operators whose group belongs to every branch ("<所有>") or to the selected branch
        ' are listed.
        sqlstr = sqlstr & " And (b.Chain_No ='<所有>' Or b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " And a.Use_No<>'" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "'"
        ' The third group comes from Pmbasic_Inform rows of type '销售员'. Only its ItemText is used
        ' below.
        sqlstr = sqlstr & " Union Select 3 As IdTemp,Basic_Type,Item_Value As ItemText,Item_Temp As ItemNo From Pmbasic_Inform Where Basic_Type='销售员'"
        ' IdTemp orders the groups: branches, then operators, then sales staff. Within a group,
        ' row order is whatever the database returns.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngCur = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(lngCur).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If

                        ' Rows are routed by Basic_Type. A null or unknown type gives a string
                        ' that matches no case, and the row is dropped.
                        Select Case strBasicType

                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("ItemNo")) Then
                                    ' A null number gives an item such as "|Name". RefreshReport
                                    ' then reads an empty branch number from it.
                                    strItem = Trim(mds.Tables(0).Rows(lngCur).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("ItemText")) Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(lngCur).Item("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                ComboBox1.Items.Add(strItem)

                            Case "操作员"
                                If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("ItemNo")) Then
                                    strItem = Trim(mds.Tables(0).Rows(lngCur).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("ItemText")) Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(lngCur).Item("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                ComboBox2.Items.Add(strItem)

                            Case "销售员"
                                If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("ItemText")) Then
                                    strItem = Trim(mds.Tables(0).Rows(lngCur).Item("ItemText").ToString)
                                Else
                                    strItem = ""
                                End If
                                ' The sales staff entry is the bare name, because RefreshReport
                                ' compares the whole box text with VIP_Main.VIP_SaleMan.
                                ComboBox3.Items.Add(strItem)

                        End Select
                    Next lngCur
                End If
            End If
            ' Clearing the shared DataSet empties its tables so the next query does not see these
            ' rows.
            mds.Clear()
        End If
        ' The default filter is the current branch and the current user, not "<所有>". Setting Text
        ' picks the matching item added above.
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strItem
        strItem = Trim(main_ParamList.m_strUserNo) & "|" & Trim(main_ParamList.m_strUserName)
        ComboBox2.Text = strItem

        ComboBox3.Text = "<所有>" '意向人员
        '关闭等待窗口
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' The wait panel is closed here too, so an error never leaves it open.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds one grouped query from the dates and the three filters, then fills ListView1. The
    ''' totals are summed in code, not in SQL.
    ''' </summary>
    Private Sub RefreshReport()

        On Error GoTo L0

        Dim strChainNo As String
        Dim strUserNo As String
        Dim strSaleMan As String '销售员
        Dim lngCount As Long
        Dim lngCur As Long
        Dim objLsvItem As ListViewItem
        Dim intFocusIndex As Integer

        Dim dblSumCash As Double '现金
        Dim dblAllSumCash As Double '现金
        Dim dblSumCredit As Double '信用卡
        Dim dblAllSumCredit As Double
        Dim dblSumBank As Double '银行转帐
        Dim dblAllSumBank As Double
        Dim dblSumCheck As Double '支票
        Dim dblAllSumCheck As Double
        Dim dblOther As Double '其他
        Dim dblAllSumOther As Double
        Dim dblTempSum As Double
        Dim dblAllTempSum As Double '充值金额
        Dim dblSumCommVal As Double
        Dim dblAllSumCommVal As Double
        Dim dblSumUseComVal As Double
        Dim dblAllSumUseComVal As Double
        Dim lngVipCount As Long

        '等待
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '取焦点停留的记录
        intFocusIndex = 0
        ' The selected index is saved before the list is cleared, so the same row position can be
        ' selected again after the refill.
        If ListView1.SelectedItems.Count > 0 Then
            intFocusIndex = ListView1.SelectedItems(0).Index
        End If
        '删除
        ListView1.Items.Clear()
        '查询

        strChainNo = Trim(ComboBox1.Text)
        ' The branch number is the text before the first "|": "001|Main" gives "001". Text with no
        ' "|" gives an empty number.
        If strChainNo <> "<所有>" Then
            lngCount = InStr(strChainNo, "|")
            If lngCount > 0 Then
                strChainNo = Mid(strChainNo, 1, lngCount - 1)
            Else
                strChainNo = ""
            End If
        End If

        strUserNo = Trim(ComboBox2.Text)
        ' Unlike the branch, the part after the "|" is kept, so "U01|Tom" gives "Tom". This is
        ' compared with a.User_Name.
        If strUserNo <> "<所有>" Then
            lngCount = InStr(strUserNo, "|")
            If lngCount > 0 Then
                strUserNo = Mid(strUserNo, (lngCount + 1))
            Else
                strUserNo = ""
            End If
        End If
        strSaleMan = Trim(ComboBox3.Text)

        lngVipCount = 0

        dblAllTempSum = 0

        dblSumCash = 0 '现金
        dblAllSumCash = 0

        dblSumCredit = 0 '信用卡
        dblAllSumCredit = 0

        dblSumBank = 0 '银行转帐
        dblAllSumBank = 0

        dblSumCheck = 0 '支票
        dblAllSumCheck = 0

        dblOther = 0 '其他
        dblAllSumOther = 0

        dblSumCommVal = 0
        dblAllSumCommVal = 0

        dblSumUseComVal = 0
        dblAllSumUseComVal = 0

        ' Rows are grouped per branch. VipCount is the number of distinct VIP_No values with sales
        ' in that branch. The inner join with VIP_Main keeps only sales whose VIP_No exists there.
        sqlstr = "Select a.Chain_No,b.Chain_Name,Count(Distinct a.VIP_No)As VipCount,Sum(a.SumCash)As SumCashS,"
        sqlstr = sqlstr & " Sum(a.SumBank)As SumBankS,Sum(a.SumCheck)As SumCheckS,Sum(a.SumOther)As SumOtherS,"
        sqlstr = sqlstr & " Sum(a.SumCredit)As SumCreditS,Sum(a.SumCommVal)As SumCommValS,Sum(a.SumUseComVal)As SumUseComValS"
        sqlstr = sqlstr & "  From TV_ReportSale a,Chain_Infor b,VIP_Main c Where a.Chain_No=b.Chain_No And a.VIP_No=c.VIP_No"
        ' Both ends of the range are inclusive. The dates are sent as "yyyy-MM-dd HH:mm:ss"
        ' strings.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' After the split above, strChainNo equals "<所有>" only when that entry was chosen. Any
        ' other value, even an empty one, adds the filter.
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        If Trim(strUserNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.User_Name='" & Replace(Trim(strUserNo), "'", "''") & "'"
        End If
        If Trim(strSaleMan) <> "<所有>" Then
            sqlstr = sqlstr & " And c.VIP_SaleMan='" & Replace(Trim(strSaleMan), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By a.Chain_No,b.Chain_Name Order By a.Chain_No"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngCur = 0 To lngCount
                        ' Column order is branch, VIP count, total, cash, credit card, bank
                        ' transfer, cheque, other, SumCommVal, SumUseComVal. A null sum is shown
                        ' as "0" and added to nothing.
                        objLsvItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("Chain_No")) Then
                            strChainNo = mds.Tables(0).Rows(lngCur).Item("Chain_No").ToString
                        Else
                            strChainNo = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("Chain_Name")) Then
                            strChainNo = strChainNo & "|" & mds.Tables(0).Rows(lngCur).Item("Chain_Name").ToString
                        Else
                            strChainNo = strChainNo & "|"
                        End If
                        objLsvItem.Text = strChainNo '分店号和分店名称
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("VipCount")) Then
                            objLsvItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngCur).Item("VipCount").ToString)) '会员数
                            ' The total row adds the per-branch distinct counts, so a VIP with
                            ' sales in two branches counts twice in it.
                            lngVipCount = lngVipCount + mds.Tables(0).Rows(lngCur).Item("VipCount") '会员数
                        Else
                            objLsvItem.SubItems.Add("0") '会员数
                        End If
                        ' The row total covers only the five payment types; SumCommVal and
                        ' SumUseComVal are left out. For example, cash 100 and credit 50 with the
                        ' rest null gives 150.
                        dblTempSum = 0
                        ' This is a placeholder at SubItems index 2 (index 0 is the item text). It
                        ' is overwritten once all five payment sums are known.
                        objLsvItem.SubItems.Add("0") '充值金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumCashS")) Then '现金
                            dblSumCash = mds.Tables(0).Rows(lngCur).Item("SumCashS")
                            objLsvItem.SubItems.Add(Trim(dblSumCash.ToString)) '现金
                            dblTempSum = dblTempSum + dblSumCash
                            dblAllSumCash = dblAllSumCash + dblSumCash
                        Else
                            objLsvItem.SubItems.Add("0") '现金
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumCreditS")) Then
                            '信用卡
                            dblSumCredit = mds.Tables(0).Rows(lngCur).Item("SumCreditS")
                            objLsvItem.SubItems.Add(Trim(dblSumCredit.ToString)) '信用
                            dblTempSum = dblTempSum + dblSumCredit
                            dblAllSumCredit = dblAllSumCredit + dblSumCredit
                        Else
                            objLsvItem.SubItems.Add("0") '信用
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumBankS")) Then
                            '银行转帐
                            dblSumBank = mds.Tables(0).Rows(lngCur).Item("SumBankS")
                            objLsvItem.SubItems.Add(Trim(dblSumBank.ToString)) '银行转帐
                            dblTempSum = dblTempSum + dblSumBank
                            dblAllSumBank = dblAllSumBank + dblSumBank
                        Else
                            objLsvItem.SubItems.Add("0") '银行转帐
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumCheckS")) Then
                            '支票
                            dblSumCheck = mds.Tables(0).Rows(lngCur).Item("SumCheckS")
                            objLsvItem.SubItems.Add(Trim(dblSumCheck.ToString)) '支票
                            dblTempSum = dblTempSum + dblSumCheck
                            dblAllSumCheck = dblAllSumCheck + dblSumCheck
                        Else
                            objLsvItem.SubItems.Add("0") '支票
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumOtherS")) Then
                            '其他
                            dblOther = mds.Tables(0).Rows(lngCur).Item("SumOtherS")
                            objLsvItem.SubItems.Add(Trim(dblOther.ToString)) '其他
                            dblTempSum = dblTempSum + dblOther
                            dblAllSumOther = dblAllSumOther + dblOther
                        Else
                            objLsvItem.SubItems.Add("0") '其他
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumCommValS")) Then
                            dblSumCommVal = mds.Tables(0).Rows(lngCur).Item("SumCommValS")
                            objLsvItem.SubItems.Add(Trim(dblSumCommVal.ToString))
                            dblAllSumCommVal = dblAllSumCommVal + dblSumCommVal
                        Else
                            objLsvItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngCur).Item("SumUseComValS")) Then
                            dblSumUseComVal = mds.Tables(0).Rows(lngCur).Item("SumUseComValS")
                            objLsvItem.SubItems.Add(Trim(dblSumUseComVal.ToString))
                            dblAllSumUseComVal = dblAllSumUseComVal + dblSumUseComVal
                        Else
                            objLsvItem.SubItems.Add("0")
                        End If

                        dblAllTempSum = dblAllTempSum + dblTempSum

                        ' The placeholder is filled only now, because the row total is known only
                        ' after all five payment columns are read.
                        objLsvItem.SubItems.Item(2).Text = Trim(dblTempSum.ToString)

                        ListView1.Items.Add(objLsvItem)
                    Next lngCur

                    ' The red total row is added only when the query returned at least one branch
                    ' row. An empty result leaves the list empty.
                    objLsvItem = New ListViewItem
                    objLsvItem.Text = "合计:"
                    objLsvItem.SubItems.Add(Trim(lngVipCount.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllTempSum.ToString)) '充值金额
                    objLsvItem.SubItems.Add(Trim(dblAllSumCash.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumCredit.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumBank.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumCheck.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumOther.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumCommVal.ToString))
                    objLsvItem.SubItems.Add(Trim(dblAllSumUseComVal.ToString))
                    objLsvItem.ForeColor = Color.Red
                    ListView1.Items.Add(objLsvItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the list is now shorter than the saved index, nothing is selected. With no earlier
        ' selection, index 0 selects the first row.
        If ListView1.Items.Count > intFocusIndex Then
            ListView1.Items(intFocusIndex).Selected = True
        End If
        '关闭等待窗口
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Closing the panel before the message box keeps the message from being hidden behind it.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The subtitle uses the raw combo box text, so it shows "No|Name" or "&lt;所有&gt;" as chosen,
    ''' which may differ from what the last refresh used.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objPrintSet As New frmListViewPrintSet
        objPrintSet.m_objListView = ListView1
        objPrintSet.m_strReportTitle = "售卡点销售统计表"
        objPrintSet.m_strReportSubTitle = _
        "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
        "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
        ",  操作员:" & Trim(ComboBox2.Text) & _
        ",  交易地:" & Trim(ComboBox1.Text)

        objPrintSet.ShowDialog()

        ' The dialog is modal, so it can be disposed as soon as ShowDialog returns.
        objPrintSet.Dispose()

        objPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns the report with the current dates and filters. The selected row position is kept if
    ''' it still exists.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        RefreshReport()

    End Sub


End Class
