''' <summary>
''' Reports member top-up records, meaning rows of VIP_Consume_List with a nonzero PayFor_Val or
''' PayFree_Val joined to VIP_Main, filtered by date range, chain, payment type, salesperson, member
''' type and a number typed into TextBox1. On load, InitBasic fills the four filter combo boxes from
''' one UNION query, and RefreshReport then fills ListView1 with detail rows, a total row and a
''' per-payment-type breakdown. Both methods build SQL in sqlstr, read it into the mds dataset
''' through GetDateSet and clear it afterwards. Double-clicking a detail row opens a receipt form
''' fed from fixed column positions and cell tags, so the column order RefreshReport writes and
''' ShowPayForPrint reads must stay in step.
''' </summary>
Public Class frmReportPayForA

    Private Sub frmReportPayForA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

        DateTimePicker1.Value = Today()
        ' End of the range is today plus 23.9999 hours, which is 23:59:59.64; formatted later as
        ' yyyy-MM-dd HH:mm:ss it becomes 23:59:59 of the same day, so the default range covers one
        ' whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The filter lists are filled before the chain box's enabled state is decided below.
        Call InitBasic()

        ' The chain box can be changed only when both flags are true; in every other case it stays
        ' locked to the chain that InitBasic put in its text.
        If (main_ParamList.m_blnIsAllChain = True) Then
            If (main_ParamList.m_blnReportCanSelChain = True) Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If

        TextBox1.Text = ""

        ' The report fills itself on opening only when m_intDataSourceType is 0; with any other
        ' value the list stays empty until Button1 is pressed.
        If (main_ParamList.m_intDataSourceType = 0) Then
            Call RefreshReport()
        End If

    End Sub

    ''' <summary>
    ''' Stretches the group boxes and list to the form's current size using fixed pixel margins;
    ''' GroupBox2 keeps its Top and grows downward to 27 pixels above the form's bottom edge.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportPayFor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Each combo box gets "&lt;所有&gt;" as its first entry, and RefreshReport reads that text as
    ''' "no filter". Chain entries use the form "number|name", which RefreshReport splits at the
    ''' first "|".
    ''' </summary>
    Private Sub InitBasic()
        Dim TempLong1 As Long
        Dim TempLong2 As Long
        Dim tmpStr1 As String
        Dim tmpStr2 As String

        ' On any error the handler at L0 only closes the wait display and clears the error, so the
        ' boxes may be left partly filled.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")

        ' The selected chain is always added right after "<所有>". The query below leaves it out
        ' with Chain_No<>, so it does not appear twice.
        tmpStr1 = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(tmpStr1)
        ' When the chain box is disabled, only the selected chain is offered and no query is run;
        ' the other three boxes keep only "<所有>".
        If (ComboBox1.Enabled = False) Then
            tmpStr1 = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox1.Text = tmpStr1
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If

        ' One UNION query returns all four lookup lists. IdTemp 1 to 4 orders them as chains,
        ' payment types, salespeople and member types, and Basic_Type is used below to send each
        ' row to its combo box.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Single quotes are doubled so a quote in the chain number stays inside the SQL string
        ' literal; the same escaping is used for every value built into SQL text in this class.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,Basic_Type,Item_Value As ItemText,'1001' As ItemNo From Pmbasic_Inform Where Basic_Type='付款方式'"
        ' Only salespeople whose Item_Temp matches the local chain number are listed.
        sqlstr = sqlstr & " Union Select 3 As IdTemp,Basic_Type,Item_Value As ItemText,'' AS ItemNo From Pmbasic_Inform Where Basic_Type='销售员' And Item_Temp='" & Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION Select 4 AS IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp,Chain_No"
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                TempLong1 = mds.Tables(0).Rows.Count
                If (TempLong1 > 0) Then
                    TempLong1 = TempLong1 - 1
                    For TempLong2 = 0 To TempLong1
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Basic_Type")) = False) Then
                            tmpStr2 = Trim(mds.Tables(0).Rows(TempLong2).Item("Basic_Type"))
                        Else
                            tmpStr2 = ""
                        End If
                        ' Rows whose Basic_Type matches none of the four labels, including null
                        ' ones turned into "", are skipped.
                        Select Case tmpStr2
                            Case "分店名称"
                                If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("ItemNo")) = False) Then
                                    ' A null number or name still produces an entry with the "|"
                                    ' separator. For example, a null name gives "005|", so the
                                    ' split in RefreshReport still yields "005".
                                    tmpStr1 = Trim(mds.Tables(0).Rows(TempLong2).Item("ItemNo").ToString)
                                Else
                                    tmpStr1 = ""
                                End If
                                If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("ItemText")) = False) Then
                                    tmpStr1 = tmpStr1 & "|" & Trim(mds.Tables(0).Rows(TempLong2).Item("ItemText").ToString)
                                Else
                                    tmpStr1 = tmpStr1 & "|"
                                End If
                                ComboBox1.Items.Add(tmpStr1)
                            Case "付款方式"
                                If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("ItemText")) = False) Then
                                    tmpStr2 = Trim(mds.Tables(0).Rows(TempLong2).Item("ItemText").ToString)
                                Else
                                    tmpStr2 = ""
                                End If
                                ComboBox2.Items.Add(tmpStr2)
                            Case "销售员"
                                If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("ItemText")) = False) Then
                                    tmpStr2 = Trim(mds.Tables(0).Rows(TempLong2).Item("ItemText").ToString)
                                Else
                                    tmpStr2 = ""
                                End If
                                ComboBox3.Items.Add(tmpStr2)
                            Case "会员类型"
                                If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("ItemText")) = False) Then
                                    tmpStr1 = Trim(mds.Tables(0).Rows(TempLong2).Item("ItemText").ToString)
                                Else
                                    tmpStr1 = ""
                                End If
                                ComboBox4.Items.Add(tmpStr1)
                        End Select
                    Next
                End If
            End If
            ' Clear empties the tables in mds, so the dataset does not carry these lookup rows
            ' into the next use.
            mds.Clear()
        End If
        ' Starting values put the chain box on the selected chain and the other filters on "<所有>",
        ' so the first refresh shows one chain with no other filter.
        tmpStr1 = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = tmpStr1
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 in three blocks: one detail row per record followed by a red "合计:" total
    ''' row, then a blank separator row, then one row per payment type followed by two red
    ''' grand-total rows. Every row has 14 cells, matching the 14 columns of the detail rows.
    ''' </summary>
    Private Sub RefreshReport()
        Dim TempInt As Integer
        Dim TempDbl1 As Double
        Dim TempDbl2 As Double
        Dim TempDbl3 As Double
        Dim TempDbl4 As Double
        Dim TempDbl5 As Double
        Dim TempStr1 As String

        Dim TempStr2 As String

        Dim TempLong1 As Long
        Dim TempLong2 As Long
        Dim Sub_No As String
        Dim List_No As String

        Dim ListViewItem1 As ListViewItem

        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row's index is kept so that the same position can be selected again after
        ' the reload; with nothing selected it defaults to 0, the first row.
        TempInt = 0
        If (ListView1.SelectedItems.Count > 0) Then
            TempInt = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        ' Takes the chain number from "number|name". For "001|Main", InStr returns 4 and Mid keeps
        ' "001". Text with no "|" becomes "", which still adds a Chain_No='' filter. "<所有>" is
        ' left as it is, so the chain filter is skipped.
        TempStr1 = Trim(ComboBox1.Text)
        If (TempStr1 <> "<所有>") Then
            TempLong1 = InStr(TempStr1, "|")
            If (TempLong1 > 0) Then
                TempStr1 = Mid(TempStr1, 1, TempLong1 - 1)
            Else
                TempStr1 = ""
            End If
        End If
        TempStr2 = Trim(ComboBox4.Text)
        If (TempStr2 = "<所有>") Then TempStr2 = ""
        TempDbl4 = 0
        TempDbl5 = 0
        TempDbl2 = 0
        TempDbl3 = 0

        sqlstr = "Select a.Sub_No,b.VIP_No,b.VIP_Name,b.VIP_Type,a.Chain_No,b.Chain_No As Chain_NoVIP,a.List_No,"
        sqlstr = sqlstr & "a.Trade_Date,a.PayFor_Val,a.PayFree_Val,a.PayMent_Type,a.CommissVal,a.UserCommVal,a.Remarks,a.User_Name,a.SalerMan,a.Take_Place"
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        ' Records with both amounts zero are excluded. Both date limits are inclusive, and the
        ' dates are sent as text in yyyy-MM-dd HH:mm:ss form.
        sqlstr = sqlstr & " And (a.PayFor_Val <> 0 OR a.PayFree_Val<>0)"
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The chain filter tests the member's own chain (b.Chain_No), not the chain where the
        ' record was taken (a.Chain_No).
        If (Trim(TempStr1) <> "<所有>") Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(TempStr1), "'", "''") & "'"
        End If
        If (Trim(ComboBox2.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And a.PayMent_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If (Trim(ComboBox3.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And a.SalerMan='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If (TempStr2.Length > 0) Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(TempStr2, "'", "''") & "'"
        End If
        ' One typed value is matched against both the Sub_No and the member number, so either kind
        ' of number finds the record.
        If (Trim(TextBox1.Text) <> "") Then
            sqlstr = sqlstr & " And (a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or b.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                TempLong1 = mds.Tables(0).Rows.Count
                If (TempLong1 > 0) Then
                    TempLong1 = TempLong1 - 1
                    For TempLong2 = 0 To TempLong1
                        ListViewItem1 = New ListViewItem

                        ' Null cells are shown as a single space instead of "". A blank first cell
                        ' then trims to "", which ShowPayForPrint uses to reject non-detail rows.
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("VIP_No")) = False) Then
                            ListViewItem1.Text = mds.Tables(0).Rows(TempLong2).Item("VIP_No").ToString
                        Else
                            ListViewItem1.Text = " "
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("VIP_Name")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("VIP_Name").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Sub_No")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("Sub_No").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("VIP_Type")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("VIP_Type").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Trade_Date")) = False) Then
                            ListViewItem1.SubItems.Add(Format(mds.Tables(0).Rows(TempLong2).Item("Trade_Date"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        ' The amount is added to the running total only when it is not null; a
                        ' null amount shows as "0" and adds nothing. TempDbl4 collects PayFor_Val
                        ' and TempDbl5 collects PayFree_Val.
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("PayFor_Val")) = False) Then
                            TempDbl1 = mds.Tables(0).Rows(TempLong2).Item("PayFor_Val")
                            ListViewItem1.SubItems.Add(Trim(TempDbl1.ToString))
                            TempDbl4 = TempDbl4 + TempDbl1
                        Else
                            ListViewItem1.SubItems.Add("0")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("PayFree_Val")) = False) Then
                            TempDbl1 = mds.Tables(0).Rows(TempLong2).Item("PayFree_Val")
                            ListViewItem1.SubItems.Add(Trim(TempDbl1.ToString))
                            TempDbl5 = TempDbl5 + TempDbl1
                        Else
                            ListViewItem1.SubItems.Add("0")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("PayMent_Type")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("PayMent_Type")))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If

                        ' Column 8 holds the record's chain and column 9 holds the member's chain;
                        ' ShowPayForPrint passes column 9 to the receipt.
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Chain_No")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("Chain_No")))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Chain_NoVIP")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("Chain_NoVIP")))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("User_Name")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("User_Name").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("SalerMan")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("SalerMan").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Take_Place")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("Take_Place").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Remarks")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("Remarks").ToString))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If

                        ' Sub_No is stored on cell 1 and List_No on cell 2 as tags that are not
                        ' displayed; ShowPayForPrint reads both tags back.
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("Sub_No")) = False) Then
                            Sub_No = Trim(mds.Tables(0).Rows(TempLong2).Item("Sub_No").ToString)
                        Else
                            Sub_No = ""
                        End If
                        ListViewItem1.SubItems(1).Tag = Sub_No

                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("List_No")) = False) Then
                            List_No = Trim(mds.Tables(0).Rows(TempLong2).Item("List_No").ToString)
                        Else
                            List_No = ""
                        End If
                        ListViewItem1.SubItems(2).Tag = List_No

                        ListView1.Items.Add(ListViewItem1)
                    Next

                    ' The total row is added only when the query returned rows. It puts the two
                    ' sums under the amount columns (5 and 6), and its "合计:" text is what
                    ' ShowPayForPrint checks to refuse it.
                    ListViewItem1 = New ListViewItem

                    ListViewItem1.Text = "合计:"

                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")

                    ListViewItem1.SubItems.Add(Trim(TempDbl4.ToString))
                    ListViewItem1.SubItems.Add(Trim(TempDbl5.ToString))

                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")

                    ListViewItem1.ForeColor = Color.Red
                    ListView1.Items.Add(ListViewItem1)
                End If
            End If
            mds.Clear()
        End If

        ' The list has items here only if the detail block added some, so the breakdown is built
        ' only when there are detail results.
        If (ListView1.Items.Count > 0) Then
            ListViewItem1 = New ListViewItem
            ListViewItem1.Text = " "
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListViewItem1.SubItems.Add(" ")
            ListView1.Items.Add(ListViewItem1)

            ' The totals are reset so the grand totals below are summed from the grouped query
            ' rather than carried over from the detail rows.
            TempDbl4 = 0
            TempDbl5 = 0

            ' Uses the same filters as the detail query, grouped by payment type. The salesperson
            ' value is passed as a "?" parameter in objSalerMan rather than placed in the SQL
            ' text; the array is empty when there is no salesperson filter.
            sqlstr = "Select a.PayMent_Type,Sum(a.PayFor_Val)As SumPayForVal,Sum(a.PayFree_Val)As SumPayFreeVal"
            sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No And (a.PayFor_Val <> 0 Or a.PayFree_Val <> 0)"
            sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If (Trim(TempStr1) <> "<所有>") Then
                sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(TempStr1), "'", "''") & "'"
            End If
            If (Trim(ComboBox2.Text) <> "<所有>") Then
                sqlstr = sqlstr & " And a.PayMent_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            Dim objSalerMan() As Object = {}
            If (Trim(ComboBox3.Text) <> "<所有>") Then
                sqlstr = sqlstr & " And a.SalerMan=?"
                objSalerMan = New Object() {Trim(ComboBox3.Text)}
            End If
            If (TempStr2.Length > 0) Then
                sqlstr = sqlstr & " And b.VIP_Type='" & Replace(TempStr2, "'", "''") & "'"
            End If
            If (Trim(TextBox1.Text) <> "") Then
                ' This query matches a.VIP_No rather than b.VIP_No; the join condition a.VIP_No =
                ' b.VIP_No makes both the same.
                sqlstr = sqlstr & " And (a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
            End If
            sqlstr = sqlstr & " Group By a.PayMent_Type"
            mds = GetDateSet(sqlstr, objSalerMan, False)
            If (mds Is Nothing = False) AndAlso (mds.Tables.Count > 0) Then
                TempLong1 = mds.Tables(0).Rows.Count
                If (TempLong1 > 0) Then
                    TempLong1 = TempLong1 - 1
                    For TempLong2 = 0 To TempLong1
                        ListViewItem1 = New ListViewItem
                        ListViewItem1.Text = " "
                        ' Each breakdown row shows the payment type in column 1 and its PayFor sum
                        ' in column 2. The PayFree sum is not shown on the row and only adds to
                        ' the grand total.
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("PayMent_Type")) = False) Then
                            ListViewItem1.SubItems.Add(Trim(mds.Tables(0).Rows(TempLong2).Item("PayMent_Type")))
                        Else
                            ListViewItem1.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("SumPayForVal")) = False) Then
                            TempDbl1 = mds.Tables(0).Rows(TempLong2).Item("SumPayForVal")
                            ListViewItem1.SubItems.Add(Trim(TempDbl1.ToString))
                            TempDbl4 = TempDbl4 + TempDbl1
                        Else
                            ListViewItem1.SubItems.Add("0")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(TempLong2).Item("SumPayFreeVal")) = False) Then
                            TempDbl1 = mds.Tables(0).Rows(TempLong2).Item("SumPayFreeVal")
                            TempDbl5 = TempDbl5 + TempDbl1
                        End If
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListViewItem1.SubItems.Add(" ")
                        ListView1.Items.Add(ListViewItem1)
                    Next

                    ListViewItem1 = New ListViewItem

                    ListViewItem1.Text = " "
                    ' The two grand-total rows put their label in column 1 and the amount in
                    ' column 2, the same layout as the breakdown rows above them.
                    ListViewItem1.SubItems.Add("付款合计:")
                    ListViewItem1.SubItems.Add(Trim(TempDbl4.ToString))
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListView1.Items.Add(ListViewItem1)
                    ' Setting the colour after the row is added still takes effect, because the
                    ' list holds this same item object.
                    ListViewItem1.ForeColor = Color.Red

                    ListViewItem1 = New ListViewItem

                    ListViewItem1.Text = " "
                    ListViewItem1.SubItems.Add("赠送合计:")
                    ListViewItem1.SubItems.Add(Trim(TempDbl5.ToString))
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListViewItem1.SubItems.Add(" ")
                    ListView1.Items.Add(ListViewItem1)
                    ListViewItem1.ForeColor = Color.Red
                End If
            End If
            mds.Clear()
        End If

        ' The old position is selected again only if it still exists. For example, if row 5 was
        ' selected and the new list has 3 rows, nothing is selected.
        If (ListView1.Items.Count > TempInt) Then
            ListView1.Items(TempInt).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On error the list keeps whatever rows were added before the failure; the wait display is closed
' and the error is cleared.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' The print form is given the list itself, so it prints every row shown, including the
        ' total, separator and breakdown rows. The subtitle records the date range, the chain box
        ' text and the print time.
        Dim frmLVPrintSet1 As New frmListViewPrintSet

        frmLVPrintSet1.m_objListView = Me.ListView1
        frmLVPrintSet1.m_strReportTitle = "本地会员充值报告"
        frmLVPrintSet1.m_strReportSubTitle = "营业时间:" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") _
            & "至" & Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") _
            & ",  分店:" & Trim(Me.ComboBox1.Text) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")
        frmLVPrintSet1.m_blnPageVerTypeFlg = True
        frmLVPrintSet1.ShowDialog()
        frmLVPrintSet1.Dispose()
        frmLVPrintSet1 = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Opens the receipt form for the selected detail row. Values are read by cell position: 4 is
    ''' the date, 5 and 6 are the amounts, 7 is the payment type, 1 is the name and 9 is the
    ''' member's chain. The tags on cells 1 and 2 give Sub_No and List_No.
    ''' </summary>
    Private Sub ShowPayForPrint()
        On Error GoTo L0

        If (Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0) Then
            ' Blank-first-cell rows (the separator, breakdown and grand-total rows) and the "合计:"
            ' total row are refused here, so only detail rows reach the receipt form.
            If (Trim(Me.ListView1.SelectedItems(0).Text) = "" Or Trim(Me.ListView1.SelectedItems(0).Text) = "合计:") Then
                Exit Sub
            End If

            Dim frmReceiptPrint1 As New frmPayForPrint

            frmReceiptPrint1.m_blnCanSendSMSFlag = True
            ' A detail row whose date was null holds " ", so CDate raises an error. L0 then
            ' swallows it and no receipt form is shown.
            frmReceiptPrint1.m_datPayForDate = CDate(Me.ListView1.SelectedItems(0).SubItems(4).Text)
            frmReceiptPrint1.m_strPayType = Trim(Me.ListView1.SelectedItems(0).SubItems(7).Text)
            frmReceiptPrint1.m_strPayFor = Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text)
            frmReceiptPrint1.m_strPayFree = Trim(Me.ListView1.SelectedItems(0).SubItems(6).Text)
            frmReceiptPrint1.m_strVIPNo = Trim(Me.ListView1.SelectedItems(0).Text)
            frmReceiptPrint1.m_strVIPName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
            frmReceiptPrint1.m_strVIPSubNo = Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))
            frmReceiptPrint1.m_strVIPSubName = ""
            frmReceiptPrint1.m_strVIPChainNo = Trim(Me.ListView1.SelectedItems(0).SubItems(9).Text)
            frmReceiptPrint1.m_strListNo = Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(2).Tag))

            frmReceiptPrint1.ShowDialog()
            frmReceiptPrint1.Dispose()
            frmReceiptPrint1 = Nothing
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking the list opens the receipt for the selected row, the only way this form
    ''' calls ShowPayForPrint.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ShowPayForPrint()
    End Sub

End Class
