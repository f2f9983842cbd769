''' <summary>
''' Edits one member-type module row in VIP_Type_List and manages the price-scheme rows in
''' VIP_Type_PriceCase that belong to it. The caller fills the public fields and m_blnNewFlag before
''' showing the form. Load copies those values into the controls. SaveItem then either inserts a new
''' row or updates the row identified by m_strListNo, and m_blnUpdateFlag tells the caller
''' afterwards whether a save succeeded. In edit mode Load snapshots the branch, type and module
''' name, so SaveItem can tell when the scheme rows must be rewritten to follow a rename. The scheme
''' buttons reopen frmVipTypeModulItem and rebuild the list through RefreshVIPCaseItem after each
''' change.
''' </summary>
Public Class frmVipTypeListEdit
    ''' <summary>
    ''' Inputs set by the caller before showing the form. Load trims each one into its control, but
    ''' in new mode it uses only the branch number, the branch name and the member type.
    ''' </summary>
    Public m_strChainNo As String
    Public m_strChainName As String
    Public m_strItemName As String
    Public m_strItemRate As String
    Public m_strItemPrice As String
    Public m_strItemDel1 As String
    Public m_strItemDel2 As String
    ''' <summary>
    ''' Any value above zero checks CheckBox1 on load; zero or a negative value leaves it unchecked.
    ''' m_intItemTypeID drives CheckBox2 the same way.
    ''' </summary>
    Public m_intItemFlg As Integer
    Public m_strItemMenShiJ As String
    Public m_intItemTypeID As Integer
    Public m_strItemPriceZD As String
    Public m_strItemType As String
    Public m_strListNo As String  '优惠信息编号

    ''' <summary>
    ''' m_blnUpdateFlag is reset to False by Load and set True only after SaveItem succeeds, so a
    ''' caller reading it after the dialog closes learns whether anything was saved. m_blnNewFlag
    ''' chooses the insert or update path in both Load and SaveItem.
    ''' </summary>
    Public m_blnUpdateFlag, m_blnNewFlag As Boolean

    ''' <summary>
    ''' When True, Load disables Button3, so the branch chosen by the caller cannot be changed
    ''' through the picker.
    ''' </summary>
    Public m_blnIsLocalChainModify As Boolean

    '当前会员类型项目信息
    Private m_strOldChainNo, m_strOldVIPType, m_strOldModulType As String

    ''' <summary>
    ''' Closes without touching m_blnUpdateFlag, so it keeps the False set by Load.
    ''' </summary>
    Private Sub MButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form closes only on a successful save; after a validation or database failure it stays
    ''' open with the input intact.
    ''' </summary>
    Private Sub MButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton1.Click
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' F1 saves only while MButton1 is enabled, so a disabled save button also blocks the shortcut;
    ''' Escape cancels.
    ''' </summary>
    Private Sub frmVipTypeListEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.F1) Then
            If (MButton1.Enabled) Then MButton1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            MButton2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipTypeListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If (m_blnNewFlag = True) Then
            ' Tag holds the branch number and Text the branch name; every query and SaveItem read
            ' the number from Tag.
            TextBox8.Tag = Trim(m_strChainNo)
            ' An empty branch number blanks the name even if m_strChainName was passed.
            If Trim(m_strChainNo) = "" Then
                TextBox8.Text = ""
            Else
                TextBox8.Text = Trim(m_strChainName)
            End If

            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = ""
            TextBox4.Text = ""

            TextBox3.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""

            TextBox7.Text = ""
            TextBox9.Text = ""

            ' New rows start with both boxes checked, which makes the price field editable and the
            ' rebate field read-only.
            CheckBox1.Checked = True
            CheckBox2.Checked = True

            ' A new row has no List_No yet for scheme rows to reference, so adding, editing and
            ' deleting schemes stays disabled until it is saved and reopened.
            ButtonM1.Enabled = False
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False
        Else
            TextBox8.Text = Trim(m_strChainName)
            TextBox8.Tag = Trim(m_strChainNo)

            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = Trim(m_strItemName)
            TextBox4.Text = Trim(m_strItemRate)

            TextBox3.Text = Trim(m_strItemPrice)
            TextBox5.Text = Trim(m_strItemDel1)
            TextBox6.Text = Trim(m_strItemDel2)

            TextBox7.Text = Trim(m_strItemMenShiJ)
            TextBox9.Text = Trim(m_strItemPriceZD)

            If m_intItemFlg > 0 Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            If m_intItemTypeID > 0 Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            ButtonM1.Enabled = True
            ButtonM2.Enabled = True
            ButtonM3.Enabled = True

            ' Loads the scheme list filtered by the branch number, type and module name just
            ' placed in the controls.
            RefreshVIPCaseItem()

            ' Snapshot taken from the trimmed control values so SaveItem compares like with like
            ' when deciding whether the scheme rows need rewriting.
            m_strOldChainNo = Trim(TextBox8.Tag)
            m_strOldVIPType = Trim(TextBox1.Text)
            m_strOldModulType = Trim(TextBox2.Text)
        End If

        ' Repeats the CheckBox1_CheckedChanged toggle, because assigning Checked its current value
        ' raises no CheckedChanged and would leave the field states unset.
        If CheckBox1.Checked = True Then
            TextBox3.Enabled = True
            TextBox4.Enabled = False
        Else
            TextBox3.Enabled = False
            TextBox4.Enabled = True
        End If

        If m_blnIsLocalChainModify = True Then
            Button3.Enabled = False
        End If

        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Returns True only when the main insert or update succeeds as reported by RunCommSql. A
    ''' failed check, a duplicate or a runtime error returns False. It overwrites sqlstr and mds,
    ''' which the other methods here also reuse.
    ''' </summary>
    Private Function SaveItem() As Boolean
        On Error GoTo L0

        Dim strChainNo As String
        Dim strVipType As String
        Dim strModulType As String
        Dim intIsShare, intRateFlg As Integer
        Dim dblPrice As Double
        Dim dblRate As Double
        Dim dblYanS As Double
        Dim dblRZYS As Double
        Dim dblMsPrice As Double
        Dim dblPriceZD As Double
        Dim strSubChainNo As String

        SaveItem = False

        ' strChainNo and strSubChainNo both come from TextBox8.Tag; strChainNo is the one compared
        ' with the snapshot from Load.
        strChainNo = Trim(TextBox8.Tag)
        strVipType = Trim(TextBox1.Text)
        strModulType = Trim(TextBox2.Text)

        ' Checks run in this order: type, module name, branch. The first that fails shows its
        ' message and returns False.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("没有选择模块的所属会员类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入模块项目名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        strSubChainNo = Trim(TextBox8.Tag)
        If Trim(strSubChainNo) = "" Then
            MsgBox("请选择所属分店名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If CheckBox1.Checked = True Then
            intRateFlg = 1
        Else
            intRateFlg = 0
        End If
        If CheckBox2.Checked = True Then
            intIsShare = 1
        Else
            intIsShare = 0
        End If

        ' Val reads the leading number and ignores the rest, so "12.5abc" gives 12.5 and an empty
        ' or non-numeric field gives 0. A disabled price or rebate field is still read and saved.
        dblPrice = Val(TextBox3.Text)
        dblRate = Val(TextBox4.Text)

        dblYanS = Val(TextBox5.Text)
        dblRZYS = Val(TextBox6.Text)
        dblMsPrice = Val(TextBox7.Text)
        dblPriceZD = Val(TextBox9.Text)

        ' New rows must not repeat the same type, module name and branch combination.
        If m_blnNewFlag = True Then
            sqlstr = "Select Modul_Name From VIP_Type_List Where Type_Name='" + Trim(TextBox1.Text).Replace("'", "''") _
                     + "' And Modul_Name='" + Trim(TextBox2.Text).Replace("'", "''") + "' And Chain_No='" + Trim(strSubChainNo).Replace("'", "''") + "'"
            mds = GetDateSet(sqlstr, True)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目 " + Trim(TextBox2.Text) + " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If

                mds.Clear()
            End If

            ' Column mapping: the CheckBox2 value goes to Modul_Type, TextBox5 to
            ' Modul_DelayRZTime, TextBox6 to Modul_DelayZDTime, TextBox7 to Modul_PriceTop and the
            ' CheckBox1 value to Modul_RateType.
            sqlstr = "Insert Into VIP_Type_List(Type_Name,Modul_Name,Modul_Type,Modul_Price,Modul_Rebate,Modul_DelayRZTime,"
            sqlstr = sqlstr + "Modul_DelayZDTime,Chain_No,Modul_PriceTop,Modul_RateType,Modul_PriceZD)"
            sqlstr = sqlstr + " Values('" + Trim(TextBox1.Text).Replace("'", "''") + "','" + Trim(TextBox2.Text).Replace("'", "''") + "'," + Trim(intIsShare.ToString)
            sqlstr = sqlstr + "," + Trim(dblPrice.ToString) + "," + Trim(dblRate.ToString) + "," + Trim(dblYanS.ToString)
            sqlstr = sqlstr + "," + Trim(dblRZYS.ToString) + ",'" + Trim(strSubChainNo).Replace("'", "''") + "'," + Trim(dblMsPrice.ToString) + ","
            sqlstr = sqlstr + Trim(intRateFlg.ToString) + "," + Trim(dblPriceZD.ToString) + ")"

            ' Prefixing the insert with the same existence test inside one statement skips the
            ' insert if a matching row appeared after the select above ran.
            sqlstr = "If Not Exists(Select Modul_Name From VIP_Type_List Where Type_Name='" + Trim(TextBox1.Text).Replace("'", "''") _
                    + "' And Modul_Name='" + Trim(TextBox2.Text).Replace("'", "''") + "' And Chain_No='" + Trim(strSubChainNo).Replace("'", "''") + "') " + sqlstr

            SaveItem = RunCommSql(sqlstr, False, False)

            WriteUsedInform(False, "添加会员类型模块:分店:" + Trim(TextBox8.Text) + ",类型:" + Trim(TextBox1.Text) + ",模块:" + Trim(TextBox2.Text))
            Exit Function
        End If

        ' Same duplicate test as for new rows, but excluding this row's List_No, so saving without
        ' renaming does not collide with itself. Renaming to a module that already exists for this
        ' branch and type finds the other row and stops.
        sqlstr = "Select Modul_Name From VIP_Type_List Where Type_Name='" + Trim(TextBox1.Text).Replace("'", "''") _
                 + "' And Modul_Name='" + Trim(TextBox2.Text).Replace("'", "''") + "' And Chain_No='" + Trim(strSubChainNo).Replace("'", "''")
        sqlstr = sqlstr + "' And List_No<>" + Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在项目 " + Trim(TextBox2.Text) + " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If

            mds.Clear()
        End If

        ' Rewrites every editable column, including Chain_No, so the row can move to another
        ' branch. Type_Name is not in the SET list.
        sqlstr = "Update VIP_Type_List Set Modul_Name='" + Trim(TextBox2.Text).Replace("'", "''") + "',Modul_Type=" + Trim(intIsShare.ToString) + ",Modul_Price=" + Trim(dblPrice.ToString)
        sqlstr = sqlstr + ",Modul_Rebate=" + Trim(dblRate.ToString)
        sqlstr = sqlstr + ",Modul_DelayRZTime=" + Trim(dblYanS.ToString) + ",Modul_DelayZDTime=" + Trim(dblRZYS.ToString)
        sqlstr = sqlstr + ",Chain_No='" + Trim(strSubChainNo).Replace("'", "''") + "',Modul_PriceTop=" + Trim(dblMsPrice.ToString)
        sqlstr = sqlstr + ",Modul_RateType=" + Trim(intRateFlg.ToString) + ",Modul_PriceZD=" + Trim(dblPriceZD.ToString)
        sqlstr = sqlstr + " Where List_No=" + Trim(m_strListNo)

        ' SaveItem's result depends only on this update; the scheme-row update below does not
        ' change it.
        If RunCommSql(sqlstr, False, False) = True Then
            SaveItem = True

            ' Price scheme rows are found by branch number, member type and module name (see
            ' RefreshVIPCaseItem), so a rename here must be copied to every scheme row of this
            ' module, or those rows would no longer appear under it.
            If (m_strOldChainNo <> strChainNo) Or (m_strOldVIPType <> strVipType) Or (m_strOldModulType <> strModulType) Then
                sqlstr = "Update VIP_Type_PriceCase Set Chain_No='" + strChainNo.Replace("'", "''") + "',VIP_Type='" + strVipType.Replace("'", "''") + "',Room_Type='" + strModulType.Replace("'", "''")
                sqlstr = sqlstr + "' Where ModulListNo=" + m_strListNo
                RunCommSql(sqlstr, False, False)
            End If

            WriteUsedInform(False, "修改会员类型模块:分店:" + Trim(TextBox8.Text) + ",类型:" + Trim(TextBox1.Text) + ",模块:" + Trim(TextBox2.Text))
        End If

        Exit Function
' Shows the error and returns whatever SaveItem held when the error was raised, which is False
' unless the main statement had already succeeded.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Switches which of the price field (TextBox3) and the rebate field (TextBox4) can be edited;
    ''' CheckBox1 is saved as Modul_RateType 1 or 0.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox3.Enabled = True
            TextBox4.Enabled = False
        Else
            TextBox3.Enabled = False
            TextBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the branch picker preselected on the current branch number and takes the new name and
    ''' number only if the picker reports a selection.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmT As New frmChainListSel

        frmT.m_blnIsChainSel = True
        frmT.m_blnCanSelClear = False
        frmT.m_strSelChainNo = Trim(TextBox8.Tag)

        frmT.ShowDialog()

        If frmT.m_blnUpdateFlag = True Then
            TextBox8.Text = Trim(frmT.m_strSelChainName)
            TextBox8.Tag = Trim(frmT.m_strSelChainNo)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its results are read.
        frmT.Dispose()
        frmT = Nothing
    End Sub

    ''' <summary>
    ''' The room-type picker is filtered by the current branch number and fills the module name and
    ''' TextBox7 with the chosen type's price. The scheme list is not refreshed, so it still shows
    ''' the old module's rows until the form is reloaded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmT As New frmSelRoomType

        frmT.m_strChainNo = Trim(TextBox8.Tag)
        frmT.ShowDialog()
        If frmT.m_blnUpdateFlag = True Then
            TextBox2.Text = Trim(frmT.m_strSelRoomType)
            TextBox7.Text = Trim(frmT.m_strSelRoomPrice)
        End If

        frmT.Dispose()
        frmT = Nothing
    End Sub

    ''' <summary>
    ''' A new scheme row gets "0" as its own list number and this module's List_No as its parent,
    ''' with the branch, type and module name offered as defaults.
    ''' </summary>
    Private Sub ButtonM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM1.Click
        Dim frmT As New frmVipTypeModulItem

        ' The item form receives the same branch number the scheme rows are filtered on.
        frmT.m_strDefChainNo = Trim(TextBox8.Tag)
        frmT.m_strDefVIPType = Trim(TextBox1.Text)
        frmT.m_strDefRoomType = Trim(TextBox2.Text)

        frmT.m_blnNewFlag = True
        frmT.m_strListNo = "0"
        frmT.m_strModulListNo = Trim(m_strListNo)
        frmT.ShowDialog()
        ' Rebuilds the list only if the item form reports a save.
        If frmT.m_blnUpdateFlag = True Then
            RefreshVIPCaseItem()
        End If
        frmT.Dispose()
        frmT = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the scheme rows matching the branch number, type and module name
    ''' currently in the controls. Rows are ordered by WeekDay and then Case_Day, so rows with
    ''' WeekDay 0 come before the weekday rows.
    ''' </summary>
    Private Sub RefreshVIPCaseItem()
        On Error GoTo L1

        Dim intWeek, intPos As Integer
        Dim dblPrice As Double
        Dim dayCaseDay As Date

        ' Remembers the selected index so it can be reselected after the rebuild. If the list
        ' shrank past it (index 3 with only 3 rows left), nothing is selected.
        intPos = 0
        If ListView1.SelectedItems.Count > 0 Then
            intPos = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        Dim lstItem As ListViewItem
        Dim lngMaxItem, lngI As Long
        Dim strColumn As String

        sqlstr = "SELECT * FROM VIP_Type_PriceCase Where Chain_No='" + Trim(TextBox8.Tag).Replace("'", "''") + "' And VIP_Type='" + Trim(TextBox1.Text).Replace("'", "''") + "' And Room_Type='" + Trim(TextBox2.Text).Replace("'", "''") + "'"
        sqlstr = sqlstr + " Order By WeekDay,Case_Day Asc"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                lngMaxItem = mds.Tables(0).Rows.Count
                If lngMaxItem > 0 Then
                    ' Turns the row count into the last index for the 0-based loop.
                    lngMaxItem = lngMaxItem - 1

                    For lngI = 0 To lngMaxItem
                        '计算出价格金额
                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Case_Day"))) Then
                            dayCaseDay = CDate(mds.Tables(0).Rows(lngI).Item("Case_Day"))
                        Else
                            ' A missing Case_Day falls back to this date, so a date row without
                            ' one shows as 01月01日.
                            dayCaseDay = CDate("2001-01-01")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("WeekDay")) Then
                            intWeek = CInt(mds.Tables(0).Rows(lngI).Item("WeekDay"))
                        Else
                            intWeek = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Case_Price")) Then
                            dblPrice = CDbl(mds.Tables(0).Rows(lngI).Item("Case_Price"))
                        Else
                            dblPrice = 0
                        End If
                        ' WeekDay values 1 to 7 map to Sunday through Saturday, any other positive
                        ' value shows 未知, and 0 or null shows the date as MM月DD日; for example,
                        ' Case_Day on 5 March shows "03月05日".
                        If intWeek > 0 Then
                            strColumn = "未知"
                            Select Case intWeek
                                Case 1  '星期天
                                    strColumn = "周日"
                                Case 2
                                    strColumn = "周一"
                                Case 3
                                    strColumn = "周二"
                                Case 4
                                    strColumn = "周三"
                                Case 5
                                    strColumn = "周四"
                                Case 6
                                    strColumn = "周五"
                                Case 7
                                    strColumn = "周六"
                            End Select
                        Else
                            strColumn = dayCaseDay.Month.ToString("00") + "月" + dayCaseDay.Day.ToString("00") + "日"
                        End If

                        ' Columns in order: label, price, enabled, DoFlag state, CaseFlag,
                        ' remarks. The Tag holds List_No, which the edit and delete buttons use to
                        ' identify the row.
                        lstItem = New ListViewItem
                        lstItem.Text = strColumn
                        lstItem.SubItems.Add(dblPrice.ToString)

                        '是否启用
                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Enabled"))) Then
                            ' The comparison is late-bound on the raw column value; any value
                            ' above zero shows √.
                            If mds.Tables(0).Rows(lngI).Item("Enabled") > 0 Then
                                lstItem.SubItems.Add("√")
                            Else
                                lstItem.SubItems.Add("X")
                            End If
                        Else
                            lstItem.SubItems.Add("X")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("DoFlag"))) Then
                            If mds.Tables(0).Rows(lngI).Item("DoFlag") > 0 Then
                                lstItem.SubItems.Add("应用")
                            Else
                                lstItem.SubItems.Add("正常")
                            End If
                        Else
                            lstItem.SubItems.Add("正常")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("CaseFlag"))) Then
                            If mds.Tables(0).Rows(lngI).Item("CaseFlag") > 0 Then
                                lstItem.SubItems.Add("√")
                            Else
                                lstItem.SubItems.Add("X")
                            End If
                        Else
                            lstItem.SubItems.Add("X")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Remarks"))) Then
                            lstItem.SubItems.Add(mds.Tables(0).Rows(lngI).Item("Remarks"))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(lngI).Item("List_No"))) Then
                            lstItem.Tag = Trim(mds.Tables(0).Rows(lngI).Item("List_No").ToString)
                        Else
                            ' A null List_No leaves "0" in the Tag, which matches no real scheme
                            ' row when edited or deleted.
                            lstItem.Tag = "0"
                        End If

                        ListView1.Items.Add(lstItem)
                    Next lngI
                End If
            End If

            mds.Clear()
        End If

        ' Restores the earlier selection by position, not by List_No.
        If ListView1.Items.Count > intPos Then ListView1.Items.Item(intPos).Selected = True


        Exit Sub
