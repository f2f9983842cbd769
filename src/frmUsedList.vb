''' <summary>
''' 操作日志: the Used_Record rows that WriteUsedInform writes, by date range, branch, user and text.
''' </summary>
Public Class frmUsedList

    Private Sub frmUsedList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' Both pickers start on today, so the first query covers one whole day.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today
        ' InitBasic must run before RefreshReport, because RefreshReport reads its branch and user
        ' filters from the two combo boxes that InitBasic fills.
        Call InitBasic()
        ' The branch can be changed only when both chain flags are set, as in the other reports.
        If main_ParamList.m_blnIsAllChain = True And main_ParamList.m_blnReportCanSelChain = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        ' The log loads on open only when m_intDataSourceType is 0; otherwise the list stays empty
        ' until Button1 or Enter in TextBox1 runs the query.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub frmUsedList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through Button3_Click, so it closes the form the same way the button does.
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmUsedList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error raised while sizing is cleared, and the remaining size steps are skipped.
        On Error GoTo L0
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        ' GroupBox2 fills the height below its own top, less 27 pixels, and the list view sits
        ' inside it with 4 and 10 pixel margins.
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Branches and users both come as "No|Name" after "&lt;所有&gt;"; the current branch is added
    ''' first and left out of the query.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim lngCount As Long, lngLoop As Long
        Dim strLine As String
        Dim strType As String

        ' The wait panel is closed on both the normal exit and the error path, so a failed query
        ' does not leave it showing.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The current branch is added by hand at index 1 because the query leaves it out with
        ' Chain_No<>?, so it appears once, right after "<所有>".
        strLine = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strLine)

        ' One query returns both lists: rows with IdTemp 1 are branches and rows with 2 are users,
        ' and ordering by IdTemp then ItemNo keeps each list sorted by number. Basic_Type, not
        ' IdTemp, decides which combo box a row goes into. UNION also drops duplicate rows.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor Where Chain_No<>?"
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,'操作员' As Basic_Type,Use_Name As ItemText,Use_No As ItemNo From User_QuanXian"
        sqlstr = sqlstr & " Order By IdTemp,ItemNo"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' Rows.Count becomes the last index for the inclusive For loop; with zero rows
                    ' the loop is skipped by the check above.
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ' A null number or name becomes an empty part, so a row with no number
                        ' still gives "|Name" and a row with no name gives "No|".
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemNo")) Then
                            strLine = Trim(mds.Tables(0).Rows(lngLoop).Item("ItemNo").ToString)
                        Else
                            strLine = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) Then
                            strLine = strLine & "|" & Trim(mds.Tables(0).Rows(lngLoop).Item("ItemText").ToString)
                        Else
                            strLine = strLine & "|"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Basic_Type")) Then
                            strType = Trim(mds.Tables(0).Rows(lngLoop).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        ' Rows of any other type, including a null type that became "", are
                        ' dropped.
                        Select Case strType
                            Case "分店名称"
                                ComboBox1.Items.Add(strLine)
                            Case "操作员"
                                ComboBox2.Items.Add(strLine)
                        End Select
                    Next
                End If
            End If
            ' mds is not local to this method and is reused by each query, so it is cleared once
            ' its rows have been copied into the combo boxes.
            mds.Clear()
        End If
        ' The default is set by text that matches the "No|Name" string added above, so the current
        ' branch is the starting filter and no user filter is applied.
        ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from Used_Record with filters taken from the pickers, the two combo boxes
    ''' and TextBox1, then reselects the previously selected position if the new list is long
    ''' enough.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim objItem As ListViewItem
        Dim lngCount As Long, lngLoop As Long
        Dim intSelected As Integer = 0
        Dim strChainNo As String, strUserName As String
        Dim objValues As New List(Of Object)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' Only the index is remembered, not the record, so after a new query the same position is
        ' selected even if it now holds a different row.
        If ListView1.SelectedItems.Count > 0 Then
            intSelected = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' Branch items are "No|Name" and user items "No|Name"; the log keeps the user's name.
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            lngLoop = InStr(strChainNo, "|")
            If lngLoop > 0 Then
                ' For "001|Main", InStr gives 4 and Mid(…, 1, 3) gives "001". Text without "|"
                ' becomes "", which adds no branch filter, just like "<所有>".
                strChainNo = Mid(strChainNo, 1, lngLoop - 1)
            Else
                strChainNo = ""
            End If
        End If
        strUserName = Trim(ComboBox2.Text)
        If strUserName <> "<所有>" Then
            lngLoop = InStr(strUserName, "|")
            If lngLoop > 0 Then
                ' For "07|Cashier", InStr gives 3 and Mid from position 4 gives "Cashier", which
                ' is compared with User_Name.
                strUserName = Mid(strUserName, lngLoop + 1)
            Else
                strUserName = ""
            End If
        End If

        ' Both days are whole: from midnight of the first to 23:59:59 of the last.
        sqlstr = "Select Chain_No,User_Name,Start_Time,WorkStateIp,WorkStateName,Remarks From Used_Record"
        sqlstr = sqlstr & " Where Start_Time>=? And Start_Time<=?"
        objValues.Add(DateTimePicker1.Value.Date)
        ' If the first date is later than the second, the range is empty and no rows come back.
        objValues.Add(DateTimePicker2.Value.Date.AddSeconds(86399))
        ' Each filter is appended in the same order as its value is added to objValues, because
        ' the ? placeholders are matched by position.
        If strChainNo <> "" And strChainNo <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No=?"
            objValues.Add(strChainNo)
        End If
        If strUserName <> "" And strUserName <> "<所有>" Then
            sqlstr = sqlstr & " And User_Name=?"
            objValues.Add(strUserName)
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And Remarks Like ?"
            ' The text is wrapped in % for a substring match, so a "%" or "_" typed in TextBox1
            ' also acts as a wildcard.
            objValues.Add("%" & Trim(TextBox1.Text) & "%")
        End If
        sqlstr = sqlstr & " Order By Start_Time ASC"
        mds = GetDateSet(sqlstr, objValues.ToArray, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No").ToString)
                        Else
                            ' A single space stands in for a null so that every row fills all six
                            ' columns in order.
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("User_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("User_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Start_Time")) Then
                            ' Start_Time is shown in 24-hour time with seconds.
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(lngLoop).Item("Start_Time"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("WorkStateIp")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("WorkStateIp").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("WorkStateName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("WorkStateName").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' When the new list is shorter than the old selected index, nothing is selected; an empty
        ' list also selects nothing, because Count is 0.
        If ListView1.Items.Count > intSelected Then
            ListView1.Items(intSelected).Selected = True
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
        Dim frmPrint As frmListViewPrintSet
        frmPrint = New frmListViewPrintSet
        ' The print form gets the ListView itself, and the subtitle is read from the filter
        ' controls at the time of printing, not from the last query.
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = "操作日志"
        frmPrint.m_strReportSubTitle = "日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" _
                & DateTimePicker2.Value.ToString("yyyy-MM-dd") & ", 分店:" & Trim(ComboBox1.Text) & ", 操作员:" & Trim(ComboBox2.Text)
        frmPrint.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
        ' dialog returns.
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the remark box reruns the query, the same as Button1.
        If e.KeyValue = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

End Class
