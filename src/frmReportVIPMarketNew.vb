''' <summary>
''' 生成会员分销提成表：为一个营业酒店和一段营业日期，按会员分销统计(frmReportVIPMarketSaleTJ 查询提成)
''' 的算法，为每个有下线会员的会员计算一、二、三级下线的房费、日租、钟点、消费及提成，写入
''' VIP_Market_Report(主表)和 VIP_Market_ReportList(明细)。调用方传入分店，保存成功后 m_blnUpdateFlag 为 True。
''' </summary>
Public Class frmReportVIPMarketNew
    ''' <summary>
    ''' The caller sets the branch code and name before showing the form. The code filters the
    ''' statistics and is stored with the saved report.
    ''' </summary>
    Public m_strChainNo As String
    Public m_strChainName As String
    ''' <summary>
    ''' Reset on load and set True only after SaveReport succeeds, so the caller can read it after
    ''' the form closes to know a report was written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmReportVIPMarketNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 runs the save, and Escape closes without saving.
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmReportVIPMarketNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = Trim(m_strChainNo) & "|" & Trim(m_strChainName)
        '默认为本月
        DateTimePicker1.Value = CDate(Mid(Today.ToString("yyyy-MM-dd"), 1, 7) & "-01")
        DateTimePicker2.Value = Today
        TextBox3.Text = ""
        m_blnUpdateFlag = False
    End Sub

    Private Function SaveReport() As Boolean
        On Error GoTo Err_Handle
        Dim datStart As Date, datEnd As Date
        Dim dtMember As DataTable
        Dim objRow As DataRow
        Dim lstLines As New ArrayList
        Dim objLine() As Object
        Dim dblVal(11) As Double, dblRate(11) As Double, dblRet(2) As Double, dblSum(2) As Double
        Dim i As Integer, blnHave As Boolean
        Dim strListNo As String

        SaveReport = False
        datStart = DateTimePicker1.Value.Date
        ' The end is the last second of the chosen day; for example, any time on the 15th gives
        ' 23:59:59 that day.
        datEnd = DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)
        If datStart > datEnd Then
            MsgBox("开始日期不能大于结束日期！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '有下线的会员及其会员类型的提成比例
        sqlstr = "SELECT a.Sub_No,b.Sub_Name,b.Sub_TelNo,c.VIP_Type,a.SumCount,dbo.DP_GetLowerSubVIPCount(a.Sub_No,2)AS SumCountB,"
        sqlstr = sqlstr & "dbo.DP_GetLowerSubVIPCount(a.Sub_No,3)AS SumCountC,d.SubRateA,d.SubDayValA,d.SubTimeValA,d.SubRateVA,"
        sqlstr = sqlstr & "d.SubRateB,d.SubDayValB,d.SubTimeValB,d.SubRateVB,d.SubRateC,d.SubDayValC,d.SubTimeValC,d.SubRateVC"
        sqlstr = sqlstr & " FROM dbo.DP_GetTopSubVIPALL() a,VIP_Item b,VIP_Main c,VIP_Type d"
        sqlstr = sqlstr & " WHERE b.Sub_No=a.Sub_No AND c.VIP_No=b.VIP_No AND d.Type_Name=c.VIP_Type ORDER BY a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing Then GoTo Err_Handle
        If mds.Tables.Count <= 0 Then GoTo Err_Handle
        ' The table is copied because mds is reused and cleared for each member query in the loop.
        dtMember = mds.Tables(0).Copy()
        mds.Clear()

        For Each objRow In dtMember.Rows
            '一、二、三级下线在该店的房费收入、日租天数、钟点次数、会员消费
            sqlstr = "SELECT SumValA,SumDaysA,SumTimesA,SumVIPValA,SumValB,SumDaysB,SumTimesB,SumVIPValB,SumValC,SumDaysC,SumTimesC,SumVIPValC"
            sqlstr = sqlstr & " FROM dbo.DP_GetSubVIPMarketTJ(?,?,?,?)"
            mds = GetDateSet(sqlstr, New Object() {Trim(m_strChainNo), Trim(objRow("Sub_No").ToString), datStart, datEnd}, False)
            ' A null data set aborts the whole save. Missing tables or rows just leave all values
            ' at 0.
            If mds Is Nothing Then GoTo Err_Handle
            blnHave = False
            For i = 0 To 11
                dblVal(i) = 0
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)(i)) Then dblVal(i) = mds.Tables(0).Rows(0)(i)
                    End If
                End If
                ' Members whose twelve values are all 0 get no detail line and add nothing to the
                ' sums.
                If dblVal(i) <> 0 Then blnHave = True
                If Not IsDBNull(objRow(7 + i)) Then dblRate(i) = objRow(7 + i) Else dblRate(i) = 0
            Next
            mds.Clear()
            If blnHave Then
                '提成 = 房费×比率% + 日租天数×每天提成 + 钟点次数×每次提成 + 消费×比率%
                For i = 0 To 2
                    ' For each level i, values i*4 to i*4+3 pair with the matching rates. For
                    ' example, a room fee of 1000 at 5% gives 50, 3 days at 10 give 30, 2 hourly
                    ' stays at 5 give 10 and spending of 200 at 3% gives 6, for a total of 96.
                    ' Only the two percentage parts are rounded to one decimal.
                    dblRet(i) = Math.Round(dblVal(i * 4) * dblRate(i * 4) * 0.01, 1) + dblVal(i * 4 + 1) * dblRate(i * 4 + 1) _
                        + dblVal(i * 4 + 2) * dblRate(i * 4 + 2) + Math.Round(dblVal(i * 4 + 3) * dblRate(i * 4 + 3) * 0.01, 1)
                    dblSum(i) = dblSum(i) + dblRet(i)
                Next
                ' Slot 0 holds the report number and is filled after the header insert. Day and
                ' hour counts are stored as integers.
                objLine = New Object() {Nothing, objRow("VIP_Type").ToString, objRow("Sub_No").ToString, objRow("Sub_Name").ToString, objRow("Sub_TelNo").ToString, _
                    CInt(Val(objRow("SumCount").ToString)), dblVal(0), CInt(dblVal(1)), CInt(dblVal(2)), dblVal(3), dblRet(0), _
                    CInt(Val(objRow("SumCountB").ToString)), dblVal(4), CInt(dblVal(5)), CInt(dblVal(6)), dblVal(7), dblRet(1), _
                    CInt(Val(objRow("SumCountC").ToString)), dblVal(8), CInt(dblVal(9)), CInt(dblVal(10)), dblVal(11), dblRet(2)}
                lstLines.Add(objLine)
            End If
        Next

        If lstLines.Count = 0 Then
            UcWaiterFor1.CloseWaitFor()
            MsgBox("该期间没有需要提成的会员！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        '主表
        sqlstr = "INSERT INTO VIP_Market_Report(Chain_No,Chain_Name,StartDay,EndDay,Remarks,SendFlag,TradeTime,UserName,RetValA,RetValB,RetValC)"
        sqlstr = sqlstr & " VALUES(?,?,?,?,?,0,GETDATE(),?,?,?,?)"
        If Not RunCommSql(sqlstr, New Object() {Trim(m_strChainNo), Trim(m_strChainName), datStart, datEnd, Trim(TextBox3.Text), _
            Trim(main_ParamList.m_strUserName), dblSum(0), dblSum(1), dblSum(2)}, True, False) Then GoTo Err_Handle
        ' The new header's number is read back as the largest ListNo for this branch. A missing or
        ' non-numeric value aborts with False.
        sqlstr = "SELECT Max(ListNo)As MaxListNo FROM VIP_Market_Report WHERE Chain_No=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(m_strChainNo)}, True)
        strListNo = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then strListNo = mds.Tables(0).Rows(0)("MaxListNo").ToString
            End If
            mds.Clear()
        End If
        If Not IsNumeric(strListNo) Then GoTo Err_Handle

        '明细
        For Each objLine In lstLines
            ' Every line gets the same header number before its insert. The 23 objLine values
            ' match the 23 ? marks in order.
            objLine(0) = CInt(strListNo)
            sqlstr = "INSERT INTO VIP_Market_ReportList(BListNo,VIP_Type,Sub_No,Sub_Name,Sub_TelNo,"
            sqlstr = sqlstr & "VIPCountA,ScoreValA,RoomDaysA,RoomTimesA,ScoreValVA,RetValA,"
            sqlstr = sqlstr & "VIPCountB,ScoreValB,RoomDaysB,RoomTimesB,ScoreValVB,RetValB,"
            sqlstr = sqlstr & "VIPCountC,ScoreValC,RoomDaysC,RoomTimesC,ScoreValVC,RetValC,SendFlag)"
            sqlstr = sqlstr & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0)"
            If Not RunCommSql(sqlstr, objLine, True, False) Then GoTo Err_Handle
        Next
        WriteUsedInform(False, "生成会员分销提成表:" & Trim(m_strChainNo) & ",日期:" & datStart.ToString("yyyy-MM-dd") & "至" & datEnd.ToString("yyyy-MM-dd"))
        UcWaiterFor1.CloseWaitFor()
        SaveReport = True
        Exit Function
' Any failure returns False without a message, so Button1 keeps the form open and m_blnUpdateFlag
' stays False.
Err_Handle:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveReport() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
