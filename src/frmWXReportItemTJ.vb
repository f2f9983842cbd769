''' <summary>
''' 微信商城管理:按项目统计微信商城在所选时间内的销售数量与金额(WX_Sale_List),带合计与打印.
''' </summary>
Public Class frmWXReportItemTJ

    Private Sub frmWXReportItemTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmWXReportItemTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = ""
        ' The range defaults to today: the start is midnight and AddHours(23.9999) moves the end
        ' 3599.64 s past 23:00, to 23:59:59.64, so the inclusive comparisons in RefreshReport
        ' cover the whole day.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        ' The list is filled on opening only when m_intDataSourceType is 0. Otherwise it stays
        ' empty until Button1 or Enter in TextBox1 runs RefreshReport.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub frmWXReportItemTJ_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' Any error while resizing is cleared, and sizes not yet set keep their old values.
        ' Example: a form 800 high with GroupBox2.Top at 100 gives GroupBox2 a height of 673 and
        ' ListView1 a height of 663.
        On Error GoTo L0
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Clears the list and runs one grouped query. It adds a row per group with the summed quantity
    ''' and amount, then a red total row. On an error the wait message is closed and the rows added
    ''' so far stay.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim lngMax As Long, lngCount As Long
        Dim lvwItem As ListViewItem
        Dim dblSumCount As Double = 0
        Dim dblSumValue As Double = 0
        Dim objValues() As Object
        Dim strFind As String

        ' A delay of 0 means the message never hides itself, so both exits below call
        ' CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ListView1.Items.Clear()

        strFind = Trim(TextBox1.Text)
        sqlstr = "Select Item_No,Item_Name,Item_Unite,Sum(Item_Count) As SumCount,Sum(Item_Value) As SumValue From WX_Sale_List"
        sqlstr = sqlstr & " Where TradeTime>=? And TradeTime<=?"
        ' With search text, an item matches on its exact number or on a name that contains the
        ' text. The values in objValues must follow the order of the ? marks: start, end, number,
        ' pattern. Example: 茶 gives Item_No = 茶 or Item_Name Like %茶%.
        If strFind <> "" Then
            sqlstr = sqlstr & " And (Item_No=? Or Item_Name Like ?)"
            objValues = New Object() {DateTimePicker1.Value, DateTimePicker2.Value, strFind, "%" & strFind & "%"}
        Else
            objValues = New Object() {DateTimePicker1.Value, DateTimePicker2.Value}
        End If
        sqlstr = sqlstr & " Group By Item_No,Item_Name,Item_Unite Order By Item_No ASC"
        ' sqlstr and mds are not declared in this method, and SMS_SendTextB assigns the same
        ' names. Their contents are therefore relied on only between assignment and use here.
        mds = GetDateSet(sqlstr, objValues, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    ' lngMax becomes the last row index. An empty result adds no rows at all, not
                    ' even the total row.
                    lngMax = lngMax - 1
                    For lngCount = 0 To lngMax
                        lvwItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_No")) Then
                            lvwItem.Text = Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_No").ToString)
                        Else
                            lvwItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_Name")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_Name").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_Unite")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("Item_Unite").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        ' A null sum shows as "0" and is left out of the total. Other values are
                        ' added through late-bound conversion from Object to Double; for example,
                        ' sums of 2 and 3.5 give a total of 5.5.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumCount")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumCount").ToString))
                            dblSumCount += mds.Tables(0).Rows(CInt(lngCount)).Item("SumCount")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngCount)).Item("SumValue")) Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngCount)).Item("SumValue").ToString))
                            dblSumValue += mds.Tables(0).Rows(CInt(lngCount)).Item("SumValue")
                        Else
                            lvwItem.SubItems.Add("0")
                        End If
                        ' Tag "1" marks item rows and "0" the total row, so code that reads
                        ' ListView1 can tell them apart.
                        lvwItem.Tag = "1"
                        ListView1.Items.Add(lvwItem)
                    Next
                    '合计
                    lvwItem = New ListViewItem
                    lvwItem.Text = "合计:"
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim(dblSumCount.ToString))
                    lvwItem.SubItems.Add(Trim(dblSumValue.ToString))
                    lvwItem.Tag = "0"
                    lvwItem.ForeColor = Color.Red
                    ListView1.Items.Add(lvwItem)
                End If
            End If
            mds.Clear()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmNew As New frmListViewPrintSet
        ' The print dialog gets ListView1 itself, total row included. The subtitle reads the
        ' pickers at print time, so if they were changed after the last refresh it can name a
        ' range other than the one listed.
        frmNew.m_objListView = ListView1
        frmNew.m_strReportTitle = "微信商城项目销售统计"
        frmNew.m_strReportSubTitle = "销售时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        frmNew.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose is called here.
        frmNew.Dispose()
        frmNew = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub
End Class
