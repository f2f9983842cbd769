''' <summary>
''' Shows a list of guest room changes, filtered by a date range, an optional branch and optional
''' search text, and hands the list to a print dialog. On load, InitBasic fills the branch combo box
''' with "No|Name" entries, and RefreshReport may run straight away. RefreshReport reads the combo
''' box, the two date pickers and the search box, builds one SQL query into the shared sqlstr, and
''' loads the rows into ListView1 through the shared mds dataset. Both methods share sqlstr and mds,
''' so they must not overlap. The combo text format from InitBasic is what RefreshReport parses to
''' get the branch number.
''' </summary>
Public Class frmGPReportRoomChangedList

    Private Sub frmGPReportRoomChangedList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The default range runs from today at midnight to today plus 23.9999 hours. That is
        ' 86399.64 seconds, so the end picker shows 23:59:59 and a single full day is covered.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        TextBox1.Text = ""
        InitBasic()
        ' The branch selector is enabled only when both all-chain mode and report branch selection
        ' are on. Otherwise the user stays on the preselected branch that InitBasic writes into
        ' the combo text.
        If (main_ParamList.m_blnIsAllChain) Then
            If (main_ParamList.m_blnReportCanSelChain) Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' The report fills itself on opening only when the data source type is 0. In every other
        ' case the user must press Button1.
        If (main_ParamList.m_intDataSourceType = 0) Then
            RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' These offsets are fixed pixel margins that keep both group boxes and the list inside the
    ''' form. GroupBox2's height is measured from its own Top, so it grows downward as the form
    ''' grows.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmGPReportRoomChangedList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 in a fixed order: the "&lt;所有&gt;" (all) entry, then the current branch,
    ''' then every other branch from Chain_Infor. Each branch entry is "No|Name" text. The query
    ''' skips the current branch number, so it is not listed twice.
    ''' </summary>
    Private Sub InitBasic()
        'On Error GoTo L0
        Dim l_lngRecNum As Long
        Dim l_lngCount As Long
        Dim l_strTemp As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")

        l_strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(l_strTemp)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " Where Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "'"
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                l_lngRecNum = mds.Tables(0).Rows.Count
                If (l_lngRecNum > 0) Then
                    l_lngRecNum = l_lngRecNum - 1
                    For l_lngCount = 0 To l_lngRecNum
                        ' A NULL number or name becomes an empty part, so a row with no number
                        ' shows as "|Name". RefreshReport then reads that entry as "no branch
                        ' filter".
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("ItemNo")) = False) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_lngCount).Item("ItemNo").ToString())
                        Else
                            l_strTemp = ""
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("ItemText")) = False) Then
                            l_strTemp = l_strTemp & "|" & Trim(mds.Tables(0).Rows(l_lngCount).Item("ItemText").ToString())
                        Else
                            l_strTemp = l_strTemp & "|"
                        End If
                        ComboBox1.Items.Add(l_strTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The current branch is selected by default. This text must match the "No|Name" form that
        ' RefreshReport splits on the first "|".
        l_strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = l_strTemp

        UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from QUAVOTIX_Replaced_Room_Record and tries to keep the same row
    ''' position selected as before the reload.
    ''' </summary>
    Private Sub RefreshReport()
        'On Error GoTo L0
        Dim l_lngIndex As Long
        Dim l_dblTemp As Double
        Dim l_lngRecNum As Long
        Dim l_lngCount As Long
        Dim l_litTemp As ListViewItem
        Dim l_strSltChainNo As String
        Dim l_lngPos As Long
        Dim l_dtpBeginDate As String
        Dim l_dtpEndDate As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        l_lngIndex = 0
        If (ListView1.SelectedItems.Count > 0) Then
            l_lngIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        ' Takes the branch number from the part before the first "|". For example, "003|East"
        ' becomes "003". Text with no "|" becomes empty, and "<所有>" is kept as it is; both then
        ' skip the Chain_No condition.
        l_strSltChainNo = Trim(ComboBox1.Text)
        If (l_strSltChainNo <> "<所有>") Then
            l_lngPos = InStr(l_strSltChainNo, "|")
            If (l_lngPos > 0) Then
                l_strSltChainNo = Mid(l_strSltChainNo, 1, l_lngPos - 1)
            Else
                l_strSltChainNo = ""
            End If
        End If

        ' The start is only a date, so it compares as midnight of that day. The end carries the
        ' time from DateTimePicker2, so the default 23:59:59 takes in the whole last day.
        l_dtpBeginDate = Trim(DateTimePicker1.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker1.Value.Month.ToString("00")) & "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))
        l_dtpEndDate = Trim(DateTimePicker2.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker2.Value.Month.ToString("00")) & "-" & Trim(DateTimePicker2.Value.Day.ToString("00")) & " " _
            & Trim(DateTimePicker2.Value.Hour.ToString("00")) & ":" & Trim(DateTimePicker2.Value.Minute.ToString("00")) & ":" & Trim(DateTimePicker2.Value.Second.ToString("00"))

        sqlstr = "Select * From QUAVOTIX_Replaced_Room_Record Where Trade_Time>='" & l_dtpBeginDate & "' And Trade_Time<='" & l_dtpEndDate & "'"
        If (Trim(l_strSltChainNo) <> "" And (Trim(l_strSltChainNo) <> "<所有>")) Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(l_strSltChainNo), "'", "''") & "'"
        End If
        ' One search term is matched as a substring against customer name, order number, old room,
        ' new room and remarks. Single quotes are doubled so that the text stays inside the SQL
        ' string literals.
        If (Trim(TextBox1.Text).Length > 0) Then
            sqlstr = sqlstr & " And (Custom_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Order_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "%' Or Old_Room_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or New_Room_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "%' Or Remarks Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If
        ' Sorting by branch and then list number keeps the order stable, so the index restored
        ' below points to a comparable position.
        sqlstr = sqlstr & " Order By Chain_No ASC,List_No ASC"
        If (mds Is Nothing = False) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                l_lngRecNum = mds.Tables(0).Rows.Count
                If (l_lngRecNum > 0) Then
                    l_lngRecNum = l_lngRecNum - 1
                    For l_lngCount = 0 To l_lngRecNum
                        l_litTemp = New ListViewItem
                        ' Every column gets a value, and NULL becomes a single space. This keeps
                        ' each ListViewItem at ten cells, in the same order as the list's columns.
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Chain_No")) = False) Then
                            l_litTemp.Text = Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("Chain_No")))
                        Else
                            l_litTemp.Text = " "
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Order_No")) = False) Then
                            l_litTemp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("Order_No"))))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Custom_Name")) = False) Then
                            l_litTemp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("Custom_Name"))))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Old_Room_No")) = False) Then
                            l_litTemp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("Old_Room_No"))))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        ' Prices are converted with CDbl and printed in the default Double format,
                        ' so 120.50 shows as "120.5".
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Old_Room_Price")) = False) Then
                            l_dblTemp = CDbl(mds.Tables(0).Rows(l_lngCount).Item("Old_Room_Price"))
                            l_litTemp.SubItems.Add(Trim(l_dblTemp.ToString))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("New_Room_No")) = False) Then
                            l_litTemp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("New_Room_No"))))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("New_Room_Price")) = False) Then
                            l_dblTemp = CDbl(mds.Tables(0).Rows(l_lngCount).Item("New_Room_Price"))
                            l_litTemp.SubItems.Add(Trim(l_dblTemp.ToString))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Trade_Time")) = False) Then
                            l_litTemp.SubItems.Add(Format(mds.Tables(0).Rows(l_lngCount).Item("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("User_Name")) = False) Then
                            l_litTemp.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngCount).Item("User_Name").ToString()))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(l_lngCount).Item("Remarks")) = False) Then
                            l_litTemp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_lngCount).Item("Remarks"))))
                        Else
                            l_litTemp.SubItems.Add(" ")
                        End If
                        l_lngRecNum += 1
                        ListView1.Items.Add(l_litTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The earlier selection index is reused only if it is still in range. If row 5 was
        ' selected and the refresh returns three rows, nothing is selected. If nothing was
        ' selected before, the index is 0, so the first row gets selected.
        If (ListView1.Items.Count > l_lngIndex) Then
            ListView1.Items.Item(CInt(l_lngIndex)).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes ListView1 to the print-setup dialog with the report title "宾客换房记录表" (guest
    ''' room-change record). The subtitle is built from the picker dates and the raw combo text. The
    ''' dialog is disposed once it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim a_frmListViewPrintSet As New frmListViewPrintSet

        a_frmListViewPrintSet.m_objListView = ListView1
        a_frmListViewPrintSet.m_strReportTitle = "宾客换房记录表"
        a_frmListViewPrintSet.m_strReportSubTitle = "营业日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd") _
                & ", 分店:" & Trim(ComboBox1.Text)
        a_frmListViewPrintSet.ShowDialog()
        a_frmListViewPrintSet.Dispose()
        a_frmListViewPrintSet = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refresh applies the current dates, branch and search text. Changing those controls alone
    ''' does not reload the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub
End Class
