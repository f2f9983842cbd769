''' <summary>
''' Lists member accounts from VIP_Main on the first tab and member cards from VIP_Item joined to
''' VIP_Main on the second, narrowed by one shared set of filter controls, and opens the forms for
''' adding, editing, deleting, printing, card reading and account reports. Load only sets defaults
''' and starts Timer1. The first tick fills the chain, lookup and sort lists, loads both lists,
''' applies the permission checks and then clears m_blnIsFristRef, which from then on lets sort
''' changes reload the list. RefreshVipMain and RefreshVipItem both build a query in the shared
''' sqlstr, fetch it into the shared mds through GetDateSet, add one row per record plus a red "合计:"
''' total row, and reselect the previously selected index. Most handlers catch errors with On Error
''' and Err.Clear, so a failed step ends its routine without any message.
''' </summary>
Public Class frmVipItem
    '
    '*****************************************
    '设置大于5000记录时缓冲显示
    '不设置所有值的情况下, 当选择全部显示时
    '可能将所有数据全部加载到Combox中，导致内存不足的情况发
    '*****************************************
    '
    Private m_blnIsFristRef As Boolean '第一次刷新Form标志

    ''' <summary>
    ''' Load reads this value back into NumericUpDown1, so the row limit chosen here is used again
    ''' the next time the form opens.
    ''' </summary>
    Private Sub frmVipItem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '
        main_ParamList.m_lngVipMainDefTopCount = CLng(NumericUpDown1.Value)
        '
    End Sub

    Private Sub frmVipItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form through the same handler as the exit button.
            Button5_Click(sender, e) '退出
        End If
        '
    End Sub

    ''' <summary>
    ''' No query runs here. Loading is left to Timer1, so Load returns before any remote call is
    ''' made.
    ''' </summary>
    Private Sub frmVipItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        SetFormIcon(Me)
        '
        m_blnIsFristRef = True
        '
        Timer1.Enabled = True
        ' Only when m_blnReportCanSelChain is set can the user change the chain. Otherwise the
        ' list keeps the entry chosen during the first Timer1 tick.
        If main_ParamList.m_blnReportCanSelChain Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        '
        NumericUpDown1.Value = main_ParamList.m_lngVipMainDefTopCount
        DateTimePicker1.Value = CDate("2001-01-01")
        ' Adding 23.9999 hours to today's midnight gives 23:59:59.64, which the "yyyy-MM-dd
        ' HH:mm:ss" format in the refresh routines writes as 23:59:59. The default range therefore
        ' runs from 2001-01-01 to the end of the day the form was opened.
        DateTimePicker2.Value = Today.AddHours(23.9999)
        '
        If ReadReportConfigSub(ListView1) Then
            ' Header clicks, and so the column sorting in ListView1_ColumnClick, work only when
            ' ReadReportConfigSub returns True for that list.
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '
        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '
    End Sub

    ''' <summary>
    ''' ListViewSetOrder sorts by the clicked column. Any error it raises is cleared, and the list
    ''' stays as it was.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '
        On Error GoTo Err_
        '
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
Err_:
        Err.Clear()
        '
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        '
        On Error GoTo Err_
        '
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
Err_:
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so the loading runs once. Order matters: InitBasic must
    ''' fill ComboBox2 to ComboBox5 before the refreshes read their text. The flag is still True
    ''' while InitBasic sets ComboBox5.Text, so ComboBox5_SelectedIndexChanged does not start an
    ''' extra reload.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '
        On Error GoTo Err_
        '
        Timer1.Enabled = False
        '
        Call RefreshFormChainList(ComboBox1, main_ParamList.m_blnIsAllChain, True)
        '
        Call InitBasic()
        ' Both lists are loaded with the same filter values, so both tabs show data before the
        ' user switches tabs.
        Call RefreshVipMain(False)
        Call RefreshVipItem(False)
        '
        Call RefreshUseLimit()
        '
        m_blnIsFristRef = False
        '
        Exit Sub
' If any step above raises an error, m_blnIsFristRef stays True, and from then on changing
' ComboBox5 does not reload the list.
Err_:
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' Prints whichever list belongs to the visible tab. The subtitle records the current time when
    ''' the button is pressed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Excel打印
        Dim l_frmSet As New frmListViewPrintSet
        '
        If TabControl1.SelectedIndex = 0 Then
            l_frmSet.m_objListView = ListView1
            l_frmSet.m_strReportTitle = "会员账户信息"
            l_frmSet.m_strReportSubTitle = "打印时间:" & Now
        Else
            l_frmSet.m_objListView = ListView2
            l_frmSet.m_strReportTitle = "会员卡资料信息"
            l_frmSet.m_strReportSubTitle = "打印时间:" & Now
        End If
        ' The settings dialog is modal, so the code below runs only after the user closes it.
        l_frmSet.ShowDialog()

        '记录列宽信息
        If l_frmSet.m_blnSaveConfitFlag Then
            ' Only the list that was printed rereads its configuration, so the saved column
            ' settings and clickable header take effect straight away.
            If TabControl1.SelectedIndex = 0 Then
                If ReadReportConfigSub(ListView1) Then
                    ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            Else
                If ReadReportConfigSub(ListView2) Then
                    ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            '
        End If
        '
        l_frmSet.Dispose()
        l_frmSet = Nothing
        '
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sizes the controls from the form's current size, minus fixed pixel margins. Any error from
    ''' the arithmetic is cleared.
    ''' </summary>
    Private Sub ReSizeControl()
        '
        On Error GoTo Err_
        '
        TabControl1.Width = Me.Width - TabControl1.Left - 8
        TabControl1.Height = Me.Height - TabControl1.Top - 30
        '
        GroupBox1.Width = Me.Width - GroupBox1.Left - 8
        ' GroupBox2 is sized against TabControl1, not the form. GroupBox3 and ListView2 then copy
        ' their sizes from GroupBox2 and ListView1, so both tabs have the same layout.
        GroupBox2.Width = TabControl1.Width - GroupBox2.Left - 10
        GroupBox2.Height = TabControl1.Height - GroupBox2.Top - 40
        GroupBox3.Width = GroupBox2.Width
        GroupBox3.Height = GroupBox2.Height
        '
        GroupBox4.Width = GroupBox3.Width
        '
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 2
        ListView2.Width = ListView1.Width
        ListView2.Height = ListView1.Height
        '
        Exit Sub
