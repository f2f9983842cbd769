''' <summary>
''' 房间价格变化表
''' </summary>
Public Class frmGPReportRoomPriceList

    ''' <summary>
    ''' Sets the default filters before the first query: the date range is today only, room number
    ''' and price are blank, and the branch list is filled with the current branch selected.
    ''' </summary>
    Private Sub frmGPReportRoomPriceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, so the end bound covers the whole
        ' day once RefreshReport drops the fraction of a second when it builds the query string.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        TextBox1.Text = ""      '清空房号
        TextBox2.Text = ""      '清空房价

        '--初始化基础信息
        Call InitBasic()

        ' The branch selector can only be changed when the program works across all branches and
        ' reports are allowed to choose a branch; in every other case the user stays on the
        ' current branch.
        If Not (main_ParamList.m_blnIsAllChain) Then
            ComboBox1.Enabled = False
        Else
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        End If

        ' Only data source type 0 loads the report on opening; with any other type the list stays
        ' empty until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If

    End Sub

    Private Sub ReSizeForm()
        ' The fixed offsets keep the group boxes and list inside the form's borders, and the list
        ' tracks GroupBox2 so that it grows with the window.
        GroupBox1.Width = Me.Width - 7

        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmGPReportRoomPriceList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Any failure closes the wait panel and is shown to the user, since the branch list may be
        ' incomplete.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()


        Dim lngUBound As Long, lngLoop As Long
        Dim strItemText As String

        ' This option adds no price condition in RefreshReport, so a fresh form filters on date
        ' and branch only.
        ComboBox2.Text = "所有*"

        ' The list is ordered as the all-branches entry, then the current branch, then every other
        ' branch. Every entry after the first is "number|name", and RefreshReport reads the branch
        ' number back out of this format.
        ComboBox1.Items.Add("<所有>")

        strItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strItemText)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Single quotes are doubled so the branch number stays inside the SQL string literal. The
        ' current branch is excluded here because it was already added above.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If Not (mds.Tables.Count <= 0) Then
                lngUBound = mds.Tables(0).Rows.Count
                If lngUBound > 0 Then
                    lngUBound = lngUBound - 1
                    For lngLoop = 0 To lngUBound
                        ' A null number or name becomes an empty part, but the "|" is always kept,
                        ' so the number can still be split off later.
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemNo")) Then
                            strItemText = Trim(mds.Tables(0).Rows(lngLoop).Item("ItemNo").ToString)
                        Else
                            strItemText = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) Then
                            strItemText = strItemText & "|" & Trim(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString)
                        Else
                            strItemText = strItemText & "|"
                        End If
                        ComboBox1.Items.Add(strItemText)
                    Next
                End If
            End If
            mds.Clear()
        End If

        strItemText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting the text, not an index, selects the current branch. It matches the entry added
        ' at the top because it is built the same way.
        ComboBox1.Text = strItemText

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("获取分店信息失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub

    Private Sub RefreshReport()
        ' Any error jumps to L0, which closes the wait panel and shows the error. The list may
        ' then be empty or partly filled.
        On Error GoTo L0

        Dim lngUBound As Long, lngLoop As Long
        Dim dblValue As Double, dblTmp As Double
        Dim objItem As ListViewItem
        Dim intSelIndex As Integer


        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row position is remembered so it can be selected again after the reload.
        ' For example, if row 5 was selected and the new result has only 3 rows, no row is
        ' selected.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        Dim strChain As String

        ' This reduces the combo text to a branch number. "A01|Main" becomes "A01", text with no
        ' "|" becomes empty, and the all-branches entry is kept as it is. The last two cases both
        ' add no branch condition.
        strChain = Trim(ComboBox1.Text)
        If strChain <> "<所有>" Then
            lngUBound = InStr(strChain, "|")
            If lngUBound > 0 Then
                strChain = Mid(strChain, 1, lngUBound - 1)
            Else
                strChain = ""
            End If
        End If

        ' The begin bound is the date alone, so the comparison starts at midnight. The end bound
        ' carries the time to the second, so the whole last day is included.
        Dim strBeginTime As String = Trim(DateTimePicker1.Value.Year.ToString("0000")) & _
                                     "-" & Trim(DateTimePicker1.Value.Month.ToString("00")) & _
                                     "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))
        Dim strEndTime As String = Trim(DateTimePicker2.Value.Year.ToString("0000")) & _
                                   "-" & Trim(DateTimePicker2.Value.Month.ToString("00")) & _
                                   "-" & Trim(DateTimePicker2.Value.Day.ToString("00")) & _
                                   " " & Trim(DateTimePicker2.Value.Hour.ToString("00")) & _
                                   ":" & Trim(DateTimePicker2.Value.Minute.ToString("00")) & _
                                   ":" & Trim(DateTimePicker2.Value.Second.ToString("00"))
        sqlstr = "Select * From QUAVOTIX_Room_Price_ChangedList Where Trade_Time>='" & strBeginTime & _
                 "' And Trade_Time<='" & strEndTime & "'"
        If Trim(strChain) <> "" And Trim(strChain) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChain), "'", "''") & "'"
        End If

        If Trim(TextBox1.Text).Length > 0 Then
            sqlstr = sqlstr & " And Room_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        End If
        ' Val reads the leading number and gives 0 for text that does not start with one. Str puts
        ' a leading space before positive values, which Trim removes; for example, "12.5元" becomes
        ' "12.5".
        dblValue = Val(TextBox2.Text)
        ' The comparison option picks the operator applied to New_Price. The all option, or any
        ' text that matches no case, adds no price condition.
        Select Case Trim(ComboBox2.Text)
            Case "所有*"
            Case "小于<"
                sqlstr = sqlstr & " And New_Price<" & Trim(Str(dblValue))
            Case "等于="
                sqlstr = sqlstr & " And New_Price=" & Trim(Str(dblValue))
            Case "大于>"
                sqlstr = sqlstr & " And New_Price>" & Trim(Str(dblValue))
        End Select
        ' Rows are grouped by branch and then kept in list-number order within each branch.
        sqlstr = sqlstr & " Order By Chain_No ASC,List_No ASC"

        ' The dataset object is reused between queries, so any rows left from an earlier query are
        ' cleared before it is filled again.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If Not (mds.Tables.Count <= 0) Then
                lngUBound = mds.Tables(0).Rows.Count
                If lngUBound > 0 Then
                    lngUBound = lngUBound - 1
                    For lngLoop = 0 To lngUBound
                        ' Each row becomes nine columns in a fixed order: branch, order, room,
                        ' time, old price, new price, user, SelLongTime, and remarks. This order
                        ' has to match the list's column layout.
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No"))
                        Else
                            ' A null field becomes a single space rather than being skipped, so
                            ' the later values stay under their own columns.
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Order_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Order_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Room_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Room_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Trade_Time")) Then
                            ' The trade time is shown to the minute, so seconds do not appear in
                            ' the list even though the filter uses them.
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngLoop).Item("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Old_Price")) Then
                            ' The price is converted to Double before display, so the number
                            ' format follows the current culture rather than the database's own
                            ' text.
                            dblTmp = mds.Tables(0).Rows(lngLoop).Item("Old_Price")
                            objItem.SubItems.Add(Trim(dblTmp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("New_Price")) Then
                            dblTmp = mds.Tables(0).Rows(lngLoop).Item("New_Price")
                            objItem.SubItems.Add(Trim(dblTmp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("User_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("User_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SelLongTime")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("SelLongTime").ToString))
                        Else
                            ' A missing SelLongTime is shown as an all-zero duration in place of a
                            ' blank.
                            objItem.SubItems.Add("00:00:00:00")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        lngUBound = lngUBound + 1
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            ' The rows have already been copied into the list, so the dataset is emptied here.
            mds.Clear()
        End If

        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        ' The wait panel is closed both here and at L0, so it never stays open after a query.
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("查询房价更改记录失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objPrintSet As frmListViewPrintSet

        objPrintSet = New frmListViewPrintSet
        ' The print form is given the list itself, so it prints exactly what is on screen,
        ' including the current filter results.
        objPrintSet.m_objListView = ListView1
        objPrintSet.m_strReportTitle = "房价更改记录表"
        ' The subtitle uses only the picker dates and the raw branch combo text, so it shows
        ' "number|name" or the all-branches entry.
        objPrintSet.m_strReportSubTitle = "营业日期:" & _
                                          DateTimePicker1.Value.ToString("yyyy-MM-dd") & _
                                          "至" & _
                                          DateTimePicker2.Value.ToString("yyyy-MM-dd") & _
                                          ", 分店:" & Trim(ComboBox1.Text)

        ' ShowDialog blocks until printing is done, and only then is the print form disposed.
        objPrintSet.ShowDialog()
        objPrintSet.Dispose()
        objPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Re-runs the query with whatever filters are set now; the row selected before the refresh
        ' is kept when it still exists.
        Call RefreshReport()
    End Sub
End Class
