''' <summary>
''' Shows a report of VIP consumption records for a chosen date range, filtered by branch, operator
''' and salesman, with a red totals row at the end. On load the date pickers are set to today and
''' the branch box is enabled from two global flags. InitBasic then fills the three filter boxes
''' from one database query, and RefreshReport runs at once only when the data source type is 0.
''' RefreshReport reads the box texts, builds the query, fills ListView1 and sums four money
''' columns. The refresh button reruns it, and the print button hands ListView1 to a print settings
''' form; both query methods share the module-level sqlstr and mds and show a wait panel while
''' working.
''' </summary>
Public Class frmReportInputList

    Private Sub frmReportInputList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        ' Today returns midnight, so the start bound is the beginning of the current day.
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 86399.64 seconds, so the end bound is 23:59:59.64 of the same day.
        ' Formatted to whole seconds in the query, it becomes 23:59:59 and covers the whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The branch box is editable only when both the all-chain flag and the can-select-chain
        ' flag are set; in every other case it stays locked.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic must run after ComboBox1.Enabled is set, because it queries other branches
        ' only when that box is enabled.
        Call InitBasic()
        ' With any other data source type the list stays empty until the refresh button is
        ' pressed.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' Stretches the groups and the list to the form size using fixed pixel offsets, while
    ''' GroupBox2 keeps its designer top position.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportInputList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        ' Any failure just closes the wait panel, shows no message, and leaves the boxes with
        ' whatever entries were added so far.
        On Error GoTo L0
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim i As Long
        Dim lCount As Long
        Dim ItemText As String
        Dim ItemNo As String
        Dim TempStr As String
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' Each box starts with the "<所有>" entry, which RefreshReport treats as no filter.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        '首先,加入当前分店
        TempStr = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(TempStr)
        ' The current user is likewise added first; both entries use the "No|Name" form that
        ' RefreshReport later splits on the bar.
        TempStr = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
        ComboBox2.Items.Add(TempStr)

        sqlstr = ""
        ' Other branches are queried only when the branch box is enabled; otherwise the SQL starts
        ' directly with the operator part.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current branch is excluded because it is already in the list, and quotes are
            ' doubled so the value stays a SQL string literal.
            sqlstr = sqlstr + " Where Chain_No<>'" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "' UNION"
        End If
        ' Operators are those whose group belongs to all branches or to the current branch, minus
        ' the current user, who was added above.
        sqlstr = sqlstr + " Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
        sqlstr = sqlstr + " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
        sqlstr = sqlstr + " And (b.Chain_No ='<所有>' Or b.Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "')"
        sqlstr = sqlstr + " And a.Use_No<>'" + Replace(Trim(main_ParamList.m_strUserNo), "'", "''") + "'"
        ' Salesmen come from the basic info table, and only their text is used later. UNION also
        ' drops exact duplicate rows.
        sqlstr = sqlstr + " Union Select 3 As IdTemp,Basic_Type,Item_Value As ItemText,Item_Temp As ItemNo From Pmbasic_Inform Where Basic_Type='销售员'"
        ' Sorting on the IdTemp constant puts branches first, then operators, then salesmen, so
        ' each box fills in that order.
        sqlstr = sqlstr + " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lCount = mds.Tables(0).Rows.Count
                If lCount > 0 Then
                    lCount = lCount - 1
                    For i = 0 To lCount
                        ' Rows are routed to a box by their Basic_Type text; a null type becomes
                        ' empty, matches no case, and the row is skipped.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) = False Then
                            TempStr = Trim(mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            TempStr = ""
                        End If

                        Select Case TempStr
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                                    ItemNo = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    ItemNo = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False Then
                                    ' A null name still yields "No|", so the number can be split
                                    ' out later.
                                    ItemText = ItemNo + "|" + Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    ItemText = ItemNo + "|"
                                End If
                                ComboBox1.Items.Add(ItemText)
                            Case "操作员"
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                                    ItemNo = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    ItemNo = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False Then
                                    ItemText = ItemNo + "|" + Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    ItemText = ItemNo + "|"
                                End If
                                ComboBox2.Items.Add(ItemText)
                            ' Salesman entries hold only the name, because RefreshReport compares
                            ' this box text to VIP_SaleMan as it stands.
                            Case "销售员"
                                If IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False Then
                                    ItemText = Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    ItemText = ""
                                End If
                                ComboBox3.Items.Add(ItemText)
                        End Select
                    Next i
                End If
            End If
            ' Empties the shared DataSet's tables after the boxes are filled.
            mds.Clear()
        End If
        ItemText = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ' Shows the current branch and user as the default filters, while the salesman filter
        ' defaults to "<所有>".
        ComboBox1.Text = ItemText
        ItemText = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
        ComboBox2.Text = ItemText
        ComboBox3.Text = "<所有>"

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the filter boxes and date range, appends a totals row, and reselects
    ''' the row at the previously selected position.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim BookOpSum As Double
        Dim DaySaleSum As Double
        Dim ComissSum As Double
        Dim UserComisSum As Double
        Dim ItemIndex As Integer
        Dim TempValue As Double
        Dim SelChain As String
        Dim i As Long
        Dim iCount As Long
        Dim ListItems As ListViewItem
        ItemIndex = 0
        ' The selected position is saved before clearing; with nothing selected it stays 0, so the
        ' first row is selected afterwards.
        If ListView1.SelectedItems.Count > 0 Then
            ItemIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        SelChain = Trim(ComboBox1.Text)
        If SelChain <> "<所有>" Then
            ' The branch filter keeps the number before the bar, so "A01|North" gives "A01". Text
            ' with no bar becomes empty, and the query then filters on an empty branch number.
            i = InStr(SelChain, "|")
            If i > 0 Then
                SelChain = Mid(SelChain, 1, i - 1)
            Else
                SelChain = ""
            End If
        End If

        Dim Czy As String
        Czy = Trim(ComboBox2.Text)
        If Czy <> "<所有>" Then
            i = InStr(Czy, "|")
            If i > 0 Then
                ' The operator filter keeps the part after the bar because the query matches
                ' a.User_Name, so "U01|Admin" gives "Admin".
                Czy = Mid(Czy, i + 1)
            Else
                Czy = ""
            End If
        End If

        Dim SaleMan As String
        ' Salesman entries have no bar, so the whole text is used.
        SaleMan = Trim(ComboBox3.Text)

        DaySaleSum = 0
        BookOpSum = 0
        ComissSum = 0
        UserComisSum = 0
        sqlstr = "Select b.VIP_No,b.VIP_Name,b.VIP_Type,b.VIP_SaleMan,b.RegisterTime,a.Trade_Date,a.PayFor_Val,"
        sqlstr = sqlstr + "a.PayFree_Val,a.PayMent_Type,a.CommissVal,a.UserCommVal,a.Remarks,a.User_Name,b.Chain_No"
        sqlstr = sqlstr + " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        ' Rows with a zero payment are left out of both the list and the totals.
        sqlstr = sqlstr + " And a.PayFor_Val <> 0"
        ' Both date bounds are inclusive and are sent as text in yyyy-MM-dd HH:mm:ss form.
        sqlstr = sqlstr + " And a.Trade_Date>='" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        sqlstr = sqlstr + " And a.Trade_Date<='" + DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        ' Each filter is added only when its value is not "<所有>", and quotes are doubled before
        ' the value is embedded.
        If Trim(SelChain) <> "<所有>" Then
            sqlstr = sqlstr + " And a.Chain_No='" + Replace(Trim(SelChain), "'", "''") + "'"
        End If
        If Trim(Czy) <> "<所有>" Then
            sqlstr = sqlstr + " And a.User_Name='" + Replace(Trim(Czy), "'", "''") + "'"
        End If
        If Trim(SaleMan) <> "<所有>" Then
            sqlstr = sqlstr + " And b.VIP_SaleMan='" + Replace(Trim(SaleMan), "'", "''") + "'"
        End If

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    ' Columns are added in a fixed order that must match ListView1's column
                    ' headers, and the totals row below uses the same positions.
                    For i = 0 To iCount
                        ListItems = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_No")) = False Then
                            ' SelChain is reused here for the member number, since its filter
                            ' value is already in the SQL.
                            SelChain = mds.Tables(0).Rows(i).Item("VIP_No").ToString
                        Else
                            SelChain = " "
                        End If
                        ListItems.Text = SelChain

                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Name")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_Name").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_Type").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_SaleMan")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_SaleMan").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RegisterTime")) = False Then
                            ListItems.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Trade_Date")) = False Then
                            ListItems.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("Trade_Date"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If

                        ' A null amount shows "0" and adds nothing; a non-null amount is also
                        ' added to its running total.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Val")) = False Then
                            TempValue = mds.Tables(0).Rows(i).Item("PayFor_Val")
                            ListItems.SubItems.Add(Trim(TempValue.ToString))
                            ' BookOpSum totals PayFor_Val, DaySaleSum totals PayFree_Val,
                            ' ComissSum totals CommissVal and UserComisSum totals UserCommVal.
                            BookOpSum = BookOpSum + TempValue
                        Else
                            ListItems.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFree_Val")) = False Then
                            TempValue = mds.Tables(0).Rows(i).Item("PayFree_Val")
                            ListItems.SubItems.Add(Trim(TempValue.ToString))
                            DaySaleSum = DaySaleSum + TempValue
                        Else
                            ListItems.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayMent_Type")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PayMent_Type")))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("CommissVal")) = False Then
                            TempValue = mds.Tables(0).Rows(i).Item("CommissVal")
                            ListItems.SubItems.Add(Trim(TempValue.ToString))
                            ComissSum = ComissSum + TempValue
                        Else
                            ListItems.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("UserCommVal")) = False Then
                            TempValue = mds.Tables(0).Rows(i).Item("UserCommVal")
                            ListItems.SubItems.Add(Trim(TempValue.ToString))
                            UserComisSum = UserComisSum + TempValue
                        Else
                            ListItems.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("User_Name")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("User_Name").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        ' Chain_No is shown before Remarks, which differs from the SELECT order.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Chain_No").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            ListItems.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks").ToString))
                        Else
                            ListItems.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(ListItems)
                    Next i
                End If
                ' The totals row is added whenever a table comes back, even one with no rows; in
                ' that case every sum is 0.
                ListItems = New ListViewItem()
                ListItems.Text = "合计:"
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ' The five blanks skip name, type, salesman and both dates, so the sums land under
                ' their columns. For example, two rows paying 100 and 50.5 give 150.5 here.
                ListItems.SubItems.Add(Trim(BookOpSum.ToString))
                ListItems.SubItems.Add(Trim(DaySaleSum.ToString))
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(Trim(ComissSum.ToString))
                ListItems.SubItems.Add(Trim(UserComisSum.ToString))
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ListItems.SubItems.Add(" ")
                ListItems.ForeColor = Color.Red
                ListView1.Items.Add(ListItems)
            End If
            mds.Clear()
        End If
        ' The saved position may now point at the totals row or past the end, so it is reselected
        ' only if it still exists.
        If ListView1.Items.Count > ItemIndex Then
            ListView1.Items(ItemIndex).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        ' Unlike InitBasic, a failure here is reported in a message box after the wait panel
        ' closes.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmListViewPrint As New frmListViewPrintSet()
        ' Passes the live ListView1 to the print settings form, together with a title and a
        ' subtitle built from the date range and the branch and operator box texts.
        frmListViewPrint.m_objListView = ListView1
        frmListViewPrint.m_strReportTitle = "售卡点销售统计表"
        frmListViewPrint.m_strReportSubTitle = "营业时间:" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "至" + _
        DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + ",  操作员:" + Trim(ComboBox2.Text) + ",  交易地:" + Trim(ComboBox1.Text)
        frmListViewPrint.ShowDialog()
        ' The print form is shown modally, so it is disposed only after the user closes it.
        frmListViewPrint.Dispose()
        frmListViewPrint = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the query with the current filter and date values.
        Call RefreshReport()
    End Sub
End Class
