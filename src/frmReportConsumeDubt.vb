''' <summary>
''' Shows a member account ledger report: consumption and top-up records in a date range, filtered
''' by the branch where each record was taken, the member's home branch, member type and member or
''' sub number. On load, InitBasic fills the branch and member-type combos, and RefreshReport runs
''' only when m_intDataSourceType is 0. RefreshReport builds one SQL string from the filter controls
''' and fills ListView1 with one row per record, then adds a red totals row. Both methods use the
''' module-level sqlstr and mds. The member number given to the constructor reaches the filter
''' through TextBox1 during Load.
''' </summary>
Public Class frmReportConsumeDubt
    ''' <summary>
    ''' Trimmed member number from the constructor. Load copies it into TextBox1, so the first
    ''' report lists only that member when it is not empty.
    ''' </summary>
    Private m_strSelVipNo As String

    ''' <summary>
    ''' ComboBox1.Enabled must be set before InitBasic runs, because InitBasic reads it to decide
    ''' whether to query other branches. When m_intDataSourceType is not 0, nothing is listed until
    ''' Button1 or Enter in TextBox1 triggers a refresh.
    ''' </summary>
    Private Sub frmReportConsumeDubt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = m_strSelVipNo
        DateTimePicker1.Value = Today()
        ' 23.9999 hours is 23 h 59 min 59.64 s. The end picker lands on today 23:59:59, and the
        ' seconds-level SQL format keeps it there, so the default range covers the whole current
        ' day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999#)

        ' Branch selection is enabled only when both chain flags are true. Otherwise the combo
        ' stays fixed on the current branch that InitBasic selects.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()

        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' Sizes follow the form with fixed margins. For example, form height 600 and GroupBox2.Top 100
    ''' give GroupBox2 height 473 and ListView1 height 463.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "No|Name" branch entries and ComboBox2 with member type names, each
    ''' after an "&lt;所有&gt;" entry. One UNION query tags each row with Basic_Type so the loop can
    ''' route it to the right combo. Any error just closes the wait panel and is cleared, so the
    ''' combos may be left partly filled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim li_Rec As Long
        Dim li_Loop As Long
        Dim strBasicType As String
        Dim strItem As String

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' The current branch is added directly, so it is listed even when other branches are not
        ' queried. The query excludes it with <> so it does not appear twice.
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strItem)

        sqlstr = ""
        ' When the combo is disabled, sqlstr starts with " Select 2 ...", and only member types
        ' are fetched.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' Single quotes are doubled so a branch number containing an apostrophe stays inside
            ' the SQL literal.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        ' Ordering by IdTemp returns branch rows before member-type rows. The Select Case below
        ' routes by Basic_Type, so routing does not depend on this order.
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                li_Rec = mds.Tables(0).Rows.Count
                If li_Rec > 0 Then
                    ' The bound becomes Count - 1 for the zero-based loop. An empty result never
                    ' reaches the loop because of the > 0 check.
                    li_Rec = li_Rec - 1
                    For li_Loop = 0 To li_Rec
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Basic_Type")) = False Then
                            strBasicType = Trim(mds.Tables(0).Rows(li_Loop)("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If

                        Select Case strBasicType
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(li_Loop)("ItemNo")) = False Then
                                    ' Built as "ItemNo|ItemText", the same shape RefreshReport
                                    ' splits at the first "|". A null ItemNo gives "|Name", which
                                    ' RefreshReport turns into an empty branch number.
                                    strItem = Trim(mds.Tables(0).Rows(li_Loop)("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(li_Loop)("ItemText")) = False Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(li_Loop)("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                ComboBox1.Items.Add(strItem)
                            Case "会员类型"
                                ' Member types with a null name are skipped, not added as blank
                                ' entries.
                                If IsDBNull(mds.Tables(0).Rows(li_Loop)("ItemText")) = False Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(li_Loop)("ItemText").ToString)
                                End If
                        End Select
                    Next li_Loop
                End If
            End If
            mds.Clear()
        End If

        ' The selection is set by text, not index, so by default the current branch entry is
        ' chosen.
        strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strItem
        ComboBox2.Text = "<所有>"

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Remembers the selected index and clears the list. It reduces the two branch filters to bare
    ''' numbers, queries consumption records joined to member master and branch tables, and adds one
    ''' 19-column row per record. A totals row and restoring the old selection index follow.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim adtmCurTemp As Date
        Dim dblSumBTemp As Double
        Dim dblSumOTemp As Double
        Dim dblSumScoreTemp As Double
        Dim dblSumCTemp As Double
        Dim dblSumPForTemp As Double
        Dim dblSumPFreeTemp As Double
        Dim lint_OldSelIndex As Integer
        Dim lvwItemX As ListViewItem
        Dim li_Rec As Long
        Dim li_Loop As Long
        Dim strTemp As String
        Dim strChainTemp As String

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        dblSumScoreTemp = 0
        dblSumBTemp = 0
        dblSumOTemp = 0
        dblSumCTemp = 0
        dblSumPForTemp = 0
        dblSumPFreeTemp = 0

        ' The selection is restored by position, not by record. After a filter change the same
        ' index may point at a different row or at the totals row.
        lint_OldSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lint_OldSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        strChainTemp = Trim(ComboBox1.Text)
        ' Reduces "No|Name" to No. For example, "001|Main" gives InStr 4 and Mid(...,1,3), which
        ' is "001". Text without a "|" becomes an empty string.
        If strChainTemp <> "<所有>" Then
            li_Rec = InStr(strChainTemp, "|")
            If li_Rec > 0 Then
                strChainTemp = Mid(strChainTemp, 1, li_Rec - 1)
            Else
                strChainTemp = ""
            End If
        End If
        ' TextChain is the member's home-branch filter, written by ButChain_Click in the same
        ' "No|Name" form or as "<所有>".
        strTemp = Trim(TextChain.Text)
        If strTemp <> "<所有>" Then
            li_Rec = InStr(strTemp, "|")
            If li_Rec > 0 Then
                strTemp = Mid(strTemp, 1, li_Rec - 1)
            Else
                strTemp = ""
            End If
        End If

        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
        sqlstr = sqlstr & "a.Score_Val, a.Score_Cash, a.Score_Other, a.Integ_Val, a.LiftSum_Val, a.Remarks, a.OrderNo,"
        sqlstr = sqlstr & "a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"
        ' These are implicit inner joins, so records whose VIP_No has no VIP_Main row, or whose
        ' Chain_No has no Chain_Infor row, are left out.
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Both bounds are inclusive and formatted to whole seconds as string literals, which the
        ' database compares against Trade_Date.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strChainTemp) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainTemp), "'", "''") & "'"
        End If

        If Trim(strTemp) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        End If

        ' An empty member-type text is treated the same as "<所有>".
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' The same trimmed text is matched against either the member number or the sub number,
            ' so a value picked by Button5 also works.
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If

        ' CheckBox1 switches ordering from trade time ascending to Integ_Val descending.
        If CheckBox1.Checked Then
            sqlstr = sqlstr & " Order By a.Integ_Val DESC"
        Else
            sqlstr = sqlstr & " Order By a.Trade_Date ASC"
        End If

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                li_Rec = mds.Tables(0).Rows.Count
                If li_Rec > 0 Then
                    li_Rec = li_Rec - 1
                    For li_Loop = 0 To li_Rec
                        ' The order of SubItems.Add calls fixes the column layout, and the totals
                        ' row must match it. Each field adds exactly one cell: null text gives " "
                        ' and null amounts give "0", so columns stay aligned.
                        lvwItemX = New ListViewItem

                        '日期时间
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Trade_Date")) = False Then
                            adtmCurTemp = CType(mds.Tables(0).Rows(li_Loop)("Trade_Date"), Date)
                            lvwItemX.Text = adtmCurTemp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            lvwItemX.Text = " "
                        End If

                        '会员号
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("VIP_No")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("VIP_No").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '会员账号
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Sub_No")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Sub_No").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '会员类型
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("VIP_Type")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("VIP_Type").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '部门类型
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Chain_No")) = False Then
                            ' strChainTemp is reused here. Its filter value is no longer needed
                            ' once sqlstr is built. A null Chain_No shows as " |Name".
                            strChainTemp = mds.Tables(0).Rows(li_Loop)("Chain_No").ToString
                        Else
                            strChainTemp = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Chain_Name")) = False Then
                            strChainTemp = strChainTemp & "|" & mds.Tables(0).Rows(li_Loop)("Chain_Name").ToString
                        Else
                            strChainTemp = strChainTemp & "|"
                        End If
                        lvwItemX.SubItems.Add(strChainTemp)
                        '发生地
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Take_Place")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Take_Place").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '积分项目
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Score_Item")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Score_Item").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '付款方式
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("PayMent_Type")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("PayMent_Type").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '充值金额
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("PayFor_Val")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("PayFor_Val").ToString))

                            ' Sums add the raw field value through implicit conversion to Double.
                            ' Null fields add nothing, although the cell shows "0".
                            dblSumPForTemp = dblSumPForTemp + mds.Tables(0).Rows(li_Loop)("PayFor_Val")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '赠送金额
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("PayFree_Val")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("PayFree_Val").ToString))

                            dblSumPFreeTemp = dblSumPFreeTemp + mds.Tables(0).Rows(li_Loop)("PayFree_Val")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '卡消费
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Score_Val")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Score_Val").ToString))

                            dblSumScoreTemp = dblSumScoreTemp + mds.Tables(0).Rows(li_Loop)("Score_Val")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '现金消费
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Score_Cash")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Score_Cash").ToString))

                            dblSumBTemp = dblSumBTemp + mds.Tables(0).Rows(li_Loop)("Score_Cash")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '其他消费
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Score_Other")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Score_Other").ToString))

                            dblSumOTemp = dblSumOTemp + mds.Tables(0).Rows(li_Loop)("Score_Other")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '消费积分
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Integ_Val")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Integ_Val").ToString))

                            dblSumCTemp = dblSumCTemp + mds.Tables(0).Rows(li_Loop)("Integ_Val")
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '账户余额
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("LiftSum_Val")) = False Then
                            ' The balance is displayed but not summed, and its column in the
                            ' totals row is blank.
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("LiftSum_Val").ToString))
                        Else
                            lvwItemX.SubItems.Add("0")
                        End If
                        '操作员
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("User_Name")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("User_Name").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '消费单号
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("OrderNo")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("OrderNo").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '会员所属分店
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("VIPChainNo")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("VIPChainNo").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If

                        '备注说明
                        If IsDBNull(mds.Tables(0).Rows(li_Loop)("Remarks")) = False Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(li_Loop)("Remarks").ToString))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(lvwItemX)
                    Next li_Loop
                    '合计:
                    lvwItemX = New ListViewItem
                    lvwItemX.Text = "合计:"
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    ' Double.ToString formats the sums with the current culture and no fixed
                    ' decimal places.
                    lvwItemX.SubItems.Add(Trim(dblSumPForTemp.ToString))
                    lvwItemX.SubItems.Add(Trim(dblSumPFreeTemp.ToString))
                    lvwItemX.SubItems.Add(Trim(dblSumScoreTemp.ToString))
                    lvwItemX.SubItems.Add(Trim(dblSumBTemp.ToString))
                    lvwItemX.SubItems.Add(Trim(dblSumOTemp.ToString))
                    lvwItemX.SubItems.Add(Trim(dblSumCTemp.ToString))
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.SubItems.Add(" ")
                    lvwItemX.ForeColor = Color.Red
                    ListView1.Items.Add(lvwItemX)
                End If
            End If
            mds.Clear()
        End If
        ' When the new list is shorter than the old selected index, nothing is selected.
        If ListView1.Items.Count > lint_OldSelIndex Then
            ListView1.Items(lint_OldSelIndex).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait panel is closed and the error is shown. The list is cleared so that no
