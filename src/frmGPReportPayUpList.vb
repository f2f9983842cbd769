' Shows front-desk pay-in records for a chosen branch and time range in a list, with a totals row,
' and passes that list to a print dialog. On load, the two date pickers are set to span today, and
' the branch combo box is filled by InitBasic. RefreshReport then runs only when the data source
' type is 0. Otherwise the user starts it with Button1. RefreshReport reads the branch number from
' the combo text and the range from both pickers, queries the pay-in table, rebuilds ListView1 and
' reselects the row that was selected before.
Option Strict Off
Option Explicit On

Public Class frmGPReportPayUpList
    Private Sub frmGPReportPayUpList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23 h 59 min 59.64 s, so the end picker lands at
        ' 23:59:59 on the same day and the default range covers the whole of today.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        Call InitBasic()

        ' The branch selector is enabled only when both the all-chain flag and the
        ' report-can-select-chain flag are True. Otherwise the user stays on the branch that
        ' InitBasic selects.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If

        ' For other data source types the list stays empty until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshReport()
    End Sub
    Private Sub ReSizeForm()
        ' The margins are fixed pixel offsets from the form size. GroupBox2's top stays where the
        ' designer placed it, and the list view fills GroupBox2 less a small border.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub
    Private Sub frmReportConsumeTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" first, then the current branch, then every other branch
    ''' from Chain_Infor. Each branch entry is "number|name", the shape RefreshReport splits on "|".
    ''' Any error closes the wait indicator and is cleared without a message, which can leave the
    ''' list partly filled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0

        Dim m_lngIDX As Long, i As Long
        Dim tmpStr As String

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")

        tmpStr = Trim$(main_ParamList.m_strSelChainNo) + "|" + Trim$(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(tmpStr)

        '显示分店
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText" & _
                 ",Chain_No As ItemNo From Chain_Infor"
        ' Single quotes in the branch number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = sqlstr + " Where Chain_No<>'" + Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngIDX = mds.Tables(0).Rows.Count
                If m_lngIDX > 0 Then
                    For i = 0 To m_lngIDX - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                            tmpStr = Trim$(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                        Else
                            ' A null number or name still produces an entry. For example, a null
                            ' name gives "A01|" and a null number gives "|name". With a null
                            ' number, RefreshReport takes an empty branch number and applies no
                            ' branch filter.
                            tmpStr = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False Then
                            tmpStr = tmpStr + "|" + Trim$(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                        Else
                            tmpStr = tmpStr + "|"
                        End If
                        ComboBox1.Items.Add(tmpStr)
                    Next
                End If
            End If
            mds.Clear()
        End If
        tmpStr = Trim$(main_ParamList.m_strSelChainNo) + "|" + Trim$(main_ParamList.m_strSelChainName)
        ' Setting Text, rather than SelectedIndex, preselects the current branch by its text.
        ComboBox1.Text = tmpStr
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the pay-in table for the range and branch currently selected. Amount
    ''' columns are summed into a final totals row. Errors close the wait indicator and show the
    ''' error text in a message box.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0

        Dim m_lngCount As Long, i As Long, j As Long
        Dim m_dblTmp As Double, m_dblCash As Double, m_dblVIP As Double, m_dblCredit As Double, m_dblOther As Double
        Dim tmpStr As String
        Dim tmpItem As ListViewItem
        Dim m_dblTotal As Double, m_dblHang As Double, m_dblTicket As Double, m_dblSum As Double

        m_lngCount = 0
        m_dblTmp = 0
        m_dblCash = 0
        m_dblVIP = 0
        m_dblCredit = 0
        m_dblOther = 0
        m_dblTotal = 0
        m_dblHang = 0
        m_dblTicket = 0
        m_dblSum = 0

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        j = 0
        ' The selected row index is saved before the list is cleared so it can be reselected at
        ' the end. It defaults to 0, so after a refresh the first row is selected if there was no
        ' selection.
        If ListView1.SelectedItems.Count > 0 Then j = ListView1.SelectedItems.Item(0).Index
        ListView1.Items.Clear()
        tmpStr = Trim$(ComboBox1.Text)
        If tmpStr <> "<所有>" Then
            ' m_lngCount temporarily holds the position of "|". For "A01|Main" it is 4, and Mid$
            ' keeps "A01". Text with no "|" becomes "", which turns the branch filter off. The
            ' variable is later reused for the row count.
            m_lngCount = InStr(tmpStr, "|")
            If m_lngCount > 0 Then
                tmpStr = Mid$(tmpStr, 1, m_lngCount - 1)
            Else
                tmpStr = ""
            End If
        End If

        Dim tmpStr1 As String
        Dim tmpStr2 As String
        ' The start bound has only a date part, so it begins at midnight. The end bound carries
        ' the end picker's full time to the second. With the defaults from Load, the range is
        ' 00:00 through 23:59:59 of the same day.
        tmpStr1 = Trim$(DateTimePicker1.Value.Year.ToString("0000")) + "-" + _
                  Trim$(DateTimePicker1.Value.Month.ToString("00")) + "-" + _
                  Trim$(DateTimePicker1.Value.Day.ToString("00"))
        tmpStr2 = Trim$(DateTimePicker2.Value.Year.ToString("0000")) + "-" + _
                  Trim$(DateTimePicker2.Value.Month.ToString("00")) + "-" + _
                  Trim$(DateTimePicker2.Value.Day.ToString("00")) + " " + _
                  Trim$(DateTimePicker2.Value.Hour.ToString("00")) + ":" + _
                  Trim$(DateTimePicker2.Value.Minute.ToString("00")) + ":" + _
                  Trim$(DateTimePicker2.Value.Second.ToString("00"))

        sqlstr = "Select * From QUAVOTIX_PayUp_List Where Trade_Time>='" + tmpStr1 + _
            "' And Trade_Time<='" + tmpStr2 + "'"

        ' When the text is "<所有>" or empty, no Chain_No condition is added and all branches are
        ' returned.
        If Trim$(tmpStr) <> "" And Trim$(tmpStr) <> "<所有>" Then
            sqlstr = sqlstr + " And Chain_No='" + Replace(Trim$(tmpStr), "'", "''") + "'"
        End If
        ' Rows are grouped by branch, then ordered by List_No within each branch.
        sqlstr = sqlstr + " Order By Chain_No ASC,List_No ASC"

        ' The dataset left in mds by an earlier query is cleared before mds is assigned the new
        ' result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngCount = mds.Tables(0).Rows.Count
                If m_lngCount > 0 Then
                    For i = 0 To m_lngCount - 1
                        tmpItem = New System.Windows.Forms.ListViewItem
                        'Chain_No As 分店号(ColumnHeader1),Trade_Time As 交款时间(ColumnHeader2),Start_Time As 开始时间(ColumnHeader3)
                        'End_Time As 结束时间(ColumnHeader4),FreqName1 As 所属班次(ColumnHeader5)
                        'User_Name As 交款人(ColumnHeader6),InTo_Cash As 现金(ColumnHeader7)
                        'PayUp_Cash As 交现金(ColumnHeader8),PayUp_Credit As 信用卡(ColumnHeader9)
                        'PayUp_VIP As 会员卡(ColumnHeader10),PayUp_Hang As 挂帐(ColumnHeader11)
                        'PayUp_Ticket As 抵用券(ColumnHeader12),PayUp_Other As 其他(ColumnHeader13)
                        'PayUp_Sum As 营业合计(ColumnHeader14),Remarks As 备注说明(ColumnHeader15)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                            tmpItem.Text = Trim$(mds.Tables(0).Rows(i).Item("Chain_No").ToString)
                        Else
                            ' Null text fields become a single space, so every row has the same
                            ' number of subitems and later columns stay aligned with their
                            ' headers.
                            tmpItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Trade_Time")) = False Then
                            ' Format$ drops the seconds, so a time that matched the end bound at
                            ' 23:59:59 still displays as 23:59.
                            tmpItem.SubItems.Add(Format$(mds.Tables(0).Rows(i).Item("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Start_Time")) = False Then
                            tmpItem.SubItems.Add(Format$(mds.Tables(0).Rows(i).Item("Start_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("End_Time")) = False Then
                            tmpItem.SubItems.Add(Format$(mds.Tables(0).Rows(i).Item("End_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("FreqName1")) = False Then
                            tmpItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("FreqName1").ToString))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("User_Name")) = False Then
                            tmpItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("User_Name").ToString))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("InTo_Cash")) = False Then
                            ' Each non-null amount is shown with default Double formatting (12.5
                            ' shows as "12.5", not "12.50") and added to its column total. A null
                            ' amount shows as a space and adds nothing.
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("InTo_Cash"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblTotal = m_dblTotal + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Cash")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Cash"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblCash = m_dblCash + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Credit")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Credit"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblCredit = m_dblCredit + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_VIP")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_VIP"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblVIP = m_dblVIP + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Hang")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Hang"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblHang = m_dblHang + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Ticket")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Ticket"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblTicket = m_dblTicket + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Other")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Other"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblOther = m_dblOther + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        ' PayUp_Sum is read from the row and totalled like the other amounts. It
                        ' is not recomputed from the individual payment columns.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Sum")) = False Then
                            m_dblTmp = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Sum"))
                            tmpItem.SubItems.Add(Trim$(m_dblTmp.ToString))
                            m_dblSum = m_dblSum + m_dblTmp
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            tmpItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(tmpItem)
                    Next
                    'Add SumInfo
                    tmpItem = New System.Windows.Forms.ListViewItem
                    ' The totals row is added only when at least one record was returned. The
                    ' record count goes in the third column, the Start_Time column. The eight
                    ' totals follow in the same order as the amount columns, InTo_Cash through
                    ' PayUp_Sum.
                    tmpItem.Text = "合计:"
                    tmpItem.SubItems.Add(" ")
                    tmpItem.SubItems.Add("共 " + Trim$(m_lngCount.ToString) + " 条")
                    tmpItem.SubItems.Add(" ")
                    tmpItem.SubItems.Add(" ")
                    tmpItem.SubItems.Add(" ")
                    tmpItem.SubItems.Add(Trim$(m_dblTotal.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblCash.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblCredit.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblVIP.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblHang.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblTicket.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblOther.ToString))
                    tmpItem.SubItems.Add(Trim$(m_dblSum.ToString))
                    tmpItem.SubItems.Add(" ")
                    ListView1.Items.Add(tmpItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the saved index is beyond the new list, for example row 5 when only 3 rows came back,
        ' nothing is selected. The totals row counts as an item and can be the one reselected.
        If ListView1.Items.Count > j Then ListView1.Items.Item(CInt(j)).Selected = True
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        ' Any failure inside the loop leaves the rows added so far in the list, without a totals
        ' row.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print dialog receives ListView1 itself and prints what is currently shown, including
        ' the totals row. It does not query again, so press Button1 first if the pickers or branch
        ' have changed.
        Dim m_tmpPrintSet As frmListViewPrintSet
        m_tmpPrintSet = New frmListViewPrintSet
        m_tmpPrintSet.m_objListView = ListView1
        m_tmpPrintSet.m_strReportTitle = "总台交款记录表"
        ' The subtitle shows only the date parts of both pickers and the raw combo text, for
        ' example "A01|Main" or "<所有>".
        m_tmpPrintSet.m_strReportSubTitle = "营业日期:" + DateTimePicker1.Value.ToString("yyyy-MM-dd") + _
                    "至" + DateTimePicker2.Value.ToString("yyyy-MM-dd") + _
                    ", 分店:" + Trim$(ComboBox1.Text)
        m_tmpPrintSet.ShowDialog()
        ' ShowDialog is modal, so the dialog is disposed only after the user closes it.
        m_tmpPrintSet.Dispose()
        m_tmpPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Uses whatever range and branch are currently selected. This is the only way to load data
        ' when the data source type is not 0.
        Call RefreshReport()
    End Sub

End Class
