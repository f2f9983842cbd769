''' <summary>
''' Builds a member consumption report in ListView1, filtered by a date range, a branch (ComboBox1),
''' a member type (ComboBox2), a terminal (ComboBox3) and an optional member or sub-card number
''' (TextBox1). On load, the form sets default dates and calls InitBasic, which fills the three
''' combo boxes from one UNION query. It may then call RefreshReport, which clears the list and
''' appends detail rows, a member count, a score total and per-payment-type totals, each from its
''' own query. Choosing a branch calls RefreshTouchList, which reloads only the terminal list for
''' that branch. Every query goes through the shared sqlstr and mds variables, and Button2 hands the
''' finished ListView1 to a print dialog.
''' </summary>
Public Class frmReportConsumeDubtTouch
    ''' <summary>
    ''' True only while the Load handler runs, so that ComboBox1_SelectedIndexChanged does not
    ''' reload the terminal list while InitBasic is still setting the combo boxes.
    ''' </summary>
    Private m_blnIsFristRef As Boolean
    Private Sub frmReportConsumeDubtTouch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_blnIsFristRef = True
        ' The range starts at midnight of the current day. DateTimePicker2 is then pushed to
        ' almost the end of that day.
        TextBox1.Text = "" : DateTimePicker1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so a start of 00:00:00 gives 23:59:59.64. When
        ' formatted as "yyyy-MM-dd HH:mm:ss" in the queries, this reads 23:59:59, which keeps the
        ' whole day inside the Trade_Date range.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The branch box can be changed only when both chain flags are True. Otherwise it stays
        ' locked on the current branch that InitBasic puts in it.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic reads ComboBox1.Enabled, so the enabling above must happen first, or the other
        ' branches would be left out of the query.
        Call InitBasic()
        ' The report fills itself on opening only when m_intDataSourceType is 0. With any other
        ' value, the list stays empty until Button1 or Enter in TextBox1 calls RefreshReport.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
        ' Cleared only after InitBasic has set ComboBox1.Text, so a selection change raised by
        ' that assignment does not trigger RefreshTouchList.
        m_blnIsFristRef = False
    End Sub
    ''' <summary>
    ''' Stretches the two group boxes to the form width and makes GroupBox2 fill the height below
    ''' its top. ListView1 is kept a few pixels inside GroupBox2. The constants 7, 27, 4 and 10 are
    ''' fixed pixel margins for the window border and the group box frame.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width : GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4 : ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportConsumeDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        ' If any step fails, control jumps to L0, which closes the wait indicator and discards the
        ' error. The combo boxes then keep whatever entries were added before the failure.
        On Error GoTo L0 : Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear() : ComboBox2.Items.Clear() : ComboBox3.Items.Clear()
        ' Each box begins with the "<所有>" entry. The other methods test for this exact text to
        ' mean "no filter".
        ComboBox1.Items.Add("<所有>") : ComboBox2.Items.Add("<所有>") : ComboBox3.Items.Add("<所有>")
        Dim lngCount As Long, lngLoop As Long, strTemp As String, mstrTemp As String
        ' The current branch is always added as "No|Name", even when ComboBox1 is disabled. The
        ' branch query below excludes that number, so the entry is not listed twice.
        mstrTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName) : ComboBox1.Items.Add(mstrTemp) : sqlstr = ""
        ' The branch part of the UNION is built only for an enabled box. When it is skipped,
        ' sqlstr starts at the member-type SELECT, with its leading space.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr &= " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        ' The three SELECTs return the same four columns. IdTemp is 1 for branches, 2 for member
        ' types and 3 for terminals, so "Order By IdTemp" keeps the groups together. The
        ' Basic_Type label in each row decides which box it goes into.
        sqlstr &= " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Union"
        sqlstr &= " Select 3 As IdTemp,'开房机名' As Basic_Type,Item_Value As ItemText,'' As ItemNo"
        ' Only terminals whose Item_Temp equals the current branch number are loaded here.
        ' RefreshTouchList later reloads them for whatever branch is chosen.
        sqlstr &= " From Pmbasic_Inform  Where Basic_Type='开房机名称' And Item_Temp='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr &= " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The count is turned into the last row index, so the loop below runs from 0
                    ' to Rows.Count - 1. The check above skips the loop when the result set is
                    ' empty.
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        If IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Basic_Type")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Basic_Type"))
                        Else
                            strTemp = ""
                        End If
                        Select Case strTemp
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemNo")) Then
                                    ' A branch entry is rebuilt as "ItemNo|ItemText". For example,
                                    ' number 002 and name East give "002|East", the same shape as
                                    ' the current-branch entry. A null number gives "|East", and a
                                    ' null name gives "002|".
                                    mstrTemp = Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemNo").ToString)
                                Else
                                    mstrTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText")) Then
                                    mstrTemp = mstrTemp & "|" & Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText").ToString)
                                Else
                                    mstrTemp = mstrTemp & "|"
                                End If
                                ComboBox1.Items.Add(mstrTemp)
                            Case "会员类型"
                                ' Null member type or terminal names are skipped, not added as
                                ' empty entries.
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText").ToString)
                                End If
                            Case "开房机名"
                                If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText")) Then
                                    ComboBox3.Items.Add(mds.Tables(0).Rows(CInt(lngLoop)).Item("ItemText").ToString)
                                End If
                        End Select
                    Next lngLoop
                End If
            End If : mds.Clear()
        End If
        ' The text is rebuilt because mstrTemp was overwritten inside the loop. ComboBox1 is then
        ' reset to the current branch and the other two boxes to "<所有>".
        mstrTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = mstrTemp : ComboBox2.Text = "<所有>" : ComboBox3.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor() : Exit Sub
