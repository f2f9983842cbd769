' Shows strike balance records for a chosen date range and branch in a list, with a totals row at
' the end. On load the pickers are set to today, InitBasic fills the branch combo box, the combo
' is unlocked only when two parameter flags allow it, and RefreshReport runs at once only for data
' source type 0. RefreshReport reads the combo text and both pickers, builds the query, and
' rebuilds the list. Both routines share the mds dataset and sqlstr string, and each clears mds
' when it is done. Button1 reruns the report, Button2 prints the list through a print setup
' dialog, and Button3 closes the form.
Option Strict Off
Option Explicit On

Public Class frmGPReportStrikeList

	'*******************************************************
	'** 程序名：账目冲账记录表显示窗口
	'*******************************************************

    '** 窗体装载与资源释放函数 ********************************

    Private Sub frmGPReportStrikeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' Today is midnight, so adding 23.9999 hours gives 23:59:59.64 on the same day.
        ' RefreshReport writes this down to the second as 23:59:59, so the default range covers
        ' the whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        Call InitBasic()
        ' The branch can be changed only when both flags are True. Otherwise the combo stays fixed
        ' on the default branch that InitBasic set, and every report is limited to that branch.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' For any other data source type nothing is loaded until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

	'*********************************************************************************'
	'** 窗体变化区函数
	'*********************************************************************************'

	Private Sub ReSizeForm()
        ' The group boxes follow the form's width, and the list fills the lower box. The fixed
        ' pixel offsets keep each control inside its container's border.
        GroupBox1.Width = Me.Width - 7
		GroupBox2.Width = GroupBox1.Width
		GroupBox2.Height = Me.Height - GroupBox2.Top - 27
		ListView1.Width = GroupBox2.Width - 4
		ListView1.Height = GroupBox2.Height - 10
    End Sub

    ''' <summary>
    ''' The handler name belongs to another form, but Handles MyBase.Resize binds it to this form's
    ''' own resize event.
    ''' </summary>
    Private Sub frmReportConsumeTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ' Each entry after the first is written as "number|name". RefreshReport later cuts at the
        ' first "|" to get the branch number, so the format must be kept.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        Dim mintRecordNum, mintLoop As Long
        Dim strInputData As String = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strInputData)
        ' The current branch is left out of this query because it was already added as the second
        ' entry. Without the Where clause it would appear twice.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Single quotes in the branch number are doubled so that they stay inside the SQL string
        ' literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mintRecordNum = mds.Tables(0).Rows.Count
                If mintRecordNum > 0 Then
                    ' Rows.Count is reduced by one because the For bound is inclusive. An empty
                    ' result skips the loop entirely.
                    mintRecordNum = mintRecordNum - 1
                    For mintLoop = 0 To mintRecordNum
                        ' A null number gives an entry like "|Name", and a null name gives "No|".
                        ' Both keep the "|" separator, which RefreshReport relies on.
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("ItemNo")) Then
                            strInputData = Trim(mds.Tables(0).Rows(mintLoop).Item("ItemNo").ToString)
                        Else
                            strInputData = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("ItemText")) Then
                            strInputData = strInputData & "|" & Trim(mds.Tables(0).Rows(mintLoop).Item("ItemText").ToString)
                        Else
                            strInputData = strInputData & "|"
                        End If
                        ComboBox1.Items.Add(strInputData)
                    Next
                End If
            End If
            mds.Clear()
        End If
        '** 设置缺省值 *** 
        strInputData = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting Text selects the current branch by default. This must match the second entry
        ' exactly for the combo to show it as chosen.
        ComboBox1.Text = strInputData
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait panel is still closed and the error is shown, since the branch list may be
' partly filled.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        Dim mmnyValue, mmnyText As Double
        Dim mmnyConsume As Double = 0
        Dim mmnyPayStrike As Double
        Dim mmnyStrike As Double = 0
        mmnyText = 0
        mmnyPayStrike = 0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected row index is remembered before the list is cleared, so the same position
        ' can be selected again after the reload.
        Dim lngSelectedIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        Dim m_itmListNode As System.Windows.Forms.ListViewItem
        Dim mintRecordNum, mintLoop As Long
        Dim mstrStartDate, mstrStopDate, mstrChainNo As String
        ' The branch number is the text before the first "|". For "001|East", InStr returns 4 and
        ' Mid(…, 1, 3) gives "001". Text with no "|" gives an empty string, which later means no
        ' branch filter. "<所有>" is left unchanged and is also treated as all branches.
        mstrChainNo = Trim(ComboBox1.Text)
        If mstrChainNo <> "<所有>" Then
            mintRecordNum = InStr(mstrChainNo, "|")
            If mintRecordNum > 0 Then
                mstrChainNo = Mid(mstrChainNo, 1, mintRecordNum - 1)
            Else
                mstrChainNo = ""
            End If
        End If

        ' The start has no time part, so it means midnight. The stop includes hours, minutes and
        ' seconds from DateTimePicker2. Both bounds are inclusive.
        mstrStartDate = Trim(DateTimePicker1.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker1.Value.Month.ToString("00")) _
                & "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))
        mstrStopDate = Trim(DateTimePicker2.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker2.Value.Month.ToString("00")) _
                & "-" & Trim(DateTimePicker2.Value.Day.ToString("00")) & " " & Trim(DateTimePicker2.Value.Hour.ToString("00")) _
                & ":" & Trim(DateTimePicker2.Value.Minute.ToString("00")) & ":" & Trim(DateTimePicker2.Value.Second.ToString("00"))
        ' Trade_Time is compared against string literals in yyyy-MM-dd form, so the server has to
        ' convert them to dates.
        sqlstr = "Select * From QUAVOTIX_Strike_Balance Where Trade_Time>='" & mstrStartDate & "' And Trade_Time<='" & mstrStopDate & "'"
        ' The branch condition is added only for a real branch number. An empty value or "<所有>"
        ' returns every branch.
        If Trim(mstrChainNo) <> "" And Trim(mstrChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(mstrChainNo), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By Chain_No ASC,List_No ASC"
        ' The dataset left from an earlier run is emptied before being replaced by the new query
        ' result.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mintRecordNum = mds.Tables(0).Rows.Count
                If mintRecordNum > 0 Then
                    mintRecordNum = mintRecordNum - 1
                    ' Each record becomes one row with 12 columns: branch, order, room, score
                    ' name, score value, money value, score date, trade time, strike value, money
                    ' strike, user and cause. A null cell shows a single space and keeps the
                    ' column positions aligned.
                    For mintLoop = 0 To mintRecordNum
                        m_itmListNode = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Chain_No")) Then
                            m_itmListNode.Text = Trim(mds.Tables(0).Rows(mintLoop).Item("Chain_No").ToString)
                        Else
                            m_itmListNode.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Order_No")) Then
                            m_itmListNode.SubItems.Add(Trim(mds.Tables(0).Rows(mintLoop).Item("Order_No").ToString))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Room_No")) Then
                            m_itmListNode.SubItems.Add(Trim(mds.Tables(0).Rows(mintLoop).Item("Room_No").ToString))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Score_Name")) Then
                            m_itmListNode.SubItems.Add(Trim(mds.Tables(0).Rows(mintLoop).Item("Score_Name").ToString))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Score_Value")) Then
                            ' The four numeric columns each add to their own total: Score_Value
                            ' into mmnyConsume, Money_Value into mmnyText, Strike_Value into
                            ' mmnyStrike, and Money_Strike into mmnyPayStrike. Null values are not
                            ' added to any total.
                            mmnyValue = mds.Tables(0).Rows(mintLoop).Item("Score_Value")
                            m_itmListNode.SubItems.Add(Trim(mmnyValue.ToString))
                            mmnyConsume = mmnyConsume + mmnyValue
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Money_Value")) Then
                            mmnyValue = mds.Tables(0).Rows(mintLoop).Item("Money_Value")
                            m_itmListNode.SubItems.Add(Trim(mmnyValue.ToString))
                            mmnyText = mmnyText + mmnyValue
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Score_Date")) Then
                            m_itmListNode.SubItems.Add(Format(mds.Tables(0).Rows(mintLoop).Item("Score_Date"), "yyyy-MM-dd HH:mm"))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Trade_Time")) Then
                            m_itmListNode.SubItems.Add(Format(mds.Tables(0).Rows(mintLoop).Item("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Strike_Value")) Then
                            mmnyValue = mds.Tables(0).Rows(mintLoop).Item("Strike_Value")
                            m_itmListNode.SubItems.Add(Trim(mmnyValue.ToString))
                            mmnyStrike = mmnyStrike + mmnyValue
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Money_Strike")) Then
                            mmnyValue = mds.Tables(0).Rows(mintLoop).Item("Money_Strike")
                            m_itmListNode.SubItems.Add(Trim(mmnyValue.ToString))
                            mmnyPayStrike = mmnyPayStrike + mmnyValue
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("User_Name")) Then
                            m_itmListNode.SubItems.Add(Trim(mds.Tables(0).Rows(mintLoop).Item("User_Name").ToString))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Strike_Cause")) Then
                            m_itmListNode.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(mintLoop).Item("Strike_Cause"))))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        mintRecordNum = mintRecordNum + 1
                        ListView1.Items.Add(m_itmListNode)
                    Next
                    ' The totals row is added only when at least one record came back. Its sums
                    ' sit in columns 5, 6, 9 and 10 so they line up with the values above. For
                    ' example, Score_Value 10 and 5.5 show 15.5 in column 5.
                    m_itmListNode = New ListViewItem
                    m_itmListNode.Text = "合计:"
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(Trim(mmnyConsume.ToString))
                    m_itmListNode.SubItems.Add(Trim(mmnyText.ToString))
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(Trim(mmnyStrike.ToString))
                    m_itmListNode.SubItems.Add(Trim(mmnyPayStrike.ToString))
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    ListView1.Items.Add(m_itmListNode)
                End If
            End If
            mds.Clear()
        End If
        ' The saved index is selected again only if the new list is long enough. Because the list
        ' includes the totals row, the restored selection can land on it. An empty list selects
        ' nothing.
        If ListView1.Items.Count > lngSelectedIndex Then
            ListView1.Items(lngSelectedIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait panel is closed and the error is shown, since the list may hold only the
' rows added before the failure.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The dialog receives the list control itself, not a copy, along with a title and a subtitle.
    ''' The subtitle is built from the picker dates and the current combo text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmListViewPrintSet1 As frmListViewPrintSet
        frmListViewPrintSet1 = New frmListViewPrintSet
        frmListViewPrintSet1.m_objListView = ListView1
        frmListViewPrintSet1.m_strReportTitle = "账目冲账记录表"
        frmListViewPrintSet1.m_strReportSubTitle = "营业日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" _
                & DateTimePicker2.Value.ToString("yyyy-MM-dd") & ", 分店:" & Trim(ComboBox1.Text)
        ' The dialog is modal, so it is disposed only after the user closes it.
        frmListViewPrintSet1.ShowDialog()
        frmListViewPrintSet1.Dispose()
        frmListViewPrintSet1 = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The report is rebuilt using whatever dates and branch are currently set on the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

End Class
