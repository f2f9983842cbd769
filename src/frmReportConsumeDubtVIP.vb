''' <summary>
''' Shows one member's transaction ledger: the account or card number passed to the constructor is
''' put into TextBox1 on load, and the shop and member-type filters are filled by InitBasic.
''' RefreshReport turns the date range, the two combo selections and the number into one query over
''' the consumption, member and shop tables, and lists each row in ListView1 with a red totals row.
''' The query and its dataset go through sqlstr and mds, which are declared outside this class and
''' are overwritten by both InitBasic and RefreshReport. InitBasic must run before RefreshReport,
''' because RefreshReport reads the chain number back out of ComboBox1's "No|Name" text. The query
''' button, Enter in TextBox1 and, when the data source type is 0, the Load handler itself all run
''' RefreshReport; the print button hands the filled ListView1 to a print-settings dialog.
''' </summary>
Public Class frmReportConsumeDubtVIP
    ''' <summary>
    ''' Number given by the caller, trimmed in the constructor and copied into TextBox1 in the Load
    ''' handler; nothing else reads it after that.
    ''' </summary>
    Private m_strDefVIPNo As String

    ''' <summary>
    ''' Stores the default number only, since the controls are not populated yet; the query waits
    ''' for the Load handler.
    ''' </summary>
    Public Sub New(ByVal p_strDefVIPNo As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.m_strDefVIPNo = Trim(p_strDefVIPNo)
    End Sub

    Private Sub frmReportConsumeDubtVIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        TextBox1.Text = Trim(Me.m_strDefVIPNo)

        ' Default range starts 24 months before today at midnight, so a fresh open covers two
        ' years of history.
        DateTimePicker1.Value = Today.AddMonths(-24)
        ' 23.9999 hours is 23:59:59.64, so the end bound is the last second of today once
        ' RefreshReport formats it to whole seconds.
        DateTimePicker2.Value = Today.AddHours(23.9999)
        ' Combos must be filled before any refresh, because RefreshReport parses the chain number
        ' out of ComboBox1.Text.
        InitBasic()

        ' Only data source type 0 loads the report straight away; for any other value the list
        ' stays empty until the user queries.
        If main_ParamList.m_intDataSourceType = 0 Then RefreshReport()

    End Sub

    ''' <summary>
    ''' Sizes GroupBox1 and GroupBox2 to the form width and makes GroupBox2 and ListView1 fill the
    ''' remaining height; the fixed 7, 27, 4 and 10 pixel offsets leave room for the borders.
    ''' </summary>
    Private Sub ReSizeForm()
        '调整窗体大小，调整控件布局
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeDubtVIP_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub
    
    Private Sub InitBasic()
        '初始化单位信息    
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ' Each combo starts with the all-entry, which RefreshReport treats as no filter.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        Dim mIntRowCnt As Long, mIntLoop As Long
        Dim mStrItem As String
        Dim mStrItemText As String, mStrItemNo As String

        ' Items use the "ChainNo|ChainName" form; the current shop is always added, even when the
        ' shop query below is skipped.
        mStrItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add((mStrItemText))

        sqlstr = ""

        ' When ComboBox1 is disabled the user can only see the current shop, so the query fetches
        ' member types alone; otherwise other shops are unioned in.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current shop is excluded here because it was already added above, which keeps it
            ' from being listed twice.
            sqlstr = sqlstr & " Where Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "' UNION"
        End If

        ' Member types carry an empty ItemNo; the Basic_Type label tells the loop below which
        ' combo a row belongs to.
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"

        ' IdTemp is 1 for shops and 2 for types, so ordering by it lists every shop row before the
        ' type rows.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mIntRowCnt = mds.Tables(0).Rows.Count
                If mIntRowCnt > 0 Then
                    mIntRowCnt = mIntRowCnt - 1
                    ' Row count was reduced by one so the loop runs from 0 to the last index; an
                    ' empty table skips the loop.
                    For mIntLoop = 0 To mIntRowCnt
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Basic_Type")) Then
                            mStrItem = Trim(mds.Tables(0).Rows(mIntLoop).Item("Basic_Type"))
                        Else
                            mStrItem = ""
                        End If
                        Select Case mStrItem
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("ItemNo")) = True Then
                                    ' mStrItemNo is reused to build the whole "No|Name" text; a
                                    ' null number gives "|Name" and a null name gives "No|".
                                    mStrItemNo = Trim(mds.Tables(0).Rows(mIntLoop).Item("ItemNo").ToString)
                                Else
                                    mStrItemNo = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("ItemText")) = True Then
                                    mStrItemNo = mStrItemNo & "|" & Trim(mds.Tables(0).Rows(mIntLoop).Item("ItemText").ToString)
                                Else
                                    mStrItemNo = mStrItemNo & "|"
                                End If
                                ComboBox1.Items.Add(mStrItemNo)
                            Case "会员类型"
                                ' Types with a null name are skipped rather than added as blank
                                ' entries.
                                If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("ItemText")) = True Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(mIntLoop).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        mStrItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Preselects the current shop and all member types as the default filters.
        ComboBox1.Text = mStrItemText
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with every transaction where the number in TextBox1 matches either the
    ''' account number or the card number, inside the date range and the combo filters, then adds a
    ''' totals row. On any error L0 closes the wait panel and clears the error, so the list can be
    ''' left partly filled.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim mDblTotal_O As Double, mDateTemp As DateTime, mIntSelIndex As Integer
        Dim mSumVal As Double, mSumInt As Double, mSumCash As Double
        mSumVal = 0 : mSumCash = 0 : mSumInt = 0
        Dim mPayFor As Double, mPayFree As Double
        mDblTotal_O = 0 : mPayFor = 0 : mPayFree = 0
        mIntSelIndex = 0
        ' The selected row index is kept so the same position can be reselected after the reload;
        ' it defaults to 0, the first row.
        If ListView1.SelectedItems.Count > 0 Then mIntSelIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        ' A blank number clears the list and leaves without querying, after closing the wait
        ' panel.
        If Trim(TextBox1.Text) = "" Then UcWaiterFor1.CloseWaitFor() : Exit Sub
        Dim mLisVIPItem As ListViewItem
        Dim mIntRowCnt As Long, mIntLoop As Long
        Dim mStrChainNo As String, mIntPos As Integer

        ' Takes the chain number from the "No|Name" text, so "001|Main" becomes "001"; text with
        ' no bar becomes empty, and the query then filters on an empty chain number.
        mStrChainNo = Trim(ComboBox1.Text)
        If mStrChainNo <> "<所有>" Then
            mIntPos = InStr(mStrChainNo, "|")
            If mIntPos > 0 Then
                mStrChainNo = Mid(mStrChainNo, 1, mIntPos - 1)
            Else
                mStrChainNo = ""
            End If
        End If

        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
        sqlstr = sqlstr & "a.Score_Val, a.Score_Cash, a.Score_Other, a.Integ_Val, a.LiftSum_Val, a.Remarks, a.OrderNo,"
        sqlstr = sqlstr & "a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Both bounds are inclusive and sent as text down to the second; the defaults give a range
        ' such as two years ago 00:00:00 to today 23:59:59.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(mStrChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(mStrChainNo), "'", "''") & "'"
        End If
        ' A blank or all-entry member type adds no type filter.
        If Trim(Me.ComboBox2.Text) <> "<所有>" And Trim(Me.ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        ' The same number is tested against both VIP_No and Sub_No, so either an account or a card
        ' number finds the rows.
        sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''")
        sqlstr = sqlstr & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''")
        sqlstr = sqlstr & "')"

        sqlstr = sqlstr & " Order By a.Trade_Date ASC"

        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mIntRowCnt = mds.Tables(0).Rows.Count
                If mIntRowCnt > 0 Then
                    mIntRowCnt = mIntRowCnt - 1
                    For mIntLoop = 0 To mIntRowCnt
                        mLisVIPItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Trade_Date")) = True Then
                            ' Dates are shown to the minute, while the query bound above uses
                            ' seconds.
                            mDateTemp = mds.Tables(0).Rows(mIntLoop).Item("Trade_Date")
                            mLisVIPItem.Text = mDateTemp.ToString("yyyy-MM-dd HH:mm") '日期时间
                        Else
                            mLisVIPItem.Text = " " '日期时间
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("VIP_No")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("VIP_No").ToString))  '会员账号
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '会员账号
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Sub_No")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Sub_No").ToString))  '会员卡号
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '会员卡号
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("VIP_Type")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("VIP_Type").ToString))  '会员类型
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '会员类型
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Chain_No")) Then
                            ' mStrChainNo is reused as the shop display text; the filter has
                            ' already been built into sqlstr, so overwriting it is harmless here.
                            mStrChainNo = mds.Tables(0).Rows(mIntLoop).Item("Chain_No").ToString
                        Else
                            mStrChainNo = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Chain_Name")) Then
                            mStrChainNo = mStrChainNo & "|" & mds.Tables(0).Rows(mIntLoop).Item("Chain_Name").ToString
                        Else
                            mStrChainNo = mStrChainNo & "|"
                        End If
                        ' Shown as "No|Name", the same form as the ComboBox1 items.
                        mLisVIPItem.SubItems.Add(mStrChainNo)   '发生地

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Take_Place")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Take_Place").ToString))  '类型
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '类型
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Score_Item")) = True Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Score_Item").ToString))
                        Else
                            mLisVIPItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("PayMent_Type")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("PayMent_Type").ToString))  '付款方式
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '付款方式
                        End If

                        ' For each numeric column a null shows as "0" and adds nothing; otherwise
                        ' the value is shown as text and added to its running sum.
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("PayFor_Val")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("PayFor_Val").ToString))  '充值金额
                            mPayFor = mPayFor + mds.Tables(0).Rows(mIntLoop).Item("PayFor_Val")
                        Else
                            mLisVIPItem.SubItems.Add("0")   '充值金额
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("PayFree_Val")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("PayFree_Val").ToString))  '赠送金额
                            mPayFree = mPayFree + mds.Tables(0).Rows(mIntLoop).Item("PayFree_Val")
                        Else
                            mLisVIPItem.SubItems.Add("0")   '赠送金额
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Score_Val")) = True Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Score_Val").ToString))
                            mSumVal = mSumVal + mds.Tables(0).Rows(mIntLoop).Item("Score_Val")
                        Else
                            mLisVIPItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Score_Cash")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Score_Cash").ToString))
                            mSumCash = mSumCash + mds.Tables(0).Rows(mIntLoop).Item("Score_Cash")
                        Else
                            mLisVIPItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Score_Other")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Score_Other").ToString))
                            mSumInt = mSumInt + mds.Tables(0).Rows(mIntLoop).Item("Score_Other")
                        Else
                            mLisVIPItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Integ_Val")) = True Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Integ_Val").ToString))
                            mDblTotal_O = mDblTotal_O + mds.Tables(0).Rows(mIntLoop).Item("Integ_Val")
                        Else
                            mLisVIPItem.SubItems.Add("0")
                        End If

                        ' Balance is displayed but not summed, so its cell in the totals row stays
                        ' blank.
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("LiftSum_Val")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("LiftSum_Val").ToString))   '账户余额
                        Else
                            mLisVIPItem.SubItems.Add("0")   '账户余额
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("User_Name")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("User_Name").ToString))  '操作员
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '操作员
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("OrderNo")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("OrderNo").ToString))  '消费单号
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '消费单号
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("VIPChainNo")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("VIPChainNo").ToString))  '会员属地
                        Else
                            mLisVIPItem.SubItems.Add(" ")   '会员属地
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(mIntLoop).Item("Remarks")) Then
                            mLisVIPItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIntLoop).Item("Remarks").ToString))    '备注说明
                        Else
                            mLisVIPItem.SubItems.Add(" ") '备注说明
                        End If

                        ListView1.Items.Add(mLisVIPItem)
                    Next
                    ' The totals row is added only when there were rows; its 7 blank cells line up
                    ' with the columns from account number to payment type, then come the six
                    ' sums, then 5 blanks for balance, operator, order number, member shop and
                    ' remarks.
                    mLisVIPItem = New ListViewItem
                    mLisVIPItem.Text = "合计:"
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")

                    mLisVIPItem.SubItems.Add(Trim(mPayFor.ToString))   '充值金额
                    mLisVIPItem.SubItems.Add(Trim(mPayFree.ToString))   '赠送金额
                    mLisVIPItem.SubItems.Add(Trim(mSumVal.ToString))
                    mLisVIPItem.SubItems.Add(Trim(mSumCash.ToString))
                    mLisVIPItem.SubItems.Add(Trim(mSumInt.ToString))
                    mLisVIPItem.SubItems.Add(Trim(mDblTotal_O.ToString))
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    mLisVIPItem.SubItems.Add(" ")
                    ' Red text sets the totals row apart from the data rows; it is also printed,
                    ' since Button2 passes the whole list.
                    mLisVIPItem.ForeColor = Color.Red
                    ListView1.Items.Add(mLisVIPItem)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the earlier position only when it still exists: if row 5 was selected and the
        ' reload gives 3 rows, nothing is selected.
        If ListView1.Items.Count > mIntSelIndex Then
            ListView1.Items(mIntSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes ListView1 itself, a title and a subtitle built from the date range, member type and
    ''' shop texts to the print-settings dialog, and disposes it after the modal dialog closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim mFrmPrint As New frmListViewPrintSet
        mFrmPrint.m_objListView = Me.ListView1
        mFrmPrint.m_strReportTitle = "会员往来账目明细表"
        mFrmPrint.m_strReportSubTitle = "营业时间:" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(Me.ComboBox2.Text) & ",  消费点:" & Trim(Me.ComboBox1.Text)
        mFrmPrint.ShowDialog()
        mFrmPrint.Dispose()
        mFrmPrint = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub


    ''' <summary>
    ''' Enter in the number box runs the same query as the query button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshReport()
        End If
    End Sub
End Class
