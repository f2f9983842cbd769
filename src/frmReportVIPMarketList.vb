''' <summary>
''' Shows the per-member commission detail for one commission batch, whose number the caller must
''' put in m_strBListNo before the form loads. On load, InitBasic fills the member-type filter,
''' GetVIPMarketMain reads the batch header into the private fields and sets the payout button, and
''' RefreshReport queries the detail rows and fills ListView1 plus a totals row. Button4 runs a
''' stored procedure that pays the batch out, then reloads the header and the detail and raises
''' m_blnUpdateFlag for the caller. Every query reuses the same sqlstr and mds variables, so each
''' method finishes with its results before the next one runs. Errors are caught and cleared, so a
''' failed query leaves defaults or an empty list instead of raising.
''' </summary>
Public Class frmReportVIPMarketList
    ''
    ''打印控制参数：
    ''
    Public m_strBListNo As String   ''提成批号
    ''' <summary>
    ''' Set to True only after the payout procedure succeeds in Button4_Click. The form never reads
    ''' it itself, so it stays False unless a payout happened while the form was open.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' The start and end times default to the same current time when the header row or its date
    ''' columns are missing, so the labels then show a zero-length period.
    ''' </summary>
    Private m_datStartTime As DateTime
    Private m_datEndTime As DateTime
    ''' <summary>
    ''' The chain number, name and remarks are reset to empty strings by GetVIPMarketMain before
    ''' each header query, so they are never Nothing once it has run.
    ''' </summary>
    Private m_strChainNo As String
    Private m_strChainName As String
    Private m_strRemarks As String

    Private Sub frmReportVIPMarketList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.Text = "会员分销提成明细表"
        ' InitBasic must run before RefreshReport, because RefreshReport filters on
        ' ComboBox2.Text, and InitBasic sets that to the "all" entry.
        Call InitBasic()
        ' The header is loaded before the labels below are built, since they read the fields it
        ' fills.
        Call GetVIPMarketMain()
        Call RefreshReport()
        Me.Label1.Text = "营业分店：" & Me.m_strChainNo + "|" + Me.m_strChainName
        Me.Label2.Text = "有效时间：" & Me.m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") + " 至 " & Me.m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
        ' Remarks are shown only when longer than two characters, so a two-character remark such
        ' as "OK" leaves the label blank.
        If Me.m_strRemarks.Length > 2 Then
            Me.Label3.Text = "备注：" & Me.m_strRemarks
        Else
            Me.Label3.Text = ""
        End If
    End Sub
    '
    '过程:重新设置主Form窗体的大小
    '
    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR
        ''
        Me.GroupBox1.Width = Me.Width - 7
        Me.GroupBox2.Width = Me.GroupBox1.Width
        ' The height is measured from GroupBox2.Top, so everything above the second group box
        ' keeps its size while the list grows or shrinks.
        Me.GroupBox2.Height = Me.Height - Me.GroupBox2.Top - 27
        ''
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10

        Exit Sub
' Any error during resizing is discarded, so a resize event never raises.
PROC_ERR:
        Err().Clear()
    End Sub
    Private Sub GetVIPMarketMain()
        On Error GoTo PROC_ERR
        ' Defaults are reset first because this runs again after a payout; a missing row or a null
        ' column must not keep values from the previous call.
        Me.m_datStartTime = Now()
        Me.m_datEndTime = m_datStartTime
        Me.m_strChainNo = ""
        Me.m_strChainName = ""
        Me.m_strRemarks = ""
        Me.Label6.Text = "返款时间："
        ' The payout button starts enabled and is disabled only when the header's SendFlag is
        ' greater than zero.
        Me.Button4.Enabled = True
        ' The batch number is inserted without quotes, so m_strBListNo must be numeric text.
        ' Otherwise the query fails, the error handler clears the error, and the defaults above
        ' stay in place.
        sqlstr = "SELECT Chain_No,Chain_Name,StartDay,EndDay,Remarks,SendFlag,SendTime FROM VIP_Market_Report WHERE ListNo=" & Me.m_strBListNo
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first returned row is used as the batch header; any further rows are
                ' ignored.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        Me.m_strChainNo = mds.Tables(0).Rows(0).Item("Chain_No")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        Me.m_strChainName = mds.Tables(0).Rows(0).Item("Chain_Name")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartDay")) Then
                        Me.m_datStartTime = mds.Tables(0).Rows(0).Item("StartDay")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndDay")) Then
                        Me.m_datEndTime = mds.Tables(0).Rows(0).Item("EndDay")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        Me.m_strRemarks = mds.Tables(0).Rows(0).Item("Remarks")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SendFlag")) Then
                        ' A SendFlag above zero marks a batch that has already been paid out.
                        ' Disabling the button stops the irreversible payout in Button4_Click from
                        ' being offered again.
                        If mds.Tables(0).Rows(0).Item("SendFlag") > 0 Then
                            Me.Button4.Enabled = False
                        End If
                    End If
                    ' When SendTime is null, Label6 keeps only the bare prefix set above.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SendTime")) Then
                        Dim datSend As DateTime
                        datSend = mds.Tables(0).Rows(0).Item("SendTime")
                        Me.Label6.Text = "返款时间：" & datSend.ToString("yyyy-MM-dd HH:mm:ss")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
PROC_ERR:
        ' On error the fields keep whatever was assigned before the failure. The form then shows
        ' partial header data without a message.
        Err().Clear()
    End Sub

    Private Sub frmReportVIPMarketList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo PROC_ERR
        ' The wait indicator is closed on both the normal path and the error path, so a failed
        ' query does not leave it showing.
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Me.ComboBox2.Items.Clear()
        ' The "<所有>" ("all") entry is added first as the no-filter choice. RefreshReport compares
        ' the combo text against exactly this string.
        Me.ComboBox2.Items.Add("<所有>")
        ' The query returns two constant columns alongside Type_Name, but only ItemText is read.
        ' Null type names are skipped.
        sqlstr = "Select '会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim m, n As Long
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    ' The row count is turned into the last index. For example, 3 types give m =
                    ' 0, 1, 2.
                    n = n - 1
                    For m = 0 To n
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("ItemText")) Then
                            Me.ComboBox2.Items.Add(mds.Tables(0).Rows(m).Item("ItemText").ToString)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selecting the "all" entry makes the first refresh unfiltered.
        Me.ComboBox2.Text = "<所有>"
        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
PROC_ERR:
        Me.UcWaiterFor1.CloseWaitFor()
        Err().Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo PROC_ERR
        Dim m As Integer
        Dim n As Integer
        Dim p As Long
        Dim dblVal As Double
        Dim intVipCountT_A As Long  ''合计：1级会员人数统计
        Dim intVipCountT_B As Long  ''合计：2级会员人数统计
        Dim intVipCountT_C As Long  ''合计：3级会员人数统计
        Dim intRoomDaysT_A As Long  ''合计：1级日租统计
        Dim intRoomTimesT_A As Long ''合计：1级钟点统计
        Dim intRoomDaysT_B As Long  ''合计：2级日租统计
        Dim intRoomTimesT_B As Long ''合计：2级钟点统计
        Dim intRoomDaysT_C As Long  ''合计：3级日租统计
        Dim intRoomTimesT_C As Long ''合计：3级钟点统计
        Dim dblScoreValT_A As Double  ''合计：1级房费消费统计
        Dim dblScoreValT_B As Double  ''合计：2级房费消费统计
        Dim dblScoreValT_C As Double  ''合计：3级房费消费统计
        Dim dblScoreValT_VA As Double ''合计：1级实售消费统计
        Dim dblScoreValT_VB As Double ''合计：2级实售消费统计
        Dim dblScoreValT_VC As Double ''合计：3级实售消费统计
        Dim dblRetValT_A As Double  ''合计：1级提成统计
        Dim dblRetValT_B As Double  ''合计：2级提成统计
        Dim dblRetValT_C As Double  ''合计：3级提成统计
        Dim itemx As ListViewItem

        Dim sngRetVal As Double
        Dim strVipReturnFlag As String
        intVipCountT_A = 0
        intVipCountT_B = 0
        intVipCountT_C = 0
        dblScoreValT_A = 0
        dblScoreValT_B = 0
        dblScoreValT_C = 0
        intRoomDaysT_A = 0
        intRoomDaysT_B = 0
        intRoomDaysT_C = 0
        intRoomTimesT_A = 0
        intRoomTimesT_B = 0
        intRoomTimesT_C = 0
        dblScoreValT_VA = 0
        dblScoreValT_VB = 0
        dblScoreValT_VC = 0
        dblRetValT_A = 0
        dblRetValT_B = 0
        dblRetValT_C = 0

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected index is remembered so the same row can be selected again after the list is
        ' rebuilt. With no selection it defaults to 0, the first row.
        n = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            n = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' As in the header query, the batch number is inserted unquoted and must be numeric text.
        sqlstr = "SELECT * FROM VIP_Market_ReportList WHERE BListNo=" & Trim(Me.m_strBListNo)
        ' The type filter is added only when a specific type is chosen. Apostrophes are doubled so
        ' a type name containing ' stays inside the SQL string literal.
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND VIP_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text).Length > 0 Then
            ' The search text must equal one of the sub-member number, name or phone exactly. It
            ' is an equality match, not a partial one.
            sqlstr = sqlstr & " AND (Sub_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "' OR Sub_Name ='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "' OR Sub_TelNo='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "')"
        End If
        sqlstr = sqlstr & " ORDER BY Sub_No ASC"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                p = mds.Tables(0).Rows.Count
                If p > 0 Then
                    p = p - 1
                    ' Each field below adds exactly one sub-item, using " " for nulls, so the
                    ' column positions are fixed. Position 0 is the number; 1–3 are name, type and
                    ' phone; 4–6 are level 1–3 counts; 7–10, 11–14 and 15–18 are the level 1, 2
                    ' and 3 room fee, day rent, hourly and sale figures; 19–21 are level 1–3
                    ' commission; 22 is the row commission total; 23 is the payout mark.
                    For q As Long = 0 To p
                        itemx = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("Sub_No")) Then
                            itemx.Text = mds.Tables(0).Rows(q).Item("Sub_No")
                        Else
                            itemx.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("Sub_Name")) Then
                            itemx.SubItems.Add(Trim(mds.Tables(0).Rows(q).Item("Sub_Name")))
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("VIP_Type")) Then
                            itemx.SubItems.Add(Trim(mds.Tables(0).Rows(q).Item("VIP_Type")))
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("Sub_TelNo")) Then
                            itemx.SubItems.Add(Trim(mds.Tables(0).Rows(q).Item("Sub_TelNo")))
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("VIPCountA")) Then
                            ' The column value converts into the Integer m, but the totals are
                            ' Long. A null value adds nothing to the total and shows as blank
                            ' rather than 0.
                            m = mds.Tables(0).Rows(q).Item("VIPCountA")
                            intVipCountT_A = intVipCountT_A + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("VIPCountB")) Then
                            m = mds.Tables(0).Rows(q).Item("VIPCountB")
                            intVipCountT_B = intVipCountT_B + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("VIPCountC")) Then
                            m = mds.Tables(0).Rows(q).Item("VIPCountC")
                            intVipCountT_C = intVipCountT_C + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        ''
                        itemx.SubItems(4).BackColor = Color.Linen
                        itemx.SubItems(5).BackColor = Color.Linen
                        itemx.SubItems(6).BackColor = Color.Linen
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValA")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValA")
                            dblScoreValT_A = dblScoreValT_A + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomDaysA")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomDaysA")
                            intRoomDaysT_A = intRoomDaysT_A + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomTimesA")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomTimesA")
                            intRoomTimesT_A = intRoomTimesT_A + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValVA")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValVA")
                            dblScoreValT_VA = dblScoreValT_VA + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        ' These indices assume the four level-1 sub-items were just added, giving
                        ' 11 sub-items in all. Changing the order of the Add calls would shift the
                        ' colours onto the wrong columns.
                        itemx.SubItems(7).BackColor = Color.AntiqueWhite
                        itemx.SubItems(8).BackColor = Color.AntiqueWhite
                        itemx.SubItems(9).BackColor = Color.AntiqueWhite
                        itemx.SubItems(10).BackColor = Color.AntiqueWhite

                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValB")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValB")
                            dblScoreValT_B = dblScoreValT_B + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomDaysB")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomDaysB")
                            intRoomDaysT_B = intRoomDaysT_B + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomTimesB")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomTimesB")
                            intRoomTimesT_B = intRoomTimesT_B + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValVB")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValVB")
                            dblScoreValT_VB = dblScoreValT_VB + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        itemx.SubItems(11).BackColor = Color.PowderBlue
                        itemx.SubItems(12).BackColor = Color.PowderBlue
                        itemx.SubItems(13).BackColor = Color.PowderBlue
                        itemx.SubItems(14).BackColor = Color.PowderBlue

                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValC")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValC")
                            dblScoreValT_C = dblScoreValT_C + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomDaysC")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomDaysC")
                            intRoomDaysT_C = intRoomDaysT_C + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RoomTimesC")) Then
                            m = mds.Tables(0).Rows(q).Item("RoomTimesC")
                            intRoomTimesT_C = intRoomTimesT_C + m
                            itemx.SubItems.Add(m.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("ScoreValVC")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("ScoreValVC")
                            dblScoreValT_VC = dblScoreValT_VC + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        ' The row's commission total starts at zero and sums only the non-null
                        ' level commissions. For example, 12.5, null and 3 give 15.5. This per-row
                        ' total is not rounded.
                        sngRetVal = 0
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RetValA")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("RetValA")
                            sngRetVal = sngRetVal + dblVal
                            dblRetValT_A = dblRetValT_A + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RetValB")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("RetValB")
                            sngRetVal = sngRetVal + dblVal
                            dblRetValT_B = dblRetValT_B + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("RetValC")) Then
                            dblVal = mds.Tables(0).Rows(q).Item("RetValC")
                            sngRetVal = sngRetVal + dblVal
                            dblRetValT_C = dblRetValT_C + dblVal
                            itemx.SubItems.Add(dblVal.ToString)
                        Else
                            itemx.SubItems.Add(" ")
                        End If
                        ' The three commission cells are at positions 19–21 and the row total at
                        ' 22, matching the order of the Add calls above.
                        itemx.SubItems(19).BackColor = Color.Linen
                        itemx.SubItems(20).BackColor = Color.Linen
                        itemx.SubItems(21).BackColor = Color.Linen
                        itemx.SubItems.Add(Trim(sngRetVal.ToString))
                        itemx.SubItems(22).BackColor = Color.PowderBlue
                        ''
                        strVipReturnFlag = " "
                        If Not IsDBNull(mds.Tables(0).Rows(q).Item("SendFlag")) Then
                            If mds.Tables(0).Rows(q).Item("SendFlag") > 0 Then
                                strVipReturnFlag = "返款"
                            End If
                        End If
                        itemx.SubItems.Add(strVipReturnFlag)
                        itemx.UseItemStyleForSubItems = False
                        Me.ListView1.Items.Add(itemx)
                    Next
                    ''
                    itemx = New ListViewItem
                    itemx.Text = "合计:"
                    itemx.SubItems.Add(" ")
                    itemx.SubItems.Add(" ")
                    itemx.SubItems.Add(" ")
                    itemx.SubItems.Add(Trim(intVipCountT_A.ToString))
                    itemx.SubItems.Add(Trim(intVipCountT_B.ToString))
                    itemx.SubItems.Add(Trim(intVipCountT_C.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_A.ToString))
                    itemx.SubItems.Add(Trim(intRoomDaysT_A.ToString))
                    itemx.SubItems.Add(Trim(intRoomTimesT_A.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_VA.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_B.ToString))
                    itemx.SubItems.Add(Trim(intRoomDaysT_B.ToString))
                    itemx.SubItems.Add(Trim(intRoomTimesT_B.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_VB.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_C.ToString))
                    itemx.SubItems.Add(Trim(intRoomDaysT_C.ToString))
                    itemx.SubItems.Add(Trim(intRoomTimesT_C.ToString))
                    itemx.SubItems.Add(Trim(dblScoreValT_VC.ToString))
                    itemx.SubItems.Add(Trim(dblRetValT_A.ToString))
                    itemx.SubItems.Add(Trim(dblRetValT_B.ToString))
                    itemx.SubItems.Add(Trim(dblRetValT_C.ToString))
                    ' Only the grand commission total is rounded, to one decimal. For example,
                    ' level totals 10.26 and 5.1 with C = 0 give 15.36, shown as 15.4, while the
                    ' level totals themselves are shown unrounded.
                    itemx.SubItems.Add(Trim(Math.Round(dblRetValT_A + dblRetValT_B + dblRetValT_C, 1).ToString))
                    itemx.SubItems.Add(" ")
                    itemx.BackColor = Color.Linen
                    ' Here the item style is used for every cell, so the whole totals row takes
                    ' the Linen background.
                    itemx.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(itemx)

                End If
            End If
            mds.Clear()
        End If

        ' The old selection is restored only if that index still exists. If a filter shrinks the
        ' list below it, or the list is empty, nothing is selected.
        If Me.ListView1.Items.Count > n Then
            Me.ListView1.Items(n).Selected = True
        End If
        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
PROC_ERR:
        ' The wait indicator is also closed when the query or the row building fails. Rows added
        ' before the failure remain in the list.
        Me.UcWaiterFor1.CloseWaitFor()
        Err().Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print dialog gets a reference to ListView1 itself, so it prints whatever rows and
        ' totals are currently shown, including any active filter.
        Dim objfrmPrintSet As New frmListViewPrintSet
        objfrmPrintSet.m_objListView = Me.ListView1
        objfrmPrintSet.m_strReportTitle = "会员分销提成明细表"
        ' The subtitle repeats the header fields loaded by GetVIPMarketMain, in the same format as
        ' the form's labels.
        objfrmPrintSet.m_strReportSubTitle = "酒店分店:" & Me.m_strChainNo + "|" + Me.m_strChainName & ", 有效时间：" & Me.m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") + " 至 " & Me.m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
        objfrmPrintSet.ShowDialog()
        ' The dialog is disposed once its modal call returns, because ShowDialog does not dispose
        ' the form.
        objfrmPrintSet.Dispose()
        objfrmPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Re-reads the detail rows with the current type filter and search text. The batch header
        ' is not reloaded.
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo PROC_ERR
        ' The confirmation message warns that the payout cannot be undone. Nothing runs unless the
        ' user answers Yes.
        If MsgBox("确实要确认该提成明细返款到会员账户吗？一旦提交不能撤销！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The button is disabled before the procedure runs, which blocks a second click. If
            ' the procedure fails, the button stays disabled until the form is reopened.
            Me.Button4.Enabled = False
            ' The stored procedure receives the batch number unquoted and the current user name as
            ' a quoted string with apostrophes doubled.
            sqlstr = "EXECUTE DPS_AutoMarketVIPReturnVal " & Me.m_strBListNo & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            If RunCommSql(sqlstr, True, False) = True Then
                ' The usage log entry is written only after the procedure reports success.
                Call WriteUsedInform(True, "会员分销提成表执行返款操作！")
                ' The header is reloaded after a successful payout. That reload first re-enables
                ' Button4, then disables it again when the stored SendFlag is above zero, and
                ' refreshes Label6.
                Call GetVIPMarketMain()
                Call RefreshReport()
                ' Raised last so the caller sees True only when the payout succeeded and the form
                ' has been refreshed.
                Me.m_blnUpdateFlag = True
            End If
        End If
        Exit Sub
PROC_ERR:
        Err().Clear()

    End Sub
End Class