' Errors are cleared silently, leaving whatever items were added before the failure.
L1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the item form on the selected scheme row, taking its List_No from the Tag, and
    ''' rebuilds the list if it was saved.
    ''' </summary>
    Private Sub ButtonM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM2.Click
        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim frmT As New frmVipTypeModulItem

                frmT.m_strDefChainNo = Trim(TextBox8.Tag)
                frmT.m_strDefVIPType = Trim(TextBox1.Text)
                frmT.m_strDefRoomType = Trim(TextBox2.Text)

                frmT.m_blnNewFlag = False
                frmT.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                frmT.m_strModulListNo = Trim(m_strListNo)
                frmT.ShowDialog()
                If frmT.m_blnUpdateFlag = True Then
                    RefreshVIPCaseItem()
                End If
                frmT.Dispose()
                frmT = Nothing
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected scheme row after a Yes/No confirmation.
    ''' </summary>
    Private Sub ButtonM3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM3.Click
        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If (MsgBox("确实要删除选择的价格方案项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                    sqlstr = "Delete VIP_Type_PriceCase Where List_No=" + Trim(ListView1.SelectedItems.Item(0).Tag)
                    If RunCommSql(sqlstr, True, False) = True Then
                        ' The log reads the selected item's label and price before
                        ' RefreshVIPCaseItem clears the list; swapping these two steps would lose
                        ' that item.
                        WriteUsedInform(False, "删除房价方案项目," + Trim(ListView1.SelectedItems.Item(0).Text) + "," + Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text))

                        RefreshVIPCaseItem()
                    End If
                End If
            End If
        End If


        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Double-click edits only while ButtonM2 is enabled, so it does nothing for an unsaved new
    ''' module.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ButtonM2.Enabled = True Then
            ButtonM2_Click(sender, e)
        End If
    End Sub
End Class