' partly filled list without a totals row is left.
L0:
        Call UcWaiterFor1.CloseWaitFor()
        ListView1.Items.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands ListView1 itself to the print dialog. The subtitle is built from the pickers and
    ''' combos as they are now, which may differ from the values used for the last refresh.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objfrmListViewPrintSet As New frmListViewPrintSet

        objfrmListViewPrintSet.m_objListView = ListView1
        objfrmListViewPrintSet.m_strReportTitle = "会员往来账目明细表"
        objfrmListViewPrintSet.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        objfrmListViewPrintSet.ShowDialog()
        ' The dialog is modal, so it is disposed only after the user closes it.
        objfrmListViewPrintSet.Dispose()
        objfrmListViewPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the member number box runs the report right away, as Button1 does.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Only stores the trimmed member number. It is applied to TextBox1 in Load, after
    ''' InitializeComponent has created the controls.
    ''' </summary>
    Public Sub New(ByVal p_strVIPNo As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        m_strSelVipNo = Trim(p_strVIPNo)
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    ''' <summary>
    ''' Opens the branch picker with the current home-branch number preselected, and clearing is
    ''' allowed. Only a confirmed choice changes TextChain and refreshes. An empty choice resets to
    ''' "&lt;所有&gt;". Errors are cleared without any message.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim fCh As New frmChainListSel
        fCh.m_blnIsChainSel = True
        fCh.m_blnCanSelClear = True
        ' Tag keeps the bare branch number so the picker can preselect it. Text keeps the
        ' "No|Name" display form that RefreshReport parses.
        fCh.m_strSelChainNo = Trim(TextChain.Tag)
        fCh.ShowDialog()
        If fCh.m_blnUpdateFlag = True Then
            If Trim(fCh.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                ' Same "No|Name" form as the ComboBox1 entries, so RefreshReport can cut the
                ' number at the first "|".
                TextChain.Text = Trim(fCh.m_strSelChainNo) & "|" & Trim(fCh.m_strSelChainName)
                TextChain.Tag = Trim(fCh.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        fCh.Dispose()
        fCh = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens a member search. On confirm, the chosen sub number goes into TextBox1, but no refresh
    ''' runs until Button1 or Enter is pressed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim fFind As New frmVIPOtherFind
        fFind.ShowDialog()
        If fFind.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(fFind.m_strSelVIPSubNo)
        End If
        fFind.Dispose()
        fFind = Nothing
    End Sub
End Class
