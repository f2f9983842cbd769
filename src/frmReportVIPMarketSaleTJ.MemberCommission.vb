' Builds a three-level commission report for the single member whose number is typed into
' TextBoxX1, over the chosen date range and branch. RefreshMarketOneVIPReturn resets every caption
' label, then runs four queries in turn through GetDateSet, reusing the non-local mds dataset and
' sqlstr string: the member's profile and downline counts, per-level sales totals, the rate set of
' the member's type, and the downline member list. Totals and rates land in parallel Double
' arrays, one per level, so commissions can be computed only after both the totals and the rates
' queries have filled them. Without a resolved branch the method stops after showing the profile.
Imports DevComponents.DotNetBar.Controls
Partial Public Class frmReportVIPMarketSaleTJ
    Inherits Form

    Private Sub RefreshMarketOneVIPReturn()
        Dim sXYOpera, sSubNo, sSubType As String
        Dim iErr As Long
        ' Any runtime error jumps to Err_, which closes the wait dialog and shows the error
        ' in a message. Labels and list rows filled before the error stay on screen.
        On Error GoTo Err_
        Dim sSubNoA As String
        Dim SubVal(), SubDays(), SubTimes(), SubRateV(), SubVIPVal(), SubLevel() As Double
        Dim iCount, i, iid, ic As Integer
        Dim iLev As Integer
        Dim item As ListViewItem
        sSubNoA = Trim(TextBoxX1.Text)
        ' The end date gets 23:59:59 so the whole last day counts; the totals query at the SQL
        ' below uses the same bounds, so the caption matches what is summed.
        LabelP2.Text = "营业日期：" + DateTimePicker1.Value.ToString("yyyy-MM-dd") + " 至 " + DateTimePicker2.Value.ToString("yyyy-MM-dd") + " 23:59:59"
        LabelP3.Text = "营业分店：" + Trim(ComboBox1.Text)
        ' Every caption is reset to its bare prefix first, so a value that is null or missing in
        ' this query shows blank instead of keeping the previous member's figure.
        LabelP4.Text = "会员编号："
        LabelP5.Text = "会员姓名："
        LabelP6.Text = "会员类型："
        LabelP7.Text = "性别："
        LabelP8.Text = "证件类型："
        LabelP9.Text = "证件号码："
        LabelP10.Text = "手机号码："
        LabelP11.Text = "状态："
        LabelP12.Text = "提成总额："

        LabelPA1.Text = "一级会员数："
        LabelPA2.Text = "房费收入："
        LabelPA3.Text = "日租天数："
        LabelPA4.Text = "钟点次数："
        LabelPA6.Text = "会员消费："
        LabelPA5.Text = "提成金额："

        LabelPB1.Text = "二级会员数："
        LabelPB2.Text = "房费收入："
        LabelPB3.Text = "日租天数："
        LabelPB4.Text = "钟点次数："
        LabelPB6.Text = "会员消费："
        LabelPB5.Text = "提成金额："

        LabelPC1.Text = "三级会员数："
        LabelPC2.Text = "房费收入："
        LabelPC3.Text = "日租天数："
        LabelPC4.Text = "钟点次数："
        LabelPC6.Text = "会员消费："
        LabelPC5.Text = "提成金额："


        ' Clearing the list before the empty-input check means an empty member number still leaves
        ' an empty list.
        Me.ListView4.Items.Clear()

        ' Returning here happens before the wait dialog is shown, so there is nothing to close.
        If sSubNoA.Length < 1 Then
            Exit Sub
        End If
        ' Doubling single quotes lets the member number sit inside the quoted SQL literals used by
        ' every query below; the branch code is escaped separately where it is embedded.
        sSubNoA = Replace(sSubNoA, "'", "''")
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

        sXYOpera = Trim(ComboBox1.Text)
        ' The combo text is expected as "code|name"; InStr is 1-based, so for "001|Main" iErr is 4
        ' and Mid keeps "001". Text without "|" becomes empty, which later triggers the branch
        ' prompt.
        If sXYOpera = "<所有>" Then
        Else
            iErr = InStr(sXYOpera, "|")
            If iErr > 0 Then
                sXYOpera = Mid(sXYOpera, 1, iErr - 1)
            Else
                sXYOpera = ""
            End If
        End If

        sSubType = Trim(TextChain.Text)
        If sSubType = "<所有>" Then
        Else
            iErr = InStr(sSubType, "|")
            If iErr > 0 Then
                sSubType = Mid(sSubType, 1, iErr - 1)
            Else
                sSubType = ""
            End If
        End If

        sSubNo = Trim(ComboBox2.Text)
        If sSubNo = "<所有>" Then
            sSubNo = ""
        End If
        ' "<所有>" is turned into an empty string only after parsing, so choosing all branches also
        ' ends at the branch prompt below.
        If sXYOpera = "<所有>" Then
            sXYOpera = ""
        End If
        If sSubType = "<所有>" Then
            sSubType = ""
        End If


        ' The downline counts come from two database functions: SumCount is returned directly by
        ' DP_GetTopSubVIPALL, while levels two and three come from DP_GetLowerSubVIPCount with
        ' level arguments 2 and 3.
        sqlstr = "SELECT a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State,SumCount,dbo.DP_GetLowerSubVIPCount(a.Sub_No,2)AS SumCountB,"
        sqlstr = sqlstr & "dbo.DP_GetLowerSubVIPCount(a.Sub_No,3)AS SumCountC FROM dbo.DP_GetTopSubVIPALL() a,VIP_Item b,VIP_Main c"
        sqlstr = sqlstr & " WHERE b.Sub_No = a.Sub_No AND c.VIP_No=b.VIP_No AND b.Sub_No='" + sSubNoA + "'"
        mds = GetDateSet(sqlstr, True)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first returned row is read; if no row matches, the profile labels stay
                ' as bare prefixes.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_No")) Then
                        LabelP4.Text = "会员编号：" + mds.Tables(0).Rows(0)("Sub_No").ToString
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_Name")) Then
                        LabelP5.Text = "会员姓名：" + Trim(mds.Tables(0).Rows(0)("Sub_Name"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_Type")) Then
                        LabelP6.Text = "会员类型：" + Trim(mds.Tables(0).Rows(0)("VIP_Type"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_Sex")) Then
                        LabelP7.Text = "性别：" + Trim(mds.Tables(0).Rows(0)("Sub_Sex"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_IDType")) Then
                        LabelP8.Text = "证件类型：" + Trim(mds.Tables(0).Rows(0)("Sub_IDType"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_IDNo")) Then
                        LabelP9.Text = "证件号码：" + Trim(mds.Tables(0).Rows(0)("Sub_IDNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_TelNo")) Then
                        LabelP10.Text = "手机号码：" + Trim(mds.Tables(0).Rows(0)("Sub_TelNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_State")) Then
                        LabelP11.Text = "状态：" + Trim(mds.Tables(0).Rows(0)("Sub_State"))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumCount")) Then
                        ' iErr, a Long, is reused as a holder so the count is shown as a whole
                        ' number.
                        iErr = mds.Tables(0).Rows(0)("SumCount")
                        LabelPA1.Text = "一级会员数：" + Trim(iErr.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumCountB")) Then
                        iErr = mds.Tables(0).Rows(0)("SumCountB")
                        LabelPB1.Text = "二级会员数：" + Trim(iErr.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumCountC")) Then
                        iErr = mds.Tables(0).Rows(0)("SumCountC")
                        LabelPC1.Text = "三级会员数：" + Trim(iErr.ToString)
                    End If

                End If
            End If
            ' Clear empties the rows so the dataset can be reassigned by the next query without
            ' holding the old data.
            mds.Clear()
        End If


        ' The profile is shown even when no branch is resolved; the totals need a branch code, so
        ' the method closes the wait dialog and stops here.
        If sXYOpera = "" Then
            MsgBox("请选择要查询数据的分店！", MsgBoxStyle.Exclamation, "提示")
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If

        ' Arrays are named oddly but are used by level: SubVal holds level-one totals, SubDays
        ' level two, SubTimes level three; index 0 is room revenue, 1 daily-rent days, 2 hourly
        ' count, 3 member consumption. Starting at zero means a null column adds nothing to the
        ' commission.
        ReDim SubVal(4), SubDays(4), SubTimes(4)

        For ic = 0 To 4
            SubVal(ic) = 0
            SubDays(ic) = 0
            SubTimes(ic) = 0
        Next

        sqlstr = "SELECT SumValA,SumDaysA,SumTimesA,SumVIPValA,SumValB,SumDaysB,SumTimesB,SumVIPValB,SumValC,SumDaysC,SumTimesC,SumVIPValC"
        ' Branch, member number and the same date bounds as the caption are passed as quoted
        ' literals to the table function DP_GetSubVIPMarketTJ.
        sqlstr = sqlstr & " FROM dbo.DP_GetSubVIPMarketTJ('" + Replace(sXYOpera, "'", "''") + "','" + sSubNoA
        sqlstr = sqlstr & "','" + DateTimePicker1.Value.ToString("yyyy-MM-dd") + "','" + DateTimePicker2.Value.ToString("yyyy-MM-dd") + " 23:59:59')"
        mds = GetDateSet(sqlstr, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumValA")) Then
                        LabelPA2.Text = "房费收入：" + Trim(mds.Tables(0).Rows(0)("SumValA").ToString)
                        ' Each total is both shown and stored; null columns leave the label blank
                        ' and the array slot at zero.
                        SubVal(0) = mds.Tables(0).Rows(0)("SumValA")

                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumDaysA")) Then
                        LabelPA3.Text = "日租天数：" + Trim(mds.Tables(0).Rows(0)("SumDaysA").ToString)
                        SubVal(1) = mds.Tables(0).Rows(0)("SumDaysA")

                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumTimesA")) Then
                        LabelPA4.Text = "钟点次数：" + Trim(mds.Tables(0).Rows(0)("SumTimesA").ToString)
                        SubVal(2) = mds.Tables(0).Rows(0)("SumTimesA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumVIPValA")) Then
                        LabelPA6.Text = "会员消费：" + Trim(mds.Tables(0).Rows(0)("SumVIPValA").ToString)
                        SubVal(3) = mds.Tables(0).Rows(0)("SumVIPValA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumValB")) Then
                        LabelPB2.Text = "房费收入：" + Trim(mds.Tables(0).Rows(0)("SumValB").ToString)
                        SubDays(0) = mds.Tables(0).Rows(0)("SumValB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumDaysB")) Then
                        LabelPB3.Text = "日租天数：" + Trim(mds.Tables(0).Rows(0)("SumDaysB").ToString)
                        SubDays(1) = mds.Tables(0).Rows(0)("SumDaysB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumTimesB")) Then
                        LabelPB4.Text = "钟点次数：" + Trim(mds.Tables(0).Rows(0)("SumTimesB").ToString)
                        SubDays(2) = mds.Tables(0).Rows(0)("SumTimesB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumVIPValB")) Then
                        LabelPB6.Text = "会员消费：" + Trim(mds.Tables(0).Rows(0)("SumVIPValB").ToString)
                        SubDays(3) = mds.Tables(0).Rows(0)("SumVIPValB")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumValC")) Then
                        LabelPC2.Text = "房费收入：" + Trim(mds.Tables(0).Rows(0)("SumValC").ToString)
                        SubTimes(0) = mds.Tables(0).Rows(0)("SumValC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumDaysC")) Then
                        LabelPC3.Text = "日租天数：" + Trim(mds.Tables(0).Rows(0)("SumDaysC").ToString)
                        SubTimes(1) = mds.Tables(0).Rows(0)("SumDaysC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumTimesC")) Then
                        LabelPC4.Text = "钟点次数：" + Trim(mds.Tables(0).Rows(0)("SumTimesC").ToString)
                        SubTimes(2) = mds.Tables(0).Rows(0)("SumTimesC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumVIPValC")) Then
                        LabelPC6.Text = "会员消费：" + Trim(mds.Tables(0).Rows(0)("SumVIPValC").ToString)
                        SubTimes(3) = mds.Tables(0).Rows(0)("SumVIPValC")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Rates follow the same level split: SubRateV for level one, SubLevel for level two,
        ' SubVIPVal for level three, with index 0 the revenue percentage, 1 the per-day amount, 2
        ' the per-hourly-stay amount and 3 the consumption percentage.
        ReDim SubRateV(3), SubLevel(3), SubVIPVal(3)
        For ic = 0 To 3
            SubRateV(ic) = 0
            SubLevel(ic) = 0
            SubVIPVal(ic) = 0
        Next

        sqlstr = "SELECT SubRateA,SubDayValA,SubTimeValA,SubRateVA,SubRateB,SubDayValB,SubTimeValB,SubRateVB,SubRateC,SubDayValC,SubTimeValC,SubRateVC "
        ' Rates belong to the member's VIP type, joined through VIP_Main.VIP_Type to
        ' VIP_Type.Type_Name; with no matching type row all rates stay zero and every commission
        ' comes out 0.
        sqlstr = sqlstr & " FROM VIP_Type a,VIP_Main b,VIP_Item c WHERE a.Type_Name=b.VIP_Type AND b.VIP_No=c.VIP_No AND c.Sub_No='" + sSubNoA + "'"
        mds = GetDateSet(sqlstr, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateA")) Then
                        SubRateV(0) = mds.Tables(0).Rows(0)("SubRateA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubDayValA")) Then
                        SubRateV(1) = mds.Tables(0).Rows(0)("SubDayValA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubTimeValA")) Then
                        SubRateV(2) = mds.Tables(0).Rows(0)("SubTimeValA")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateVA")) Then
                        SubRateV(3) = mds.Tables(0).Rows(0)("SubRateVA")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateB")) Then
                        SubLevel(0) = mds.Tables(0).Rows(0)("SubRateB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubDayValB")) Then
                        SubLevel(1) = mds.Tables(0).Rows(0)("SubDayValB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubTimeValB")) Then
                        SubLevel(2) = mds.Tables(0).Rows(0)("SubTimeValB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateVB")) Then
                        SubLevel(3) = mds.Tables(0).Rows(0)("SubRateVB")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateC")) Then
                        SubVIPVal(0) = mds.Tables(0).Rows(0)("SubRateC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubDayValC")) Then
                        SubVIPVal(1) = mds.Tables(0).Rows(0)("SubDayValC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubTimeValC")) Then
                        SubVIPVal(2) = mds.Tables(0).Rows(0)("SubTimeValC")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SubRateVC")) Then
                        SubVIPVal(3) = mds.Tables(0).Rows(0)("SubRateVC")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Percentages are scaled by 0.01 and rounded to one decimal, while day and hourly counts
        ' are multiplied by flat amounts. Example: revenue 1000 at 5 gives 50.0, 10 days at 2
        ' gives 20, 3 stays at 1.5 give 4.5, consumption 200 at 3 gives 6.0, total 80.5. Index 3
        ' is overwritten with the result after its consumption value has been read. Math.Round
        ' rounds midpoints to even, so 12.25 becomes 12.2.
        SubVal(3) = Math.Round(SubVal(0) * SubRateV(0) * 0.01, 1) + SubVal(1) * SubRateV(1) + SubVal(2) * SubRateV(2) + Math.Round(SubVal(3) * SubRateV(3) * 0.01, 1)
        SubDays(3) = Math.Round(SubDays(0) * SubLevel(0) * 0.01, 1) + SubDays(1) * SubLevel(1) + SubDays(2) * SubLevel(2) + Math.Round(SubDays(3) * SubLevel(3) * 0.01, 1)
        SubTimes(3) = Math.Round(SubTimes(0) * SubVIPVal(0) * 0.01, 1) + SubTimes(1) * SubVIPVal(1) + SubTimes(2) * SubVIPVal(2) + Math.Round(SubTimes(3) * SubVIPVal(3) * 0.01, 1)


        LabelPA5.Text = "提成金额：" + Trim(SubVal(3).ToString)
        LabelPB5.Text = "提成金额：" + Trim(SubDays(3).ToString)
        LabelPC5.Text = "提成金额：" + Trim(SubTimes(3).ToString)
        ' The overall total is the plain sum of the three level commissions, with no further
        ' rounding.
        LabelP12.Text = "提成总额：" + Trim((SubVal(3) + SubDays(3) + SubTimes(3)).ToString)



        iLev = 0
        ' Each level's members come from its own table function and are tagged with LevID 1 to 3;
        ' UNION drops only rows identical in every column, and the ORDER BY groups levels in order
        ' with member numbers ascending inside each.
        sqlstr = "SELECT 1 AS LevID,a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State"
        sqlstr = sqlstr & " FROM dbo.DP_GetLowerSubVIPA('" + sSubNoA + "') a,VIP_Item b,VIP_Main c WHERE b.Sub_No=a.Sub_No AND c.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " UNION SELECT 2 AS LevID,a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State"
        sqlstr = sqlstr & " FROM dbo.DP_GetLowerSubVIPB('" + sSubNoA + "') a,VIP_Item b,VIP_Main c WHERE b.Sub_No=a.Sub_No AND c.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " UNION SELECT 3 AS LevID,a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State"
        sqlstr = sqlstr & " FROM dbo.DP_GetLowerSubVIPC('" + sSubNoA + "') a,VIP_Item b,VIP_Main c WHERE b.Sub_No=a.Sub_No AND c.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " ORDER BY LevID ASC,a.Sub_No ASC"

        mds = GetDateSet(sqlstr, True)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    ' iCount becomes the last row index; iLev starts at 1 so no blank row precedes
                    ' level-one members, but if the first row is level two or three a blank row is
                    ' added at the top.
                    iCount = iCount - 1
                    iLev = 1
                    For iid = 0 To iCount
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("LevID")) Then
                            i = mds.Tables(0).Rows(iid)("LevID")
                        Else
                            ' A null LevID is treated as level one.
                            i = 1
                        End If
                        ' A blank row of nine cells is inserted whenever the level changes from
                        ' the previous row, visually separating the groups.
                        If i <> iLev Then
                            item = New ListViewItem
                            item.Text = " "
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            item.SubItems.Add(" ")
                            Me.ListView4.Items.Add(item)
                        End If
                        iLev = i
                        ' Cell order is number, name, type, sex, phone, ID type, ID number, level,
                        ' state; this order must match the ListView4 column headers and the nine
                        ' blank cells above.
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_No")) Then
                            item.Text = mds.Tables(0).Rows(iid)("Sub_No").ToString
                        Else
                            item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_Name")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_Name")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("VIP_Type")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("VIP_Type")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_Sex")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_Sex")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_TelNo")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_TelNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_IDType")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_IDType")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_IDNo")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_IDNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' Only LevID 1, 2 or 3 adds the level cell and row colour; any other value
                        ' adds no level cell, so the state would move into the level column.
                        ' UseItemStyleForSubItems makes the colour cover the whole row.
                        Select Case i
                            Case 1
                                item.SubItems.Add("一级")
                                item.BackColor = Color.Cyan
                                item.UseItemStyleForSubItems = True
                            Case 2
                                item.SubItems.Add("二级")
                                item.BackColor = Color.OldLace
                                item.UseItemStyleForSubItems = True
                            Case 3
                                item.SubItems.Add("三级")
                                item.BackColor = Color.Lavender
                                item.UseItemStyleForSubItems = True
                        End Select

                        If Not IsDBNull(mds.Tables(0).Rows(iid)("Sub_State")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iid)("Sub_State")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        Me.ListView4.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The normal path closes the wait dialog itself, and Exit Sub keeps execution from falling
        ' into the Err_ handler.
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("查询数据出错：" + Err.Description, MsgBoxStyle.Exclamation, "提示")
        ' Err is reset so the handled error does not stay in the Err object after the method
        ' returns.
        Err.Clear()
    End Sub

End Class
