''' <summary>
''' Form that lists the supplier stock bills of the selected chain in one of two ways. Tab 0 shows
''' one row per bill with payment balances, and tab 1 shows one row per bill line item. Both are
''' filtered by date range, supplier, operator, depot and bill type, and the line items can also be
''' filtered by item number. The constructor stores a default supplier and item number; Load sets
''' the fixed chain box and date range and starts Timer1, whose first tick fills the filter combo
''' boxes through InitBasic and then loads one tab. RefreshPOSStock fills ListView1 and
''' RefreshPOSStockList fills ListView2; each builds SQL in the shared mdlDataBase.sqlstr, reads
''' mdlDataBase.mds and appends a '合计:' totals row. Button1 reruns the query for the visible tab,
''' while Button3 or a double-click opens an editor for the selected unapproved bill.
''' </summary>
Public Class frmPosCompanyDubt
    ''' <summary>
    ''' Item number passed to the constructor; Load copies it into TextBox1, and a non-empty value
    ''' makes the first Timer1 tick select tab 1 and run the line-item query filtered by that item.
    ''' </summary>
    Private m_strDefaultItemNo As String                  '默认查询项目编号
    ''' <summary>
    ''' Supplier number passed to the constructor; InitBasic adds it as a ComboBox1 entry and
    ''' selects it. GetSelChainNo keeps only the text before '|', so a value with no '|' results in
    ''' no supplier condition.
    ''' </summary>
    Private m_strDefCompanyNo As String                   '默认的供应商编号
    ''' <summary>
    ''' Set True in Load and False at the end of the first Timer1 tick, so it is True only while the
    ''' initial load has not finished.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    Private Sub frmPosCompanyDubt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same handler as Button8, which closes the form.
        If e.KeyCode = Keys.Escape Then Me.Button8_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets up only the fixed filters here; the database reads are left to the first Timer1 tick,
    ''' which comes after Load returns.
    ''' </summary>
    Private Sub frmPosCompanyDubt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_blnIsFristRef = True

        ' ComboBox3 holds just the selected chain as 'number|name' and is disabled, so
        ' GetSelChainNo(2) yields that chain number for every query.
        Me.ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        Me.ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Enabled = False
        '-----------------------------------------------------
        Me.DateTimePicker1.Value = Today()
        ' End of range is today plus 23.9999 hours, about 23:59:59.64; the queries format it with
        ' whole seconds as '23:59:59', so the default range covers all of today, both ends
        ' inclusive.
        Me.DateTimePicker2.Value = Me.DateTimePicker1.Value.AddHours(23.9999)
        Me.TextBox1.Text = Trim(m_strDefaultItemNo)
        '---------------------------------------------
        Me.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Stretches the group box, tab control and both list views to the form size with fixed pixel
    ''' margins; ListView2 copies ListView1's size so both tabs match. Any exception during layout
    ''' is cleared and the remaining steps are skipped.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo L0
        '--------------------------------------------------
        Me.GroupBox1.Width = Me.Width - 7
        Me.TabControl1.Width = Me.Width - Me.TabControl1.Left - 8
        Me.TabControl1.Height = Me.Height - Me.TabControl1.Top - 28
        Me.ListView1.Width = Me.TabControl1.Width - Me.ListView1.Left - 6
        Me.ListView1.Height = Me.TabControl1.Height - Me.ListView1.Top - 36
        '------------------------------------
        Me.ListView2.Width = Me.ListView1.Width
        Me.ListView2.Height = Me.ListView1.Height
        Exit Sub
L0:     Err.Clear()
    End Sub

    Private Sub frmPosCompanyDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this a one-shot, so the initial load runs once.
        Me.Timer1.Enabled = False
        ' The filter combos must be filled before any refresh, because both refresh methods read
        ' ComboBox1, ComboBox2 and ComboBox4.
        Call InitBasic()
        If Trim(Me.TextBox1.Text) <> "" Then
            ' A default item number only affects the line-item query, so that tab is chosen; if
            ' this changes the index, TabControl1_SelectedIndexChanged disables Button3 and shows
            ' Panel1.
            Me.TabControl1.SelectedIndex = 1
            Call RefreshPOSStockList()
        Else
            Me.TabControl1.SelectedIndex = 0
            Call RefreshPOSStock()
        End If
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' Refills the supplier (ComboBox1), operator (ComboBox2) and depot (ComboBox4) filter lists
    ''' from one UNION query. Each list starts with '&lt;所有&gt;', which the refresh methods treat as
    ''' no filter. An error stops the fill silently and keeps the entries added so far.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("<所有>")
        If Trim(m_strDefCompanyNo) <> "" Then
            ' The raw default supplier number is listed so it can be preselected below even when
            ' the query does not return it.
            Me.ComboBox1.Items.Add(Trim(m_strDefCompanyNo))
        End If
        '----------------------------------------
        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Items.Add("<所有>")
        '-----------------------------------------------
        Me.ComboBox4.Items.Clear()
        Me.ComboBox4.Items.Add("<所有>")
        '---------------------------------------------------------------
        mdlDataBase.sqlstr = "Select 1 As IdTemp,'仓库名' As Basic_Type,Depot_Name As ItemText,'' As ItemNo From Pos_Depot"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And Pos_No='" & Trim(main_ParamList.m_strLocalPosNo) & "'"
        '-----------------------------------------------------------------
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION " & _
        "Select 3 As IDTemp,'操作员' As Basic_Type,Item_Value As ItemText,'' As ItemNo" & _
        " From Pmbasic_Inform Where (Basic_Type = '库存经办人') And Item_Temp='" & Trim(main_ParamList.m_strLocalChainNo) & "'"
        '---------------------------------------------------------------
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION " & _
        "Select 2 As IdTemp,'供应商' As Basic_Type,Comp_Name As ItemText,Comp_No As ItemNo" & _
        " From Pos_Company Where Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        '-------------------------------------------------------------------------------
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By IdTemp ASC,ItemNo ASC"
        ' UNION drops identical rows, so a depot or operator name that appears twice is listed
        ' once. Ordering by ItemNo sorts suppliers by number, while depots and operators all have
        ' an empty ItemNo.
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True)
        ' When there is no dataset or no table, the lists keep only their '<所有>' entries.
        If (mdlDataBase.mds IsNot Nothing) Then
            If (mdlDataBase.mds.Tables.Count > 0) Then
                Dim n_int As Long = mdlDataBase.mds.Tables(0).Rows.Count
                If n_int > 0 Then
                    n_int = n_int - 1
                    For i = 0 To n_int
                        Dim strType As String
                        Dim strItem As String
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Basic_Type")) Then
                            strType = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        Select Case strType
                            ' Supplier entries are 'Comp_No|Comp_Name', the format GetSelChainNo
                            ' splits on '|'. A null name still leaves the trailing '|'; a null
                            ' number gives '|name', which yields an empty supplier filter.
                            Case "供应商"
                                If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemNo")) Then
                                    strItem = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    strItem = strItem & "|" & Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                Me.ComboBox1.Items.Add(strItem)
                            Case "操作员"
                                If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    strItem = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strItem = ""
                                End If
                                Me.ComboBox2.Items.Add(strItem)
                            Case "仓库名"
                                If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    strItem = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strItem = ""
                                End If
                                Me.ComboBox4.Items.Add(strItem)
                        End Select
                    Next

                End If
            End If
            ' Clearing the shared dataset drops these rows before the next query reuses
            ' mdlDataBase.mds.
            mdlDataBase.mds.Clear()
        End If
        '------------------------------
        If Trim(m_strDefCompanyNo) <> "" Then
            Me.ComboBox1.Text = Trim(m_strDefCompanyNo)
        Else
            Me.ComboBox1.Text = "<所有>"
        End If
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox4.Text = "<所有>"
        '--------------------------------------------
        Exit Sub
L0:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the part before the first '|' of a combo's text. An argument of 2 reads ComboBox3
    ''' (chain), 1 gives empty, and any other value reads ComboBox1 (supplier). '&lt;所有&gt;', text
    ''' with no '|', or an error after assignment all give empty or partial results; an empty
    ''' supplier result means no Comp_No condition. Example: '001|Main' gives '001'.
    ''' </summary>
    Private Function GetSelChainNo(ByVal p_intPosNo As Integer) As String
        On Error GoTo L0
        '-----------------------
        Dim intPos As Long
        GetSelChainNo = ""
        If p_intPosNo = 1 Then
            GetSelChainNo = ""
        ElseIf p_intPosNo = 2 Then
            GetSelChainNo = Trim(Me.ComboBox3.Text)
        Else
            GetSelChainNo = Trim(Me.ComboBox1.Text)
        End If
        If Trim(GetSelChainNo) = "<所有>" Then
            GetSelChainNo = ""
        Else
            ' InStr is 1-based, so Mid(..., 1, intPos - 1) keeps exactly the characters before the
            ' first '|'.
            intPos = InStr(GetSelChainNo, "|")
            If intPos > 0 Then
                GetSelChainNo = Mid(GetSelChainNo, 1, intPos - 1)
            Else
                GetSelChainNo = ""
            End If
        End If
        Exit Function
L0:     Err.Clear()
    End Function


    ''' <summary>
    ''' Rebuilds ListView1 with one row per stock bill matching the date range and filters, tracks
    ''' per-bill and total payment balances, then appends a '合計:' row aligned column for column with
    ''' the bill rows. A wait indicator stays visible for the whole fill and is closed on both the
    ''' normal and the error path.
    ''' </summary>
    Private Sub RefreshPOSStock()
        On Error GoTo L0
        Dim n_dtmTrans As Date
        Dim n_dblTotVal As Double
        Dim n_dblCurVal As Double
        Dim n_dblPayVal As Double
        Dim n_dblSendVal As Double
        Dim n_dblSelVal As Double                               '应付金额合计
        Dim n_intSelIndex As Integer
        Dim n_lstItem As ListViewItem
        Dim i As Long
        Dim n_strFstNo As String
        Dim n_strSecNo As String
        '---------------------------------------------------
        Dim strDepotName As String
        Dim strUserName As String
        '-----------------------------------------------
        strDepotName = Trim(Me.ComboBox4.Text)                    '仓库名称
        strUserName = Trim(Me.ComboBox2.Text)                     '经办人
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '--------------------------------------------
        n_dblTotVal = 0
        n_dblSelVal = 0
        n_dblPayVal = 0
        n_dblSendVal = 0                                '优惠金额
        n_intSelIndex = 0                               '记入上次选择的行号
        '-----------------------------------
        If Me.ListView1.SelectedItems.Count > 0 Then n_intSelIndex = Me.ListView1.SelectedItems(0).Index
        Me.ListView1.Items.Clear()
        ' n_strFstNo first holds the chain number for the query and is later reused per row for
        ' the state text and the supplier column.
        n_strFstNo = Trim(GetSelChainNo(2))
        n_strSecNo = Trim(GetSelChainNo(3))
        '-----------------------------------------
        mdlDataBase.sqlstr = "Select * From Pos_Stock_Bill Where Chain_No='" & Trim(n_strFstNo) & "'"
        ' Both bounds are inclusive and compared as 'yyyy-MM-dd HH:mm:ss' text.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And Made_Time>='" & Trim(Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And Made_Time<='" & Trim(Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        '----------------------------------------------
        If Not (strUserName = "" Or strUserName = "<所有>") Then
            '-----------------------------------------
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And UserName='" & Replace(strUserName, "'", "''") & "'"
        End If
        ' Operator and depot filters are skipped for an empty box or '<所有>'; other text is matched
        ' exactly, with single quotes doubled.
        If Not (strDepotName = "" Or strDepotName = "<所有>") Then
            '-----------------------------------------
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And DepotName='" & Replace(strDepotName, "'", "''") & "'"
        End If
        '----------------------------------------------
        If (Me.CheckBox1.Checked = True And Me.CheckBox2.Checked = True) Then
        Else
            ' Exactly one checked box restricts BType to '采购' or '退货'. When both boxes are
            ' checked, or neither is, no BType condition is added and all types are listed.
            If Me.CheckBox1.Checked = True Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And BType='采购'"
            If Me.CheckBox2.Checked = True Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And BType='退货'"
        End If
        '---------------------------------
        If Trim(n_strSecNo).Length > 0 Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And Comp_No='" & Replace(Trim(n_strSecNo), "'", "''") & "'"
        '-----------------------------------------
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True)
        If (mdlDataBase.mds IsNot Nothing) Then
            If (mdlDataBase.mds.Tables.Count > 0) Then
                Dim n_int As Long = mdlDataBase.mds.Tables(0).Rows.Count
                ' No totals row is added when no bills match.
                If n_int > 0 Then
                    n_int = n_int - 1
                    '-------------------------------------------------------
                    For i = 0 To n_int
                        ' Subitem order fixes the columns: 0 bill number, 1 Made_Man, 2 time, 3
                        ' BType, 4 state, 5 supplier, 6 operator, 7 depot, 8 count, 9 value, 10
                        ' PayForVal, 11 PaySendVal, 12 balance, 13 order number, 14 remarks.
                        ' Button3 reads indices 3 and 4, so moving them breaks it.
                        n_lstItem = New ListViewItem
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            n_lstItem.Text = mdlDataBase.mds.Tables(0).Rows(i).Item("Bill_No").ToString
                        Else
                            n_lstItem.Text = " "
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Man")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Man").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Time")) Then
                            n_dtmTrans = CDate(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Time"))
                            n_lstItem.SubItems.Add(Trim(n_dtmTrans.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("BType")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("BType").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        ' State is '已审' only when BillState is non-null and greater than zero;
                        ' null or zero shows '未审', which Button3 treats as editable.
                        n_strFstNo = "未审"
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("BillState")) Then
                            If (mdlDataBase.mds.Tables(0).Rows(i).Item("BillState") > 0) Then n_strFstNo = "已审"
                        End If
                        n_lstItem.SubItems.Add(n_strFstNo)
                        '------------------------------------------
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_No")) Then
                            ' The supplier column is 'Comp_No|Comp_Name'; a null name leaves just
                            ' the number with no '|'.
                            n_strFstNo = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_No"))
                        Else
                            n_strFstNo = ""
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_Name")) Then
                            n_strFstNo = n_strFstNo & "|" & Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_Name"))
                        End If
                        n_lstItem.SubItems.Add(n_strFstNo)
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("UserName")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("UserName").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("DepotName")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("DepotName").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemCount")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemCount").ToString))
                            ' Only non-null counts are added to the total, so a null count adds
                            ' nothing.
                            n_dblTotVal = n_dblTotVal + mdlDataBase.mds.Tables(0).Rows(i).Item("ItemCount")
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemValue")) Then
                            ' n_dblCurVal becomes this bill's balance: ItemValue minus PayForVal
                            ' minus PaySendVal, with each null treated as zero. Example: value
                            ' 100, PayForVal 60 and PaySendVal 5 give 35; a null value with
                            ' PayForVal 20 gives -20.
                            n_dblCurVal = mdlDataBase.mds.Tables(0).Rows(i).Item("ItemValue")
                            n_dblSelVal = n_dblSelVal + n_dblCurVal
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("ItemValue").ToString))
                        Else
                            n_dblCurVal = 0
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("PayForVal")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("PayForVal").ToString))
                            n_dblCurVal = n_dblCurVal - mdlDataBase.mds.Tables(0).Rows(i).Item("PayForVal")
                            n_dblPayVal = n_dblPayVal + mdlDataBase.mds.Tables(0).Rows(i).Item("PayForVal")
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("PaySendVal")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("PaySendVal").ToString))
                            n_dblCurVal = n_dblCurVal - mdlDataBase.mds.Tables(0).Rows(i).Item("PaySendVal")
                            n_dblSendVal = n_dblSendVal + mdlDataBase.mds.Tables(0).Rows(i).Item("PaySendVal")
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        ' The per-bill balance is shown unrounded, unlike the balance on the
                        ' totals row.
                        n_lstItem.SubItems.Add(Trim(n_dblCurVal.ToString))
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("OrderNo")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("OrderNo").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Remarks")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("List_No")) Then
                            ' Tag carries List_No, the key Button3 passes to the editor; a null
                            ' number is stored as '0', the same Tag the totals row gets.
                            n_lstItem.Tag = mdlDataBase.mds.Tables(0).Rows(i).Item("List_No").ToString
                        Else
                            n_lstItem.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(n_lstItem)
                    Next

                    '------------------------------------------
                    n_lstItem = New ListViewItem

                    '---------------------------------------
                    n_lstItem.Text = "合计:"
                    ' n_int was reduced to the last index, so n_int + 1 is the bill count; for
                    ' example, 5 bills give '5 条'.
                    n_lstItem.SubItems.Add(Trim((n_int + 1).ToString) & " 条")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(Trim(n_dblTotVal.ToString))
                    n_lstItem.SubItems.Add(Trim(n_dblSelVal.ToString))
                    n_lstItem.SubItems.Add(Trim(n_dblPayVal.ToString))
                    n_lstItem.SubItems.Add(Trim(n_dblSendVal.ToString))
                    ' The total balance comes from the column sums and is rounded to 2 decimals.
                    ' For example, 250.5 - 200.25 - 10 gives 40.25, without the long fractions
                    ' that summed doubles can show.
                    n_dblCurVal = Math.Round(n_dblSelVal - n_dblPayVal - n_dblSendVal, 2)
                    n_lstItem.SubItems.Add(Trim(n_dblCurVal.ToString))
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    ' Button3 recognises this row by its '合计:' text and skips it.
                    n_lstItem.Tag = "0"
                    Me.ListView1.Items.Add(n_lstItem)
                End If
            End If
            mdlDataBase.mds.Clear()
        End If
        '--------------------------------------------------
        If Me.ListView1.Items.Count > n_intSelIndex Then Me.ListView1.Items(n_intSelIndex).Selected = True
        ' The indicator is closed here and again at L0, so it closes whether the fill succeeds or
        ' fails.
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Error path: rows already added stay in ListView1, no totals row is added, and the error is
' cleared.
L0:     Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click opens a bill only while Button3 is enabled, which
        ' TabControl1_SelectedIndexChanged limits to tab 0.
        If Me.Button3.Enabled Then Call Me.Button3_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the visible tab is refreshed; the other list keeps its previous contents until its
        ' own refresh.
        If Me.TabControl1.SelectedIndex = 0 Then
            Call RefreshPOSStock()
        Else
            Call RefreshPOSStockList()
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected bill in an editor after skipping the totals row and refusing bills shown
    ''' as '已审'. BType '采购' opens frmPosStockEditIn and any other type opens frmPosStockEditTH; both
    ''' receive the List_No from the row's Tag. ListView1 is reloaded only when the editor reports
    ''' m_blnUpdateFlag, and the dialog is disposed afterward.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Me.ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then
            Exit Sub
        End If
        ' Index 4 is the state column and index 3 the BType column written by RefreshPOSStock.
        If Trim(Me.ListView1.SelectedItems(0).SubItems(4).Text) = "已审" Then
            MsgBox("该单据已审核不能修改！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text) = "采购" Then
            Dim n_frmEdit As New frmPosStockEditIn
            n_frmEdit.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            n_frmEdit.m_blnNewFlag = False
            n_frmEdit.m_blnReadOnly = True
            Call n_frmEdit.ShowDialog()
            If n_frmEdit.m_blnUpdateFlag = True Then
                Call Me.RefreshPOSStock()
            End If
            Call n_frmEdit.Dispose()
            n_frmEdit = Nothing
        Else
            Dim n_frmEdit As New frmPosStockEditTH
            n_frmEdit.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            n_frmEdit.m_blnNewFlag = False
            n_frmEdit.m_blnReadOnly = True
            Call n_frmEdit.ShowDialog()
            If n_frmEdit.m_blnUpdateFlag = True Then
                Call Me.RefreshPOSStock()
            End If
            Call n_frmEdit.Dispose()
            n_frmEdit = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Hands the visible tab's list view, totals row included, to frmListViewPrintSet with a
    ''' matching report title and a subtitle holding the current time. The dialog is modal and is
    ''' disposed once it closes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim n_frm As New frmListViewPrintSet
        If Me.TabControl1.SelectedIndex = 0 Then
            n_frm.m_objListView = Me.ListView1
            n_frm.m_strReportTitle = "供应商往来单据"
            n_frm.m_strReportSubTitle = "打印时间:" & Now
            n_frm.m_blnPageVerTypeFlg = True
        Else
            n_frm.m_objListView = Me.ListView2
            n_frm.m_strReportTitle = "供应商供货情况"
            n_frm.m_strReportSubTitle = "打印时间:" & Now
            n_frm.m_blnPageVerTypeFlg = True
        End If
        Call n_frm.ShowDialog()
        Call n_frm.Dispose()
        n_frm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 with one row per bill line, joining Pos_Stock_List rows to their bill by
    ''' List_No = BListNo and sorting by bill then item number. It uses the same chain, date,
    ''' operator, type and supplier filters as RefreshPOSStock, plus an exact Item_No match from
    ''' TextBox1. The depot filter here tests the line's DepotName rather than the bill's.
    ''' </summary>
    Private Sub RefreshPOSStockList()
        On Error GoTo L0
        Dim n_dtmTrans As Date
        Dim n_dblTotVal As Double
        Dim n_dblSelVal As Double                               '金额合计
        Dim n_intSelIndex As Integer
        Dim n_lstItem As ListViewItem
        Dim i As Long
        Dim n_strFstNo As String
        Dim n_strSecNo As String
        '-----------------------------------------------
        Dim strDepotName As String
        Dim strUserName As String
        '---------------------------------------
        strDepotName = Trim(Me.ComboBox4.Text)                 '仓库名称
        strUserName = Trim(Me.ComboBox2.Text)                  '经办人
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '--------------------------------------------
        n_dblTotVal = 0
        n_dblSelVal = 0
        n_intSelIndex = 0                               '记入上次选择的行号
        '-----------------------------------
        If Me.ListView2.SelectedItems.Count > 0 Then n_intSelIndex = Me.ListView2.SelectedItems(0).Index
        ' As in RefreshPOSStock, the selected position is captured before the list is cleared and
        ' reselected at the end.
        Me.ListView2.Items.Clear()
        n_strFstNo = Trim(GetSelChainNo(2))
        n_strSecNo = Trim(GetSelChainNo(3))
        mdlDataBase.sqlstr = "Select a.Bill_No,a.Made_Time,a.BType,b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price,b.Item_Count,"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "b.Item_Value,b.DepotName,a.UserName,a.Comp_No,a.Comp_Name From Pos_Stock_Bill a,Pos_Stock_List b"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Where a.List_No=b.BListNo And a.Chain_No='" & Trim(n_strFstNo) & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And a.Made_Time>='" & Trim(Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And a.Made_Time<='" & Trim(Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        '----------------------------------------------
        If Not (strUserName = "" Or strUserName = "<所有>") Then
            '--------------------------------------------
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And UserName='" & Replace(strUserName, "'", "''") & "'"
        End If
        If Not (strDepotName = "" Or strDepotName = "<所有>") Then
            '------------------------------------------
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And b.DepotName='" & Replace(strDepotName, "'", "''") & "'"
        End If
        '----------------------------------------------
        If (Me.CheckBox1.Checked = True And Me.CheckBox2.Checked = True) Then
        Else
            If Me.CheckBox1.Checked = True Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And a.BType='采购'"
            If Me.CheckBox2.Checked = True Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And a.BType='退货'"
        End If
        '-------------------------------
        If Trim(n_strSecNo).Length > 0 Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And a.Comp_No='" & Replace(Trim(n_strSecNo), "'", "''") & "'"
        ' An item number in TextBox1 limits rows to that exact Item_No; an empty box lists every
        ' item.
        If Trim(Me.TextBox1.Text).Length > 0 Then mdlDataBase.sqlstr = mdlDataBase.sqlstr & " And b.Item_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
        '----------------------------------------------
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By a.Bill_No ASC,b.Item_No ASC"
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True)
        If (mdlDataBase.mds IsNot Nothing) Then
            If (mdlDataBase.mds.Tables.Count > 0) Then
                Dim n_int As Long = mdlDataBase.mds.Tables(0).Rows.Count
                If n_int > 0 Then
                    n_int = n_int - 1
                    '-------------------------------------------------------
                    For i = 0 To n_int
                        ' Columns: 0 bill number, 1 time, 2 BType, 3 item number, 4 name, 5
                        ' Item_Type, 6 Item_Unite, 7 price, 8 count, 9 value, 10 operator, 11
                        ' depot, 12 supplier. The totals row puts its sums at 8 and 9 to match.
                        n_lstItem = New ListViewItem
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            n_lstItem.Text = mdlDataBase.mds.Tables(0).Rows(i).Item("Bill_No").ToString
                        Else
                            n_lstItem.Text = " "
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Time")) Then
                            n_dtmTrans = CDate(mdlDataBase.mds.Tables(0).Rows(i).Item("Made_Time"))
                            n_lstItem.SubItems.Add(Trim(n_dtmTrans.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("BType")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("BType").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_No")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_No")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Type")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Unite")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Price")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Price").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Count")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Count").ToString))
                            ' Count and value totals add only non-null cells.
                            n_dblTotVal = n_dblTotVal + mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Count")
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Value")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Value").ToString))
                            n_dblSelVal = n_dblSelVal + mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Value")
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("UserName")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("UserName").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("DepotName")) Then
                            n_lstItem.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("DepotName").ToString))
                        Else
                            n_lstItem.SubItems.Add(" ")
                        End If
                        '---------------------------------
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_No")) Then
                            n_strFstNo = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_No"))
                        Else
                            n_strFstNo = ""
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_Name")) Then
                            n_strFstNo = n_strFstNo & "|" & Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Comp_Name"))
                        End If
                        n_lstItem.SubItems.Add(n_strFstNo)
                        '-------------------------------------------
                        Me.ListView2.Items.Add(n_lstItem)
                    Next

                    '------------------------------------------
                    n_lstItem = New ListViewItem
                    '-------------------------------------------
                    n_lstItem.Text = "合计:"
                    ' The row count comes from the last index, as in RefreshPOSStock.
                    n_lstItem.SubItems.Add(Trim((n_int + 1).ToString) & " 条")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(Trim(n_dblTotVal.ToString))
                    n_lstItem.SubItems.Add(Trim(n_dblSelVal.ToString))
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    n_lstItem.SubItems.Add(" ")
                    '-----------------------------------
                    Me.ListView2.Items.Add(n_lstItem)
                End If
            End If
            ' The shared dataset is cleared after use, as after the other queries.
            mdlDataBase.mds.Clear()
        End If
        '------------------------------
        If Me.ListView2.Items.Count > n_intSelIndex Then Me.ListView2.Items(n_intSelIndex).Selected = True
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait indicator is still closed and the error cleared, leaving ListView2 partly
' filled with no totals row.
L0:     Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Tab 0 enables Button3 and hides Panel1, and any other tab disables Button3 and shows Panel1.
    ''' Since Button3 and the double-click read only ListView1, this stops them from acting while
    ''' ListView2 is shown.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error GoTo L0
        If Me.TabControl1.SelectedIndex = 0 Then
            Me.Button3.Enabled = True
            Me.Panel1.Visible = False
        Else
            Me.Button3.Enabled = False
            Me.Panel1.Visible = True
        End If
        Exit Sub
L0:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Stores the default supplier and item number before InitializeComponent; Load and InitBasic
    ''' read them later, so they take effect on the form's first display. Either may be empty to
    ''' mean no preset.
    ''' </summary>
    Public Sub New(ByVal p_strCompanyNo As String, ByVal p_strItemNo As String)
        m_strDefCompanyNo = p_strCompanyNo
        m_strDefaultItemNo = p_strItemNo
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

End Class
