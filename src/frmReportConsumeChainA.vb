''' <summary>
''' Builds a per-chain summary of member consumption for a date range and shows it in ListView1: one
''' row per consuming chain, then a red totals row. On load the range is set to today and ComboBox1
''' (member's home chain) is enabled only when both chain parameters allow it. InitBasic then fills
''' ComboBox1 and ComboBox2 (member types), and the report runs at once only when the data source
''' type is 0. RefreshReport builds the query from ComboBox1, TextChain (consuming chain) and
''' ComboBox2 through the shared sqlstr and mds. Button1 and a chain chosen through ButChain run it
''' again, and Button2 prints the list.
''' </summary>
Public Class frmReportConsumeChainA

    Private Sub frmReportConsumeChainA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        DateTimePicker1.Value = Today
        ' 23.9999 hours is 86399.64 seconds, so with the "HH:mm:ss" format used in the query the
        ' range runs from today 00:00:00 to 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic must run after ComboBox1.Enabled is set, because it reads that flag to decide
        ' whether to query other chains at all.
        Call InitBasic()
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshReport()
    End Sub
    Private Sub ReSizeForm()
        ' Every size is taken from the form size with fixed pixel margins, so the list grows and
        ' shrinks with the window.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        Dim j As Long, i As Long
        Dim strHaveGot As String, TempStr As String
        TempStr = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ' The current chain is always the item after "<所有>", so ComboBox1 holds it even when
        ' disabled and no chain query runs.
        ComboBox1.Items.Add(TempStr)
        sqlstr = ""
        '得到分店和会员类型信息()
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current chain is excluded here so the list does not show it twice.
            sqlstr += " Where Chain_No<>'" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "' UNION"
        End If
        ' When ComboBox1 is disabled, sqlstr begins with this part, so only member types are read;
        ' IdTemp 1 and 2 order chain rows ahead of type rows.
        sqlstr += " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr += " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    For j = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Basic_Type")) Then
                            strHaveGot = Trim(mds.Tables(0).Rows(j)("Basic_Type"))
                        Else
                            strHaveGot = ""
                        End If
                        ' Rows are routed by the Basic_Type literal set in the query; any other
                        ' value is ignored.
                        Select Case strHaveGot
                            Case "分店名称" '得到分店信息
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemNo")) Then
                                    ' Chain items are stored as "No|Name" with missing parts left
                                    ' empty, the form RefreshReport later splits at the "|".
                                    TempStr = Trim(mds.Tables(0).Rows(j)("ItemNo").ToString)
                                Else
                                    TempStr = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                                    TempStr += "|" + Trim(mds.Tables(0).Rows(j)("ItemText").ToString)
                                Else
                                    TempStr += "|"
                                End If
                                ComboBox1.Items.Add(TempStr)
                            Case "会员类型" '得到会员类型信息
                                If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(j)("ItemText").ToString)
                                End If
                        End Select
                    Next j
                End If
            End If
            ' Clears the shared dataset's tables once the combos are filled.
            mds.Clear()
        End If
        TempStr = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ' Resets the visible choice to the current chain after the items were rebuilt.
        ComboBox1.Text = TempStr
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the wait panel and shows the error message; the combos may be partly filled.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("获取信息失败:" + Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim sumValcount As Long = 0
        Dim sumValscorePerOne As Double = 0
        Dim sumValscoreTotal As Double = 0
        Dim sumValscoreAll As Double = 0
        Dim SumValscore_cash As Double = 0
        Dim SumValscore_other As Double = 0
        Dim i As Long, j As Long
        Dim itmX As ListViewItem
        Dim tmpStr As String, selIndex As Integer
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        selIndex = 0
        ' Keeps the selected row index so the same position can be selected again after the
        ' reload.
        If ListView1.SelectedItems.Count > 0 Then selIndex = ListView1.SelectedItems.Item(0).Index
        ListView1.Items.Clear()
        tmpStr = Trim(ComboBox1.Text)
        ' A "No|Name" entry is cut to the number, e.g. "001|Main" gives i = 4 and "001"; text
        ' without "|" becomes an empty string, which then filters on an empty chain number.
        If tmpStr <> "<所有>" Then
            i = InStr(tmpStr, "|")
            If i > 0 Then
                tmpStr = Mid(tmpStr, 1, i - 1)
            Else
                tmpStr = ""
            End If
        End If
        Dim SelChainNo As String
        ' TextChain is parsed the same way; its Tag is not read here.
        SelChainNo = Trim(TextChain.Text)
        If SelChainNo <> "<所有>" Then
            i = InStr(SelChainNo, "|")
            If i > 0 Then
                SelChainNo = Mid(SelChainNo, 1, i - 1)
            Else
                SelChainNo = ""
            End If
        End If
        ' Groups by consuming chain (a.Chain_No); members are counted once per chain however many
        ' records they have.
        sqlstr = "Select a.Chain_No,c.Chain_Name,Count(DISTINCT a.VIP_No)As SumVIPCount,Sum(a.Score_Val)As SumVIPVal,"
        sqlstr += "Sum(a.Score_Cash)As SumCashVal,Sum(a.Score_Other)As SumOtherVal From VIP_Consume_List a,"
        sqlstr += " VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Records whose score, cash and other values are all zero are left out.
        sqlstr += " And (a.Score_Val<>0 Or a.Score_Cash<>0 Or a.Score_Other<>0)"
        ' Both date bounds are inclusive and sent as formatted text.
        sqlstr += " And a.Trade_Date>='" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        sqlstr += " And a.Trade_Date<='" + DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        ' ComboBox1 filters on the member's home chain (b.Chain_No), not on where the consumption
        ' took place.
        If Trim(tmpStr) <> "<所有>" Then
            sqlstr += " And b.Chain_No='" & Replace(Trim(tmpStr), "'", "''") & "'"
        End If
        If Trim(SelChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(SelChainNo), "'", "''") & "'"
        End If
        ' The member type filter is skipped for "<所有>" and for empty text.
        If Not (Trim(ComboBox2.Text) = "<所有>") And Not (Trim(ComboBox2.Text) = "") Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        sqlstr += " Group By a.Chain_No,c.Chain_Name Order By a.Chain_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    For j = 0 To i
                        itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Chain_No")) Then
                            tmpStr = mds.Tables(0).Rows(j)("Chain_No").ToString
                        Else
                            tmpStr = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Chain_Name")) Then
                            tmpStr = tmpStr + "|" + mds.Tables(0).Rows(j)("Chain_Name").ToString
                        Else
                            tmpStr = tmpStr + "|"
                        End If
                        itmX.Text = tmpStr

                        If Not IsDBNull(mds.Tables(0).Rows(j)("SumVIPCount")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("SumVIPCount").ToString))
                            ' A NULL count is shown as "0" and adds nothing to the total.
                            sumValcount += mds.Tables(0).Rows(j)("SumVIPCount")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        sumValscorePerOne = 0
                        ' Column 2 is a placeholder that is overwritten after the three values are
                        ' read.
                        itmX.SubItems.Add("0")
                        If Not IsDBNull(mds.Tables(0).Rows(j)("SumVIPVal")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("SumVIPVal").ToString))
                            sumValscoreAll += mds.Tables(0).Rows(j)("SumVIPVal")
                            sumValscorePerOne += mds.Tables(0).Rows(j)("SumVIPVal")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("SumCashVal")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("SumCashVal").ToString))
                            SumValscore_cash += mds.Tables(0).Rows(j)("SumCashVal")
                            sumValscorePerOne += mds.Tables(0).Rows(j)("SumCashVal")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("SumOtherVal")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("SumOtherVal").ToString))
                            SumValscore_other += mds.Tables(0).Rows(j)("SumOtherVal")
                            sumValscorePerOne += mds.Tables(0).Rows(j)("SumOtherVal")
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        sumValscoreTotal += sumValscorePerOne
                        ' The row total is score plus cash plus other, e.g. 10 + 5 + 2 gives 17;
                        ' NULL values count as 0.
                        itmX.SubItems(2).Text = Trim(sumValscorePerOne.ToString)
                        ListView1.Items.Add(itmX)
                    Next j
                    ' The totals row is added only when the query returned at least one row; its
                    ' column 2 sums the per-row totals.
                    itmX = New ListViewItem
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(Trim(sumValcount.ToString))
                    itmX.SubItems.Add(Trim(sumValscoreTotal.ToString))
                    itmX.SubItems.Add(Trim(sumValscoreAll.ToString))
                    itmX.SubItems.Add(Trim(SumValscore_cash.ToString))
                    itmX.SubItems.Add(Trim(SumValscore_other.ToString))
                    itmX.ForeColor = Drawing.Color.Red
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If
        ' The kept index is selected only if it is still in range, and the totals row counts; with
        ' no earlier selection the first row is selected.
        If ListView1.Items.Count > selIndex Then ListView1.Items.Item(selIndex).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the wait panel and shows the error message; the list may hold only the rows added
' so far, without a totals row.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("查询报表失败:" + Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmPrt As New frmListViewPrintSet
        frmPrt.m_objListView = ListView1
        frmPrt.m_strReportTitle = "本地会员消费统计汇总表"
        ' The subtitle repeats the date range, member type and ComboBox1 text, so the printout
        ' states the filters that produced it.
        frmPrt.m_strReportSubTitle = "营业时间:" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "至" + DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + ",  会员类型:" + Trim(ComboBox2.Text) + ",  消费点:" + Trim(ComboBox1.Text)
        frmPrt.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmPrt.Dispose()
        frmPrt = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0
        Dim frmChain As New frmChainListSel
        frmChain.m_blnIsChainSel = True
        frmChain.m_blnCanSelClear = True
        ' The dialog opens with the chain number kept in TextChain.Tag already selected.
        frmChain.m_strSelChainNo = Trim(TextChain.Tag)
        frmChain.ShowDialog()
        ' Nothing changes unless the dialog reports an update; an empty selection restores "<所有>"
        ' and clears the tag.
        If frmChain.m_blnUpdateFlag = True Then
            If Trim(frmChain.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmChain.m_strSelChainNo) & "|" & Trim(frmChain.m_strSelChainName)
                TextChain.Tag = Trim(frmChain.m_strSelChainNo)
            End If
            ' The report runs again at once with the new consuming chain filter.
            Call RefreshReport()
        End If
        frmChain.Dispose()
        frmChain = Nothing
        Exit Sub
' Any error here is cleared silently, with no message and no refresh.
L0:
        Err.Clear()
    End Sub

End Class