Err_:
        Err.Clear()
        '
    End Sub

    Private Sub frmVipItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Called on every resize, including the one made while the form is first created.
        Call ReSizeControl()
    End Sub

    '把文本作为SQL字符串值使用(去空格并转义单引号)
    Private Function SqlQuote(ByVal p_strValue As String) As String
        ' For example, " O'Neil " becomes "O''Neil", which can be placed between single quotes in
        ' the SQL text.
        Return Trim(p_strValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds ListView1 from VIP_Main. The filters go into k, the final query into sqlstr and the
    ''' result into mds, and numeric columns are totalled into a closing row. p_blnKeyFlag is passed
    ''' on to GetDateSet unchanged.
    ''' </summary>
    Private Sub RefreshVipMain(ByVal p_blnKeyFlag As Boolean)
        '
        On Error GoTo Err_
        '
        Dim l_dblCount As Double
        Dim l_intTmpIdx As Integer
        '
        Dim l_vX As ListViewItem
        Dim i As Long, j As Long, k As String, l_strTmpSelChainNo As String
        Dim l_dblLiftSum As Double
        Dim l_dblUseSum As Double
        Dim l_dblIntegVal As Double
        '
        l_dblUseSum = 0
        l_dblLiftSum = 0
        l_dblIntegVal = 0
        '
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '
        l_dblCount = 0
        '
        l_intTmpIdx = 0
        ' Only the index of the selected row is kept, not its account number. After the reload,
        ' the row at the same position is selected, whoever it now holds.
        If ListView1.SelectedItems.Count > 0 Then
            l_intTmpIdx = ListView1.SelectedItems.Item(0).Index
        End If
        '
        ListView1.Items.Clear()
        '
        k = " WHERE RegisterTime>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Both ends of the range are inclusive and are sent as text in "yyyy-MM-dd HH:mm:ss" form,
        ' for example '2001-01-01 00:00:00'.
        k = k & " AND RegisterTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '
        l_strTmpSelChainNo = Trim(ComboBox1.Text)
        ' The chain entry has the form "code|name". For "001|Main" the code before the first "|"
        ' is used, giving "001".
        If Trim(l_strTmpSelChainNo) = "<所有>" Then
            l_strTmpSelChainNo = ""
        Else
            i = InStr(l_strTmpSelChainNo, "|")
            If i > 0 Then
                l_strTmpSelChainNo = Mid(l_strTmpSelChainNo, 1, CInt(i - 1))
            Else
                ' Text that is neither "<所有>" nor contains "|" leaves an empty code, and the
                ' filter then becomes Chain_No=''.
                l_strTmpSelChainNo = ""
            End If
            k = k & " AND Chain_No='" & SqlQuote(l_strTmpSelChainNo) & "'"
        End If
        '
        If Trim(ComboBox2.Text) <> "<所有>" Then
            ' Each lookup list adds an equality filter unless it shows the "<所有>" entry that
            ' InitBasic puts first.
            k = k & " And VIP_Type='" & SqlQuote(ComboBox2.Text) & "'"
        End If
        '
        If Trim(ComboBox3.Text) <> "<所有>" Then
            k = k & " And VIP_State='" & SqlQuote(ComboBox3.Text) & "'"
        End If
        '
        If Trim(ComboBox4.Text) <> "<所有>" Then
            k = k & " And VIP_SaleMan='" & SqlQuote(ComboBox4.Text) & "'"
        End If
        '
        If Trim(TextBox1.Text) <> "" Then
            ' The search text matches an exact account number, or a substring of name, spelling
            ' code, phone or company. It also matches an account that owns a card whose Sub_No
            ' equals the text exactly.
            k = k & " And (VIP_No='" & SqlQuote(TextBox1.Text) & "'"
            k = k & " Or VIP_Name Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or VIP_SpellCode Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or VIP_TelNo Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or VIP_Company Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or VIP_No In(Select VIP_No from VIP_Item Where Sub_No='" & SqlQuote(TextBox1.Text) & "'))"
        End If
        '
        If k.Length > 5 Then
            ' Limits of 5000 or less become a TOP clause, for example "SELECT Top 200 * FROM
            ' VIP_Main WHERE ...". Above 5000 no TOP is added and every matching row is fetched.
            If NumericUpDown1.Value <= 5000 Then
                sqlstr = "SELECT Top " & Trim(NumericUpDown1.Value.ToString()) & " * FROM VIP_Main " & k
            Else
                sqlstr = "SELECT * FROM VIP_Main " & k
            End If
            '
        Else
            If NumericUpDown1.Value <= 5000 Then
                sqlstr = "SELECT Top " & Trim(NumericUpDown1.Value.ToString()) & " * FROM VIP_Main"
            Else
                sqlstr = "SELECT * FROM VIP_Main"
            End If
            '
        End If
        '
        '按序排列
        Select Case Trim(ComboBox5.Text)
            ' ORDER BY is added after TOP, so TOP keeps the first N rows in this order. Amount
            ' columns sort descending, so "累计消费" keeps the N highest spenders. Text outside these
            ' cases adds no ORDER BY.
            Case "编号"
                sqlstr = sqlstr & " Order By VIP_No Asc"
                '
            Case "名称"
                sqlstr = sqlstr & " Order By VIP_Name Asc"
                '
            Case "状态"
                sqlstr = sqlstr & " Order By VIP_State Asc"
                '
            Case "登记时间"
                sqlstr = sqlstr & " Order By RegisterTime Asc"
                '
            Case "累计消费"
                sqlstr = sqlstr & " Order By VIP_UsedSum DESC"
                '
            Case "账户余额"
                sqlstr = sqlstr & " Order By VIP_LiftSum DESC"
                '
            Case "当前积分"
                sqlstr = sqlstr & " Order By VIP_IntegVal DESC"
                '
        End Select
        '
        mds = GetDateSet(sqlstr, p_blnKeyFlag)

        ' If GetDateSet returns Nothing or no table, the list stays empty apart from the selection
        ' step below.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        ' Each row has 15 columns in a fixed order that must match ListView1's
                        ' column headers. A NULL field is shown as a single space, so every column
                        ' position stays filled.
                        l_vX = New ListViewItem()
                        '账户号
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_No")) Then
                            l_vX.Text = mds.Tables(0).Rows(j)("VIP_No").ToString
                        Else
                            l_vX.Text = " "
                        End If
                        '账户名称
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_Name")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_Name").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '单位名称
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_Company")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_Company").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '
                        '会员类型
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_Type")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_Type").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '累计消费
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_UsedSum")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_UsedSum").ToString))
                            ' Only non-NULL values are added. With UsedSum values 100, NULL and
                            ' 50, the total is 150, while the row count still shows 3.
                            l_dblUseSum = l_dblUseSum + mds.Tables(0).Rows(j)("VIP_UsedSum")
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '账户余额
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_LiftSum")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_LiftSum").ToString))
                            l_dblLiftSum = l_dblLiftSum + mds.Tables(0).Rows(j)("VIP_LiftSum")
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '当前积分
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_IntegVal")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_IntegVal").ToString))
                            l_dblIntegVal = l_dblIntegVal + mds.Tables(0).Rows(j)("VIP_IntegVal")
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '积分开始日期
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_IntegStart")) Then
                            l_vX.SubItems.Add(Format(mds.Tables(0).Rows(j)("VIP_IntegStart"), "yyyy-MM-dd"))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If

                        '允许透支
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_HangFlag")) Then
                            ' A value greater than zero shows "√". Zero, negative or NULL shows
                            ' "X".
                            If mds.Tables(0).Rows(j)("VIP_HangFlag") > 0 Then
                                l_vX.SubItems.Add("√")
                            Else
                                l_vX.SubItems.Add("X")
                            End If
                        Else
                            l_vX.SubItems.Add("X")
                        End If
                        '状态
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_State")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_State").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '登记时间
                        If Not IsDBNull(mds.Tables(0).Rows(j)("RegisterTime")) Then
                            l_vX.SubItems.Add(Format(mds.Tables(0).Rows(j)("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '所属分店
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Chain_No")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Chain_No")))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '销售员
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_SaleMan")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_SaleMan")))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '联系电话
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_TelNo")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_TelNo")))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '备注
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Remarks")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Remarks")))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '
                        ListView1.Items.Add(l_vX)
                        '
                    Next j
                    '加上合计
                    l_vX = New ListViewItem()
                    ' The total row uses the same 15 columns. Its first cell is "合计:", which
                    ' ModifyVIPMain and the delete button test for and then ignore.
                    l_vX.Text = "合计:"
                    ' i was lowered by one for the loop, so i + 1 is the number of rows fetched.
                    l_vX.SubItems.Add("会员数:" & Trim((i + 1).ToString))
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(Trim(l_dblUseSum.ToString))
                    l_vX.SubItems.Add(Trim(l_dblLiftSum.ToString))
                    l_vX.SubItems.Add(Trim(l_dblIntegVal.ToString))
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.ForeColor = Color.Red
                    ListView1.Items.Add(l_vX)

                    '加上合计
                    '
                End If
            End If
            ' Clears the rows of the shared mds once they are copied, so the next query starts
            ' from an empty set.
            mds.Clear()
        End If
        '
        If ListView1.Items.Count > l_intTmpIdx Then
            ' Index 0 is the default, so after a fresh load the first row is selected whenever the
            ' list has items. Because Items includes the total row, it can be selected too.
            ListView1.Items.Item(l_intTmpIdx).Selected = True
        End If
        '
        UcWaiterFor1.CloseWaitFor()
        '
        Exit Sub
' The wait indicator is closed here as well, so a failed query does not leave it on screen.
' ListView1 may stay empty or be partly filled.
Err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from VIP_Item (alias a), joined to VIP_Main (alias b) for the account
    ''' type and the account-level filters. The card deposit is totalled into a closing row.
    ''' </summary>
    Private Sub RefreshVipItem(ByVal p_blnKeyFlag As Boolean)
        '
        On Error GoTo Err_
        '
        Dim l_dblCount As Double
        Dim l_intTmpIdx As Integer
        '
        Dim l_vX As ListViewItem
        Dim i As Long, j As Long, k As String, l_strTmpSelChainNo As String
        Dim l_strTmpSBirShortTime As String
        Dim l_strTmpEBirShortTime As String
        '
        l_strTmpSBirShortTime = Format(DateTime1.Value.Month, "00") & "-" & Format(DateTime1.Value.Day, "00")
        ' Only month and day are kept, for example 5 March becomes "03-05". This lets the birthday
        ' filter ignore the year.
        l_strTmpEBirShortTime = Format(DateTime2.Value.Month, "00") & "-" & Format(DateTime2.Value.Day, "00")
        '
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '
        l_dblCount = 0
        '
        l_intTmpIdx = 0
        If ListView2.SelectedItems.Count > 0 Then
            l_intTmpIdx = ListView2.SelectedItems.Item(0).Index
        End If
        '
        ListView2.Items.Clear()
        '
        k = " AND a.RegisterTime>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Every condition here begins with AND, because it is added after "Where
        ' a.VIP_No=b.VIP_No".
        k = k & " AND a.RegisterTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '
        l_strTmpSelChainNo = Trim(ComboBox1.Text)
        If Trim(k) = "<所有>" Then
            l_strTmpSelChainNo = ""
        Else
            ' "<所有>" contains no "|", so it gives an empty code, the same as any text without a
            ' separator.
            i = InStr(l_strTmpSelChainNo, "|")
            If i > 0 Then
                l_strTmpSelChainNo = Mid(l_strTmpSelChainNo, 1, CInt(i - 1))
            Else
                l_strTmpSelChainNo = ""
            End If
        End If
        ' Unlike RefreshVipMain, an empty chain code adds no chain filter at all.
        If l_strTmpSelChainNo.Length > 0 Then
            k = k & " And b.Chain_No='" & SqlQuote(l_strTmpSelChainNo) & "'"
        End If
        '
        If Trim(ComboBox2.Text) <> "<所有>" Then
            k = k & " And b.VIP_Type='" & SqlQuote(ComboBox2.Text) & "'"
        End If
        '
        If Trim(ComboBox3.Text) <> "<所有>" Then
            k = k & " And b.VIP_State='" & SqlQuote(ComboBox3.Text) & "'"
        End If
        '
        If Trim(ComboBox4.Text) <> "<所有>" Then
            k = k & " And b.VIP_SaleMan='" & SqlQuote(ComboBox4.Text) & "'"
        End If
        '
        If Trim(TextBox1.Text) <> "" AndAlso Trim(TextBox1.Text) <> "" Then
            '
            k = k & " And (a.Sub_No='" & SqlQuote(TextBox1.Text) & "'"
            ' The search text matches an exact card number or ID number, or a substring of name,
            ' address, company, phone, spelling code, email or area.
            k = k & " Or a.Sub_Name Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.Sub_IDNo = '" & SqlQuote(TextBox1.Text) & "'"
            k = k & " Or a.Sub_Addres Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.Sub_Company Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.Sub_TelNo Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.SpellCode Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.Tack_Email Like '%" & SqlQuote(TextBox1.Text) & "%'"
            k = k & " Or a.Sub_Area Like '%" & SqlQuote(TextBox1.Text) & "%')"
        End If
        '
        If k.Length > 5 Then
            ' The two column lists hold the same columns in different orders. Rows are read by
            ' column name, so the order does not affect the display.
            If NumericUpDown1.Value <= 5000 Then
                sqlstr = "SELECT Top " & Trim(NumericUpDown1.Value.ToString) & " a.VIP_No,a.Sub_No,a.Sub_Name,"
                sqlstr = sqlstr & "a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,a.Sub_IDNo,a.Sub_Area,a.Sub_Sex,a.LastTime,"
                sqlstr = sqlstr & "a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,a.Card_Deposit,b.VIP_Type FROM VIP_Item a,VIP_Main b Where a.VIP_No=b.VIP_No " & k
            Else
                sqlstr = "SELECT a.VIP_No,a.Sub_No,a.Sub_Name,a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,"
                sqlstr = sqlstr & "a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,a.Card_Deposit,b.VIP_Type,a.Sub_Sex,a.LastTime"
                sqlstr = sqlstr & " FROM VIP_Item a,VIP_Main b Where a.VIP_No=b.VIP_No " & k
            End If
            '
            '
        Else
            '
            If NumericUpDown1.Value <= 5000 Then
                sqlstr = "SELECT Top " & Trim(NumericUpDown1.Value.ToString) & " a.VIP_No,a.Sub_No,a.Sub_Name,"
                sqlstr = sqlstr & "a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Sex,a.LastTime,"
                sqlstr = sqlstr & "a.Sub_Company,a.Sub_TelNo,a.Card_Deposit,b.VIP_Type FROM VIP_Item a"
            Else
                sqlstr = "SELECT a.VIP_No,a.Sub_No,a.Sub_Name,a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,a.Sub_Sex,a.LastTime,"
                sqlstr = sqlstr & "a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,a.Card_Deposit,b.VIP_Type FROM VIP_Item a"
            End If
        End If
        '
        If CheckBox1.Checked Then
            ' Style 120 formats the date as yyyy-mm-dd, and Right(...,5) keeps "MM-dd", so the
            ' filter compares month and day as text. With 12-20 to 01-10 the lower bound is above
            ' the upper bound, so BETWEEN matches no rows.
            sqlstr = sqlstr & " And (Right(convert(varchar(10),a.Sub_Borth,120),5)" & " Between '" & l_strTmpSBirShortTime & "' and '" & l_strTmpEBirShortTime & "')"
        End If

        If Trim(ComboBox6.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Sub_Sex='" & SqlQuote(ComboBox6.Text) & "'"
        End If

        If CheckBox2.Checked Then
            ' datediff(year) counts calendar-year boundaries crossed, so a person born 2000-12-31
            ' counts as 1 on 2001-01-01. Both bounds are inclusive and default to 15 and 50.
            sqlstr = sqlstr & " And (datediff(year,a.Sub_Borth,GetDate())>=" & Trim(ComboBox7.Text) & " And datediff(year,a.Sub_Borth,GetDate())<=" & Trim(ComboBox8.Text) & ")"
        End If

        If CheckBox3.Checked Then
            ' Keeps cards whose last use was more than NumericUpDown2 days ago. A NULL LastTime
            ' makes datediff NULL, so those cards are excluded.
            sqlstr = sqlstr & " And datediff(day,a.LastTime,GetDate())>" & Trim(NumericUpDown2.Value.ToString)
        End If

        '按序排列
        Select Case Trim(ComboBox5.Text)
            ' Only four sort choices apply to cards. The amount and points choices in ComboBox5
            ' add no ORDER BY here.
            Case "编号"
                sqlstr = sqlstr & " Order By a.VIP_No ASC,a.Sub_No Asc"
                '
            Case "名称"
                sqlstr = sqlstr & " Order By a.Sub_Name Asc"
                '
            Case "状态"
                sqlstr = sqlstr & " Order By a.Sub_State Asc"
                '
            Case "登记时间"
                sqlstr = sqlstr & " Order By a.RegisterTime Asc"
                '
        End Select
        '
        mds = GetDateSet(sqlstr, p_blnKeyFlag)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                '
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        ' Each row has 16 columns in a fixed order that must match ListView2's
                        ' headers. As in the account list, a NULL field becomes a single space.
                        l_vX = New ListViewItem()
                        '账户号
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_No")) Then
                            l_vX.Text = mds.Tables(0).Rows(j)("VIP_No").ToString
                        Else
                            l_vX.Text = " "
                        End If
                        '会员号
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_No")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_No").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '姓名
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Name")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_Name").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '状态
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_State")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_State").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '押金
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Card_Deposit")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Card_Deposit").ToString))
                            ' l_dblCount holds the running deposit total, not a row count. NULL
                            ' deposits are left out.
                            l_dblCount = l_dblCount + mds.Tables(0).Rows(j)("Card_Deposit")
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '登记日期
                        If Not IsDBNull(mds.Tables(0).Rows(j)("RegisterTime")) Then
                            l_vX.SubItems.Add(Format(mds.Tables(0).Rows(j)("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '生日
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Borth")) Then
                            l_vX.SubItems.Add(Format(mds.Tables(0).Rows(j)("Sub_Borth"), "yyyy-MM-dd"))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '证件类型
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_IDType")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_IDType").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '证件号
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_IDNo")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_IDNo").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '性别
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Sex")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_Sex").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If

                        '所属地区
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Area")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_Area").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '详细地址
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Addres")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_Addres").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '单位名称
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_Company")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_Company").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '手机号码
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Sub_TelNo")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Sub_TelNo").ToString))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '会员类型 
                        If Not IsDBNull(mds.Tables(0).Rows(j)("VIP_Type")) Then
                            l_vX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("VIP_Type")))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '消费日期
                        If Not IsDBNull(mds.Tables(0).Rows(j)("LastTime")) Then
                            l_vX.SubItems.Add(Format(mds.Tables(0).Rows(j)("LastTime"), "yyyy-MM-dd"))
                        Else
                            l_vX.SubItems.Add(" ")
                        End If
                        '
                        ListView2.Items.Add(l_vX)
                        '
                    Next j
                    '加上合计
                    l_vX = New ListViewItem()
                    ' The card count goes in column 3 and the deposit total in column 5, under the
                    ' deposit column.
                    l_vX.Text = "合计:"
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add("会员卡:" & Trim((i + 1).ToString))
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(Trim(l_dblCount.ToString))
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.SubItems.Add(" ")
                    l_vX.ForeColor = Color.Red
                    ListView2.Items.Add(l_vX)
                    '加上合计
                    '
                End If
            End If
            mds.Clear()
        End If
        '
        If ListView2.Items.Count > l_intTmpIdx Then
            ' The same index-based reselection as ListView1, so a different card can become
            ' selected after the reload.
            ListView2.Items.Item(l_intTmpIdx).Selected = True
        End If
        '
        UcWaiterFor1.CloseWaitFor()


        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' Opens the account editor in add mode with an empty account number. The list reloads only if
    ''' the editor reports a change.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim l_frmSet As New frmVipMainEdit
        l_frmSet.m_blnNewFlag = True
        l_frmSet.m_strVipNo = ""
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Call RefreshVipMain(True)
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
    End Sub

    ''' <summary>
    ''' Edits the account in the selected ListView1 row, using the account number from its first
    ''' column.
    ''' </summary>
    Private Sub ModifyVIPMain()
        '
        Dim l_frmSet As frmVipMainEdit
        '
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要编辑的会员帐户信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' The total row is skipped without a message, because it has no account behind it.
        If ListView1.SelectedItems.Item(0).Text = "合计:" Then Exit Sub
        l_frmSet = New frmVipMainEdit
        l_frmSet.m_blnNewFlag = False
        l_frmSet.m_strVipNo = Trim(ListView1.SelectedItems.Item(0).Text)
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Call RefreshVipMain(True)
            ' When the editor reports that card data changed too, ListView2 is reloaded as well,
            ' so both tabs stay in step.
            If l_frmSet.m_blnUpdateSubFlag Then
                Call RefreshVipItem(False)
            End If
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
    End Sub

    ''' <summary>
    ''' The tab index decides whether cards or accounts are edited. TabControl1_SelectedIndexChanged
    ''' uses the same test to relabel this button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '
        If TabControl1.SelectedIndex > 0 Then
            Call ModifyVipItem()
        Else
            Call ModifyVIPMain() '编辑
        End If
        '
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ModifyVIPMain() '编辑
    End Sub

    ''' <summary>
    ''' Deletes the account in the selected ListView1 row after the selection, permission and
    ''' confirmation checks below. Errors are shown to the user here, not hidden.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '
        On Error GoTo Err_
        '
        Dim l_strVipNo As String, l_strVipName As String

        If ListView1.SelectedItems.Count > 0 Then
            l_strVipNo = Trim(ListView1.SelectedItems.Item(0).Text)
            If Trim(l_strVipNo) = "合计:" Then Exit Sub
            l_strVipName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的会员账户！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If Trim(l_strVipNo) = "" Then
            MsgBox("请选择要删除的会员账户！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        '
        If Not GetUserLimits("men_bar26") Then
            ' The right is checked again at click time, in addition to RefreshUseLimit disabling
            ' Button3.
            MsgBox("没有删除会员账户的权限！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的会员账户信息吗？" & vbCr & vbCr & "一旦删除,该会员账户下的所有会员卡和账目信息将删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' The statement deletes by account number only.
        sqlstr = "Delete VIP_Main Where VIP_No='" & SqlQuote(l_strVipNo) & "'"
        '
        If RunCommSql(sqlstr, True, False) Then
            ' Both lists are reloaded and the action is logged only when RunCommSql reports
            ' success.
            Call RefreshVipMain(False)
            Call RefreshVipItem(False)
            '记录
            Call WriteUsedInform(False, "删除账户:账户号:" & Trim(l_strVipNo) & ",账户名:" & Trim(l_strVipName))
        End If
        '
        Exit Sub
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        '
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Edits the card in the selected ListView2 row. It passes the account number, the card number
    ''' from column 2 and the name from column 3.
    ''' </summary>
    Private Sub ModifyVipItem()
        Dim l_frmSet As frmVipItemEdit
        If ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要编辑的会员资料信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If ListView2.SelectedItems.Item(0).Text = "合计:" Then Exit Sub
        l_frmSet = New frmVipItemEdit
        l_frmSet.m_blnNewFlag = False '新增标志
        l_frmSet.m_strVipNo = Trim(ListView2.SelectedItems.Item(0).Text)
        ' These SubItems indexes depend on the column order built in RefreshVipItem. Reordering
        ' those columns changes what is passed here.
        l_frmSet.m_strSubVipNo = Trim(ListView2.SelectedItems.Item(0).SubItems(1).Text)
        l_frmSet.m_strVipName = Trim(ListView2.SelectedItems.Item(0).SubItems(2).Text)
        l_frmSet.m_blnCanShowVIPMain = True
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Call RefreshVipItem(True)
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        '
        Call ModifyVipItem()
        '
    End Sub

    ''' <summary>
    ''' Panel1 is visible only on the account tab. The button caption follows the same index test
    ''' that Button2_Click uses.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex > 0 Then
            Panel1.Visible = False
            Button2.Text = "编辑会员卡"
        Else
            Panel1.Visible = True
            Button2.Text = "编辑帐户"
        End If
    End Sub

    ''' <summary>
    ''' Fills the filter, sort, sex and age lists and adds the current chain entry, loading the
    ''' lookup values in one query. The Timer1 tick is the only caller shown.
    ''' </summary>
    Private Sub InitBasic()
        Dim i As Long, j As Long, l_intTmpType As Integer
        Dim l_strTmpBasic_Type As String, l_strTmpSelChainNo As String
        '
        On Error GoTo Err_
        '
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取配置参数信息,请稍后...", 0)
        '
        ComboBox2.Items.Clear()
        ' Only these three lists are cleared before filling. ComboBox5 to ComboBox8 are appended
        ' to, so each call adds their entries again.
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        '
        ComboBox2.Items.Add("<所有>")
        ' "<所有>" goes in first, so it sits at index 0 ahead of the values loaded below.
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>")
        '
        ComboBox5.Items.Add("编号")
        ' These captions must match the Case labels in both refresh routines exactly, or the
        ' choice adds no ORDER BY.
        ComboBox5.Items.Add("名称")
        ComboBox5.Items.Add("状态")
        ComboBox5.Items.Add("登记时间")
        ComboBox5.Items.Add("累计消费")
        ComboBox5.Items.Add("账户余额")
        ComboBox5.Items.Add("当前积分")

        ComboBox5.Text = "编号"

        ComboBox6.Items.Add("<所有>")
        ComboBox6.Items.Add("男")
        ComboBox6.Items.Add("女")

        ' Gives 66 age choices, 15 to 80, for both age bounds.
        For i = 15 To 80
            ComboBox7.Items.Add(Trim(i.ToString))
            ComboBox8.Items.Add(Trim(i.ToString))
        Next i


        '默认当前分店
        l_strTmpSelChainNo = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Uses the same "code|name" form that the refresh routines split at "|".
        ComboBox1.Items.Add(l_strTmpSelChainNo)

        '******读取基本配置******
        '会员类型 0; id    1;'Basic_Type'sqlstr1'Basic_No' 2;'Basic_Name'sqlstr2 3; '不用':
        sqlstr = "Select 1 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Union"
        ' UNION removes duplicate rows, so a value repeated under the same type appears only once.
        ' Each row's Basic_Type decides which list it goes to, and IdTemp and ItemNo are not read.
        sqlstr = sqlstr & " Select 3 As IdTemp,Basic_Type,Item_Value As ItemText,'' As ItemNo From Pmbasic_Inform Where Basic_Type='销售员' Or Basic_Type='会员状态'"
        mds = GetDateSet(sqlstr, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count '行数
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Basic_Type")) Then
                            l_strTmpBasic_Type = Trim(mds.Tables(0).Rows(j)("Basic_Type"))
                        Else
                            l_strTmpBasic_Type = ""
                        End If
                        ' Rows with a NULL or unknown type get an empty string and match no case,
                        ' so they are dropped.
                        Select Case l_strTmpBasic_Type
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(j)("ItemText").ToString)
                                End If
                            Case "会员状态"
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                                    ComboBox3.Items.Add(mds.Tables(0).Rows(j)("ItemText").ToString)
                                End If
                            Case "销售员"
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                                    ComboBox4.Items.Add(mds.Tables(0).Rows(j)("ItemText").ToString)
                                End If
                        End Select
                    Next j
                End If
            End If
            mds.Clear()
        End If
        '
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"

        ComboBox6.Text = "<所有>"
        ComboBox7.Text = "15"
        ComboBox8.Text = "50"

        '
        UcWaiterFor1.CloseWaitFor()
        '
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' Reloads only the visible tab, passing True as the key flag, unlike the first load from the
    ''' timer.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If TabControl1.SelectedIndex > 0 Then
            Call RefreshVipItem(True)
        Else
            Call RefreshVipMain(True)
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call ModifyVIPMain() '编辑
    End Sub

    ''' <summary>
    ''' Reads a card through frmReadCard. After a successful read, the number is put into the search
    ''' box and the visible tab is reloaded.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        '
        On Error GoTo Err_
        '
        Dim l_frmSet As New frmReadCard
        Dim l_intVipTypeId As Integer
        Dim l_blnBvipFlag As Boolean
        Dim l_strReadCardUserNo As String, l_dblReadbalance As Double
        '
        l_frmSet.m_strDefSubNo = ""
        ' Whether manual number entry is allowed, and which card type is read, come from
        ' main_ParamList.
        l_frmSet.m_blnCanInputVipNo = main_ParamList.m_DBblnCanInputVipNo
        l_frmSet.m_intCardTypeID = main_ParamList.m_DBintCardTypeID '默认读会员消费卡
        l_frmSet.m_blnMakeVipCard = False

        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Dim l_strVipNo As String, l_strVipSubNo As String
            l_strVipNo = l_frmSet.m_strReadVipNo
            l_strVipSubNo = l_frmSet.m_strReadVipSubNo
            ' The card tab searches by card number and the account tab by account number. Both
            ' searches include an exact match, but the other filters still apply, so a card
            ' outside the date range or chain will not be listed.
            If TabControl1.SelectedIndex > 0 Then
                TextBox1.Text = l_strVipSubNo
                Call RefreshVipItem(True)
            Else
                TextBox1.Text = l_strVipNo
                Call RefreshVipMain(True)
            End If
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
        '
        Exit Sub
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
        '
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same reload as Button6.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button6_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the visible tab when the sort choice changes. This is skipped while the first tick
    ''' is still setting ComboBox5.Text.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If Not m_blnIsFristRef Then
            Call Button6_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enables each control according to the user's rights. If an error is raised partway, the
    ''' controls not yet set keep their designer state.
    ''' </summary>
    Private Sub RefreshUseLimit()
        On Error GoTo Err_
        ' One right, men_bar24, controls both the add button and the quick registration button.
        If GetUserLimits("men_bar24") Then '增加会员信息
            Button1.Enabled = True
            Button10.Enabled = True
        Else
            Button1.Enabled = False
            Button10.Enabled = False
        End If
        '
        If GetUserLimits("men_bar26") Then '删除
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If

        '批量维护
        If GetUserLimits("men_bar141") Then '批量设置会员信息
            Button9.Enabled = True
        Else
            Button9.Enabled = False
        End If

        '会员消费帐目
        If GetUserLimits("men_bar72") Then
            会员本地消费帐目明细表ToolStripMenuItem.Enabled = True
        Else
            会员本地消费帐目明细表ToolStripMenuItem.Enabled = False
        End If

        '会员往来账目
        If GetUserLimits("men_bar73") Then
            会员本地往来账目明细表ToolStripMenuItem.Enabled = True
        Else
            会员本地往来账目明细表ToolStripMenuItem.Enabled = False
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the batch settings form, and reloads only the account list if it reports a change.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        '
        On Error GoTo Err_
        Dim l_frmSet As New frmVIPAllSet
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Call RefreshVipMain(True)
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' On the account tab this passes the account number from the first column. On the card tab it
    ''' passes the card number from column 2. A blank value opens nothing.
    ''' </summary>
    Private Sub 会员本地消费帐目明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员本地消费帐目明细表ToolStripMenuItem.Click

        '
        On Error GoTo Err_
        '
        Dim l_frm As Form
        Dim l_strVipNo As String
        '
        l_strVipNo = ""
        If TabControl1.SelectedIndex = 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                l_strVipNo = ListView1.SelectedItems.Item(0).Text
            End If
        Else
            If ListView2.SelectedItems.Count > 0 Then
                l_strVipNo = ListView2.SelectedItems.Item(0).SubItems(1).Text
            End If
        End If
        '
        If Trim(l_strVipNo) = "" Then Exit Sub
        ' If a consumption report is already open among frmMain's MDI children, it is brought
        ' forward and maximized, and the number picked here is not passed to it.
        For Each l_frm In frmMain.MdiChildren
            If TypeOf l_frm Is frmReportConsume Then
                l_frm.Activate()
                l_frm.WindowState = FormWindowState.Maximized
                '还原窗体
                Exit Sub
            End If
        Next
        '
        l_frm = New frmReportConsume(l_strVipNo)
        ' The new report becomes an MDI child of frmMain, and is maximized after Show.
        l_frm.MdiParent = frmMain
        l_frm.Show()
        l_frm.WindowState = FormWindowState.Maximized
        '
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works the same way as the consumption report item, but opens or reactivates
    ''' frmReportConsumeDubt.
    ''' </summary>
    Private Sub 会员本地往来账目明细表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员本地往来账目明细表ToolStripMenuItem.Click
        '
        On Error GoTo Err_
        '
        Dim l_frm As Form
        Dim l_strVipNo As String
        '
        l_strVipNo = ""
        If TabControl1.SelectedIndex = 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                l_strVipNo = ListView1.SelectedItems.Item(0).Text
            End If
        Else
            If ListView2.SelectedItems.Count > 0 Then
                l_strVipNo = ListView2.SelectedItems.Item(0).SubItems(1).Text
            End If
        End If
        '
        If Trim(l_strVipNo) = "" Then Exit Sub
        For Each l_frm In frmMain.MdiChildren
            If TypeOf l_frm Is frmReportConsumeDubt Then
                l_frm.Activate()
                l_frm.WindowState = FormWindowState.Maximized
                '还原窗体
                Exit Sub
            End If
        Next
        '
        l_frm = New frmReportConsumeDubt(l_strVipNo)
        l_frm.MdiParent = frmMain
        l_frm.Show()
        l_frm.WindowState = FormWindowState.Maximized
        '
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Only enables the birthday pickers. RefreshVipItem applies the birthday filter based on
    ''' CheckBox1.Checked, not on whether the pickers are enabled.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo Err_
        If CheckBox1.Checked Then
            DateTime1.Enabled = True
            DateTime2.Enabled = True
        Else
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        End If
        Exit Sub
Err_:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Enables the two age lists, whose text RefreshVipItem uses only while CheckBox2 is checked.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        On Error GoTo Err_
        If CheckBox2.Checked Then
            ComboBox7.Enabled = True
            ComboBox8.Enabled = True
        Else
            ComboBox7.Enabled = False
            ComboBox8.Enabled = False
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enables the days-since-last-use input, which RefreshVipItem uses only while CheckBox3 is
    ''' checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        On Error GoTo Err_
        If CheckBox3.Checked Then
            NumericUpDown2.Enabled = True
        Else
            NumericUpDown2.Enabled = False
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '
    '*******************************
    '高速登记会员
    '****************************** 
    '
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        '
        On Error GoTo Err_
        '
        Dim l_frmSet As frmVIPNewEdit
        '
        l_frmSet = New frmVIPNewEdit
        ' Opens frmVIPNewEdit in new mode with m_strBListNo set to "0". The account list reloads
        ' only when the form reports a change.
        l_frmSet.m_blnIsNewFlag = True
        l_frmSet.m_strBListNo = "0"
        '
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag Then
            Call RefreshVipMain(True)
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
        '
        Exit Sub
Err_:
        Err.Clear()
        '
    End Sub

End Class
