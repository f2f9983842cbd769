''' <summary>
''' Builds a ranking of up to 100 member cards by spending over a date range, filtered by home
''' store, spending store and member type. Load sets the range to today, enables the home-store box
''' from two chain flags, then calls InitBasic to fill the store, member-type and sort boxes from
''' one query; with a local data source it refreshes at once, otherwise it waits for Button1.
''' RefreshReport turns the control texts into a parameterised query through GetDateSet and fills
''' ListView1 with ranked rows and a red totals row. ButChain picks the spending store and
''' refreshes, Button2 prints the list, and Escape or Button3 closes the form.
''' </summary>
Public Class frmReportConsumeChainOrderA

    Private Sub frmReportConsumeChainOrderA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.DateTimePicker1.Value = Today()
        ' 23.9999 hours is 86399.64 seconds, so the end picker lands at about 23:59:59.6 of the
        ' same day and the range covers the whole day.
        Me.DateTimePicker2.Value = Me.DateTimePicker1.Value.AddHours(23.9999)

        ' The home-store box is usable only when both chain flags are set; otherwise it stays on
        ' the current store.
        If main_ParamList.m_blnIsAllChain = True And main_ParamList.m_blnReportCanSelChain = True Then
            Me.ComboBox1.Enabled = True
        Else
            Me.ComboBox1.Enabled = False
        End If
        ' InitBasic reads ComboBox1.Enabled to decide whether to query the store list, so the
        ' Enabled flag must be set before this call.
        Call InitBasic()
        '控制数据源来源途径标识标识 0:本地库 1:远程数据源
        If main_ParamList.m_intDataSourceType = 0 Then
            '如果是本地数据库，不管操作人是谁，都只能显示本地数据源分店的相关数据
            Call RefreshReport()
        End If

    End Sub
    ''' <summary>
    ''' Margins are fixed pixel offsets from the form size, so GroupBox2 and the list grow and
    ''' shrink with the window while GroupBox1 keeps its height.
    ''' </summary>
    Private Sub ReSizeForm()
        '改变窗口体大小
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportConsumeTypeList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        Dim mrowCount As Long
        Dim m_lngLoop As Long
        Dim strIN As String
        Dim strBasic As String
        ' Any error jumps to L0, which closes the wait screen and drops the error; the boxes keep
        ' whatever items were added before the failure.
        On Error GoTo L0
        '显示等待画面
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        Me.ComboBox3.Items.Clear()

        Me.ComboBox3.Items.Add("消费总额")
        Me.ComboBox3.Items.Add("卡消费额")
        Me.ComboBox3.Items.Add("现金消费")
        Me.ComboBox3.Items.Add("其他消费")

        '本店编号要放在第一位
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        strIN = Trim(main_ParamList.m_strSelChainNo) _
        & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Store entries use the form "number|name"; RefreshReport keeps only the text before the
        ' first "|" as the filter value.
        Me.ComboBox1.Items.Add(strIN)

        sqlstr = ""
        ' The store half of the UNION is added only when the home-store box is usable, and
        ' Chain_No<>? leaves out the current store because it was added above. The parameter array
        ' on the GetDateSet call holds one value or none to match.
        If Me.ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo" _
            + " From Chain_Infor"
            sqlstr = sqlstr + " Where Chain_No<>? UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo" _
            + " From VIP_Type"
        ' IdTemp 1 marks store rows and 2 marks member-type rows, so stores come first; order
        ' within each half is left to the database.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, If(Me.ComboBox1.Enabled, New Object() {Trim(main_ParamList.m_strSelChainNo)}, New Object() {}), True)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mrowCount = mds.Tables(0).Rows.Count
                If mrowCount > 0 Then
                    mrowCount = mrowCount - 1
                    For m_lngLoop = 0 To mrowCount
                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Basic_Type")) = False Then
                            strBasic = Trim(mds.Tables(0).Rows(m_lngLoop).Item("Basic_Type"))
                        Else
                            strBasic = ""
                        End If
                        ' The literal Basic_Type text is the only thing telling the two UNION
                        ' halves apart, so it must match the strings written into the query above.
                        Select Case strBasic
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo")) = False Then
                                    strIN = Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo").ToString)
                                Else
                                    strIN = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemText")) = False Then
                                    strIN = strIN & "|" & Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemText").ToString)
                                Else
                                    strIN = strIN & "|"
                                End If
                                Me.ComboBox1.Items.Add(strIN)
                            Case "会员类型"
                                If Not (IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemText"))) Then
                                    Me.ComboBox2.Items.Add(mds.Tables(0).Rows(m_lngLoop).Item("ItemText").ToString())
                                End If
                            Case Else
                        End Select
                    Next m_lngLoop
                End If
            End If
            mds.Clear()
        End If
        strIN = Trim(main_ParamList.m_strSelChainNo) _
        & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting Text shows the current store even when the box is disabled, so a disabled box
        ' always filters on the current store.
        Me.ComboBox1.Text = strIN
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "消费总额"
        '关闭等待画面
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        '关闭等待画面
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        Dim mrowCount As Long
        Dim m_lngLoop As Long
        Dim m_lvxLvx As System.Windows.Forms.ListViewItem
        Dim m_lngLastRow As Long
        Dim m_sngSumHkXf As Double
        Dim m_sngSumZjXf As Double
        Dim m_sngSumQtXf As Double
        Dim m_sngSumHysf As Double
        Dim m_intSelectIndex As Integer
        Dim strFieldsHead As String
        Dim strChain As String
        Dim strOrderBy As String
        Dim objValues As New ArrayList
        On Error GoTo L0

        m_lngLastRow = 0
        m_sngSumHysf = 0
        m_sngSumZjXf = 0
        m_sngSumQtXf = 0
        m_sngSumHkXf = 0

        '显示等待画面
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is kept so the same position can be reselected after the list is
        ' rebuilt; with no selection it defaults to 0.
        m_intSelectIndex = 0
        If (Me.ListView1.SelectedItems.Count > 0) Then
            m_intSelectIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' "<所有>" passes through unchanged and means no filter; "A01|Main" becomes "A01"; text with
        ' no "|" becomes "", which still adds a filter on an empty home-store number below.
        strFieldsHead = Trim(Me.ComboBox1.Text)
        If strFieldsHead <> "<所有>" Then
            m_lngLoop = InStr(strFieldsHead, "|")
            If Not (m_lngLoop <= 0) Then
                strFieldsHead = Mid(strFieldsHead, 1, m_lngLoop - 1)
            Else
                strFieldsHead = ""
            End If
        End If

        '消费分店
        strChain = Trim(Me.TextChain.Text)
        If strChain <> "<所有>" Then
            m_lngLoop = InStr(strChain, "|")
            If Not (m_lngLoop <= 0) Then
                strChain = Mid(strChain, 1, m_lngLoop - 1)
            Else
                strChain = ""
            End If
        End If

        '本地会员(归属地)在各分店(发生地)的消费按会员汇总排名,取前100名
        sqlstr = "Select TOP 100 b.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,d.Sub_Name,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr = sqlstr + "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal,Sum(a.Score_Val + a.Score_Cash + a.Score_Other) As SumTotle"
        sqlstr = sqlstr + " From VIP_Consume_List a, VIP_Main b,Chain_Infor c,VIP_Item d"
        sqlstr = sqlstr + " Where(a.VIP_No = b.VIP_No And b.Chain_No = c.Chain_No And a.Sub_No = d.Sub_No)"
        sqlstr = sqlstr + " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0) "
        ' Parameters are positional, so objValues must be filled in the same order as the ? marks:
        ' start date, end date, then home store, spending store and member type as each filter is
        ' added.
        sqlstr = sqlstr + " And a.Trade_Date>=? And a.Trade_Date<=?"
        objValues.Add(Me.DateTimePicker1.Value)
        objValues.Add(Me.DateTimePicker2.Value)

        '归属地
        If Trim(strFieldsHead) <> "<所有>" Then
            sqlstr = sqlstr + " And b.Chain_No=?"
            objValues.Add(Trim(strFieldsHead))
        End If

        '发生地
        If Trim(strChain) <> "<所有>" Then
            sqlstr = sqlstr + " And a.Chain_No=?"
            objValues.Add(Trim(strChain))
        End If

        ' The member-type filter is skipped for "<所有>" and for an empty box.
        If (Trim(Me.ComboBox2.Text) <> "<所有>") And (Trim(Me.ComboBox2.Text) <> "") Then
            sqlstr = sqlstr + " And b.VIP_Type=?"
            objValues.Add(Trim(Me.ComboBox2.Text))
        End If

        sqlstr = sqlstr + " Group By b.Chain_No,c.Chain_Name,a.VIP_No,a.Sub_No,b.VIP_Type,d.Sub_Name"

        ' Any other sort text adds no ORDER BY, so TOP 100 then returns whichever 100 rows the
        ' database gives first.
        strOrderBy = Trim(Me.ComboBox3.Text)
        Select Case strOrderBy
            Case "消费总额"
                sqlstr = sqlstr + " Order By SumTotle DESC"
            Case "卡消费额"
                sqlstr = sqlstr + " Order By SumVIPVal DESC"
            Case "现金消费"
                sqlstr = sqlstr + " Order By SumCashVal DESC"
            Case "其他消费"
                sqlstr = sqlstr + " Order By SumOtherVal DESC"
            Case Else
        End Select

        mds = GetDateSet(sqlstr, objValues.ToArray(), True)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mrowCount = mds.Tables(0).Rows.Count
                If mrowCount > 0 Then
                    mrowCount = mrowCount - 1
                    For m_lngLoop = 0 To mrowCount
                        m_lvxLvx = New System.Windows.Forms.ListViewItem
                        ' Rank numbers are 1-based and follow the query's sort order.
                        m_lvxLvx.Text = Trim((m_lngLoop + 1).ToString)
                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Chain_No")) = False Then
                            strFieldsHead = mds.Tables(0).Rows(m_lngLoop).Item("Chain_No").ToString
                        Else
                            ' A single space stands in for a missing value so each row keeps the
                            ' full column count.
                            strFieldsHead = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Chain_Name")) = False Then
                            strFieldsHead = strFieldsHead & "|" & _
                            mds.Tables(0).Rows(m_lngLoop).Item("Chain_Name").ToString
                        Else
                            strFieldsHead = strFieldsHead & "|"
                        End If
                        ' SubItems must follow the designer's column order: home store, account,
                        ' member number, name, type, total, card, cash, other, spending store.
                        m_lvxLvx.SubItems.Add(strFieldsHead)

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("VIP_No")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("VIP_No").ToString))
                        Else
                            m_lvxLvx.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Sub_No")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("Sub_No").ToString))
                        Else
                            m_lvxLvx.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Sub_Name")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("Sub_Name").ToString))
                        Else
                            m_lvxLvx.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("VIP_Type")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("VIP_Type").ToString))
                        Else
                            m_lvxLvx.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumTotle")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("SumTotle").ToString))
                            ' The four running totals are named differently from the columns they
                            ' sum, but the totals row writes them in this same order (total, card,
                            ' cash, other), so each sum lands under its column. A null sum shows
                            ' "0" and adds nothing.
                            m_sngSumHkXf = m_sngSumHkXf + mds.Tables(0).Rows(m_lngLoop).Item("SumTotle")
                        Else
                            m_lvxLvx.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumVIPVal")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("SumVIPVal").ToString))
                            m_sngSumZjXf = m_sngSumZjXf + mds.Tables(0).Rows(m_lngLoop).Item("SumVIPVal")
                        Else
                            m_lvxLvx.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumCashVal")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("SumCashVal").ToString))
                            m_sngSumHysf = m_sngSumHysf + mds.Tables(0).Rows(m_lngLoop).Item("SumCashVal")
                        Else
                            m_lvxLvx.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumOtherVal")) = False Then
                            m_lvxLvx.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("SumOtherVal").ToString))
                            m_sngSumQtXf = m_sngSumQtXf + mds.Tables(0).Rows(m_lngLoop).Item("SumOtherVal")
                        Else
                            m_lvxLvx.SubItems.Add("0")
                        End If

                        '消费地:按会员汇总,显示所选的发生地
                        m_lvxLvx.SubItems.Add(Trim(Me.TextChain.Text))

                        Me.ListView1.Items.Add(m_lvxLvx)

                    Next m_lngLoop
                    ' The totals row is added only when the query returned at least one row; it
                    ' has blanks for the five text columns, the four sums, and a blank
                    ' spending-store cell, and is marked by Tag "0" and red text.
                    m_lvxLvx = New System.Windows.Forms.ListViewItem
                    m_lvxLvx.Text = " "
                    m_lvxLvx.SubItems.Add("合计:")
                    m_lvxLvx.SubItems.Add(" ")
                    m_lvxLvx.SubItems.Add(" ")
                    m_lvxLvx.SubItems.Add(" ")
                    m_lvxLvx.SubItems.Add(" ")
                    m_lvxLvx.SubItems.Add(Trim(m_sngSumHkXf.ToString))
                    m_lvxLvx.SubItems.Add(Trim(m_sngSumZjXf.ToString))
                    m_lvxLvx.SubItems.Add(Trim(m_sngSumHysf.ToString))
                    m_lvxLvx.SubItems.Add(Trim(m_sngSumQtXf.ToString))
                    m_lvxLvx.SubItems.Add(" ")
                    m_lvxLvx.Tag = "0"
                    m_lvxLvx.ForeColor = System.Drawing.Color.Red
                    Me.ListView1.Items.Add(m_lvxLvx)
                End If
            End If
            mds.Clear()
        End If
        ' The earlier position is reselected only if the new list is long enough; otherwise
        ' nothing is selected.
        If Me.ListView1.Items.Count > m_intSelectIndex Then
            Me.ListView1.Items(m_intSelectIndex).Selected = True
        End If

        '关闭等待画面
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' After an error the list may hold part of the rows and no totals row.
L0:
        '关闭等待画面
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The subtitle is built from the current control texts, so filters changed since the last
    ''' refresh are printed even though the list shows the older results.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmLvxP As New frmListViewPrintSet

        frmLvxP.m_objListView = Me.ListView1
        frmLvxP.m_strReportTitle = "本地会员消费排名"
        frmLvxP.m_strReportSubTitle = "营业时间:" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
        "至" & Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
        ",  会员类型:" & Trim(Me.ComboBox2.Text) & _
        ",  归属分店:" & Trim(Me.ComboBox1.Text) & ",  消费分店:" & Trim(Me.TextChain.Text)
        frmLvxP.ShowDialog()
        frmLvxP.Dispose()
        frmLvxP = Nothing
    End Sub

    Private Sub frmReportConsumeChainOrderA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        Dim frmLvxS As frmChainListSel
        On Error GoTo L0

        frmLvxS = New frmChainListSel
        frmLvxS.m_blnIsChainSel = True
        'True:可以选择全部分店或者空分店号,流,不是可以是所有分店. False:只能是分店
        frmLvxS.m_blnCanSelClear = True
        ' Tag holds only the store number, or "" for all stores, and is handed to the picker as
        ' its preselection.
        frmLvxS.m_strSelChainNo = Trim(TextChain.Tag)
        frmLvxS.ShowDialog()

        ' When the picker reports no update the filter and the list stay as they were, with no
        ' refresh.
        If frmLvxS.m_blnUpdateFlag = True Then
            ' An empty selection from the picker means all spending stores.
            If Trim(frmLvxS.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmLvxS.m_strSelChainNo) & "|" & Trim(frmLvxS.m_strSelChainName)
                TextChain.Tag = Trim(frmLvxS.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        frmLvxS.Dispose()
        frmLvxS = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