L0:     Call UcWaiterFor1.CloseWaitFor() : Err.Clear()
    End Sub
    ''' <summary>
    ''' Reloads ComboBox3 with the terminals of the branch shown in ComboBox1, or with every
    ''' terminal when no branch number can be read. It always resets the terminal filter to
    ''' "&lt;所有&gt;".
    ''' </summary>
    Private Sub RefreshTouchList()
        On Error GoTo L0 : Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim lngCount As Long, lngLoop As Long, mstrChainNo As String, lngTemp As Long
        ' The branch number is the text before the first "|". For "002|East", InStr returns 4 and
        ' Mid(…, 1, 3) gives "002". Text without a pipe, or "<所有>", gives "", which drops the
        ' Item_Temp condition below.
        mstrChainNo = Trim(ComboBox1.Text)
        If mstrChainNo <> "<所有>" Then
            lngCount = InStr(mstrChainNo, "|")
            If lngCount > 0 Then
                mstrChainNo = Mid(mstrChainNo, 1, lngCount - 1)
            Else
                mstrChainNo = ""
            End If
        Else : mstrChainNo = ""
        End If
        ComboBox3.Items.Clear() : ComboBox3.Items.Add("<所有>")
        sqlstr = "Select Item_Value From Pmbasic_Inform  Where Basic_Type='开房机名称'"
        If mstrChainNo <> "" Then sqlstr &= " And Item_Temp='" & Replace(Trim(mstrChainNo), "'", "''") & "'"
        ' Any earlier result held in the shared mds is cleared before the variable is replaced.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Value")) Then
                            ComboBox3.Items.Add(mds.Tables(0).Rows(CInt(lngLoop)).Item("Item_Value"))
                        End If
                    Next lngLoop
                End If
            End If : mds.Clear()
        End If
        ComboBox3.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor() : Exit Sub
L0:     Call UcWaiterFor1.CloseWaitFor() : Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 in three stages that share the same filters. The first stage adds detail
    ''' rows and their red total row, and only when CheckBox1 is ticked. The second adds a
    ''' distinct-member count and a score sum. The third adds per-payment-type sums with red payment
    ''' and free totals. Each stage builds its own SQL from the controls, so any new filter must be
    ''' added to all three. On error it closes the wait indicator and keeps whatever rows were
    ''' already added.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0 : Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim mstrChainNo As String, vTemp As DateTime, VipNum As Integer = 0, mdblScore As Double = 0, mdblTemp As Double
        Dim mdblTempPay As Double = 0, mdblTempFree As Double = 0, mdblSumIntegVal As Double = 0, mLastSel As Integer = 0
        Dim lngCount As Long, lngLoop As Long, mvItem As ListViewItem, mstrTemp As String, dblSumTemp As Double

        ' The index of the selected row is saved before the list is cleared, so the same position
        ' can be selected again at the end.
        mLastSel = 0 : If ListView1.SelectedItems.Count > 0 Then mLastSel = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear() : mstrChainNo = Trim(ComboBox1.Text)
        ' Unlike RefreshTouchList, "<所有>" is kept as it is here. The filters below compare against
        ' that text to skip the Chain_No condition, while a branch entry is cut down to its
        ' number.
        If mstrChainNo <> "<所有>" Then
            lngCount = InStr(mstrChainNo, "|")
            If lngCount > 0 Then
                mstrChainNo = Mid(mstrChainNo, 1, lngCount - 1)
            Else
                mstrChainNo = ""
            End If
        End If
        ' The filter value is kept in mstrTemp because mstrChainNo is reused inside the detail
        ' loop to build the "No|Name" column text.
        mstrTemp = mstrChainNo
        ' Detail rows are produced only when CheckBox1 is ticked. The member count and payment
        ' summaries below are built in either case.
        If CheckBox1.Checked = True Then
            sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
            sqlstr &= "a.Score_Val,a.Integ_Val,a.LiftSum_Val,a.Remarks,a.OrderNo,a.Touch_Name,"
            sqlstr &= "a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"
            ' Joining VIP_Main supplies the member type and the member's own branch (VIPChainNo).
            ' Joining Chain_Infor supplies the consuming branch name. Records with no matching row
            ' in either table are left out.
            sqlstr &= " From VIP_Consume_List a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
            sqlstr &= " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr &= " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If Trim(mstrTemp) <> "<所有>" Then sqlstr &= " And a.Chain_No='" & Replace(Trim(mstrTemp), "'", "''") & "'"
            If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
                sqlstr &= " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
                sqlstr &= " And a.Touch_Name='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
            End If
            If Trim(TextBox1.Text) <> "" Then
                ' The entered text matches either the main member number or the sub-card number.
                sqlstr &= " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
            End If
            sqlstr &= " Order By a.Trade_Date ASC"
            mds = GetDateSet(sqlstr, True)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    lngCount = mds.Tables(0).Rows.Count
                    If lngCount > 0 Then
                        lngCount = lngCount - 1
                        For lngLoop = 0 To lngCount
                            ' Each detail row has the trade date as its text and 17 subitems in a
                            ' fixed column order: VIP_No, Sub_No, VIP_Type, "Chain_No|Chain_Name",
                            ' Take_Place, Score_Item, PayMent_Type, PayFor_Val, PayFree_Val,
                            ' Score_Val, Integ_Val, LiftSum_Val, User_Name, OrderNo, VIPChainNo,
                            ' Touch_Name, Remarks. Null text fields show a single space.
                            mvItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Trade_Date")) Then
                                vTemp = mds.Tables(0).Rows(CInt(lngLoop)).Item("Trade_Date")
                                mvItem.Text = vTemp.ToString("yyyy-MM-dd HH:mm")
                            Else
                                mvItem.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIP_No")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIP_No").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Sub_No")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Sub_No").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIP_Type")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIP_Type").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Chain_No")) Then
                                mstrChainNo = mds.Tables(0).Rows(CInt(lngLoop)).Item("Chain_No").ToString
                            Else
                                mstrChainNo = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Chain_Name")) Then
                                mstrChainNo = mstrChainNo & "|" & mds.Tables(0).Rows(CInt(lngLoop)).Item("Chain_Name").ToString
                            Else
                                mstrChainNo = mstrChainNo & "|"
                            End If
                            mvItem.SubItems.Add(mstrChainNo)
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Take_Place")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Take_Place").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Score_Item")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Score_Item").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayMent_Type")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayMent_Type").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFor_Val")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFor_Val").ToString))
                                ' Only non-null values are added to the running sum. A null shows
                                ' "0" and adds nothing. The field is added to a Double by
                                ' late-bound conversion, so a value that cannot be converted sends
                                ' control to L0.
                                mdblTempPay = mdblTempPay + mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFor_Val")
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFree_Val")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFree_Val").ToString))
                                mdblTempFree = mdblTempFree + mds.Tables(0).Rows(CInt(lngLoop)).Item("PayFree_Val")
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Score_Val")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Score_Val").ToString))
                                ' mdblScore holds the detail total only until the member summary
                                ' below resets it and reuses it for the query result.
                                mdblScore = mdblScore + mds.Tables(0).Rows(CInt(lngLoop)).Item("Score_Val")
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Integ_Val")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Integ_Val").ToString))
                                mdblSumIntegVal = mdblSumIntegVal + mds.Tables(0).Rows(CInt(lngLoop)).Item("Integ_Val")
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("LiftSum_Val")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("LiftSum_Val").ToString))
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("User_Name")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("User_Name").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("OrderNo")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("OrderNo").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIPChainNo")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("VIPChainNo")))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Touch_Name")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Touch_Name")))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("Remarks")) Then
                                mvItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("Remarks").ToString))
                            Else
                                mvItem.SubItems.Add(" ")
                            End If
                            ListView1.Items.Add(mvItem)
                        Next lngLoop : mvItem = New ListViewItem : mvItem.Text = "合计:"
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(Trim(mdblTempPay.ToString))
                        mvItem.SubItems.Add(Trim(mdblTempFree.ToString)) : mvItem.SubItems.Add(Trim(mdblScore.ToString))
                        mvItem.SubItems.Add(Trim(mdblSumIntegVal.ToString))
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.ForeColor = Color.Red : ListView1.Items.Add(mvItem)
                    End If
                End If : mds.Clear()
            End If
        End If
        ' 统计上面的记录条目共有多少个会员
        VipNum = 0 : mdblScore = 0
        ' Counts distinct members and sums Score_Val over records whose Score_Val is not 0. It
        ' uses the same date, branch, type, terminal and number filters, but has no Chain_Infor
        ' join. VipNum and mdblScore were reset just above, so with no result or null values both
        ' rows show 0.
        sqlstr = "Select Count(Distinct a.VIP_No)As VIPCount,Sum(a.Score_Val)As SumScore_Val"
        sqlstr &= " From VIP_Consume_List a,VIP_Main b Where a.VIP_No=b.VIP_No And a.Score_Val <> 0"
        sqlstr &= " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr &= " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(mstrTemp) <> "<所有>" Then sqlstr &= " And a.Chain_No='" & Replace(Trim(mstrTemp), "'", "''") & "'"
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr &= " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
            sqlstr &= " And a.Touch_Name='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr &= " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIPCount")) Then
                        VipNum = mds.Tables(0).Rows(0).Item("VIPCount")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumScore_Val")) Then
                        mdblScore = mds.Tables(0).Rows(0).Item("SumScore_Val")
                    End If
                End If
            End If : mds.Clear()
        End If
        ' A row of single spaces (text plus 17 subitems) separates the detail block from the
        ' summary rows.
        mvItem = New ListViewItem : mvItem.Text = " "
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : ListView1.Items.Add(mvItem)
        ' The member count goes in the first subitem column, next to its label. The score total
        ' row below uses the same layout.
        mvItem = New ListViewItem : mvItem.Text = "消费会员总数:"
        mvItem.SubItems.Add(Trim(VipNum.ToString))
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        ListView1.Items.Add(mvItem)
        mvItem = New ListViewItem : mvItem.Text = "消费总额:" : mvItem.SubItems.Add(Trim(mdblScore.ToString))
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
        ListView1.Items.Add(mvItem)
        ' 按支付方式分组,返回充值及赠金额,消费合计
        If ListView1.Items.Count > 0 Then
            ' Another blank separator row comes before the per-payment-type block.
            mvItem = New ListViewItem : mvItem.Text = " "
            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : ListView1.Items.Add(mvItem)
            ' mdblTempFree still holds the detail free total, so it is reset here before the
            ' grouped free amounts are added to it.
            dblSumTemp = 0 : mdblTempFree = 0
            sqlstr = "Select a.PayMent_Type,Sum(a.PayFor_Val)As SumPayForVal,Sum(a.PayFree_Val)As SumPayFreeVal"
            ' Records where both PayFor_Val and PayFree_Val are 0 are excluded. The rest are
            ' grouped by PayMent_Type, giving one row per payment type.
            sqlstr &= " From VIP_Consume_List a,VIP_Main b Where a.VIP_No=b.VIP_No And (a.PayFor_Val <> 0 Or a.PayFree_Val <> 0)"
            sqlstr &= " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr &= " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If Trim(mstrTemp) <> "<所有>" Then sqlstr &= " And a.Chain_No='" & Replace(Trim(mstrTemp), "'", "''") & "'"
            If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
                sqlstr &= " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox3.Text) <> "<所有>" And Trim(ComboBox3.Text) <> "" Then
                sqlstr &= " And a.Touch_Name='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
            End If
            If Trim(TextBox1.Text) <> "" Then
                sqlstr &= " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
            End If
            sqlstr &= " Group By a.PayMent_Type"
            ' This query passes False as the second argument to GetDateSet, while the other
            ' queries in this form pass True.
            mds = GetDateSet(sqlstr, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    lngCount = mds.Tables(0).Rows.Count
                    If lngCount > 0 Then
                        lngCount = lngCount - 1
                        For lngLoop = 0 To lngCount
                            mvItem = New ListViewItem
                            ' Each payment-type row shows its PayFor sum in the first subitem
                            ' column. The free sum is only added to the running free total and is
                            ' not shown per type.
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayMent_Type")) Then
                                mvItem.Text = Trim(mds.Tables(0).Rows(CInt(lngLoop)).Item("PayMent_Type"))
                            Else
                                mvItem.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("SumPayForVal")) Then
                                mdblTemp = mds.Tables(0).Rows(CInt(lngLoop)).Item("SumPayForVal")
                                mvItem.SubItems.Add(Trim(mdblTemp.ToString))
                                ' dblSumTemp adds up the per-type PayFor sums. For example, sums
                                ' of 300 and 200 give 500 on the "付款合计:" row. Types with a null
                                ' sum show "0" and add nothing.
                                dblSumTemp = dblSumTemp + mdblTemp
                            Else
                                mvItem.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(lngLoop)).Item("SumPayFreeVal")) Then
                                mdblTemp = mds.Tables(0).Rows(CInt(lngLoop)).Item("SumPayFreeVal")
                                mdblTempFree = mdblTempFree + mdblTemp
                            End If
                            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                            mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : ListView1.Items.Add(mvItem)
                        Next lngLoop
                        ' The payment and free total rows are added only when the grouped query
                        ' returned at least one row. Both are shown in red.
                        mvItem = New ListViewItem : mvItem.Text = "付款合计:"
                        mvItem.SubItems.Add(Trim(dblSumTemp.ToString))
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        ListView1.Items.Add(mvItem) : mvItem.ForeColor = Color.Red : mvItem = New ListViewItem : mvItem.Text = "赠送合计:"
                        mvItem.SubItems.Add(Trim(mdblTempFree.ToString))
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        mvItem.SubItems.Add(" ") : mvItem.SubItems.Add(" ")
                        ListView1.Items.Add(mvItem) : mvItem.ForeColor = Color.Red
                    End If
                End If : mds.Clear()
            End If
        End If
        ' 重新显示上次查询选定的行
        If ListView1.Items.Count > mLastSel Then ListView1.Items(mLastSel).Selected = True
        Call UcWaiterFor1.CloseWaitFor() : Exit Sub
L0:     Call UcWaiterFor1.CloseWaitFor() : Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print dialog receives ListView1 itself, so it prints the rows exactly as built
        ' above. The subtitle repeats the date range, the member type text and the branch text.
        ' The dialog is disposed once it closes.
        Dim frmTmp As New frmListViewPrintSet : frmTmp.m_objListView = ListView1 : frmTmp.m_strReportTitle = "会员往来账目明细表"
        frmTmp.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        frmTmp.ShowDialog() : frmTmp.Dispose() : frmTmp = Nothing
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the member number box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then Call RefreshReport()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' After loading, each branch change reloads only the terminal list. The report itself is
        ' not refreshed until Button1 or Enter.
        If m_blnIsFristRef = False Then Call RefreshTouchList()
    End Sub
End Class
