Option Strict Off
Option Explicit On

Public Class frmGPReportDelList

	'*******************************************************
	'** 程序名：账目删除记录表显示窗口
	'*******************************************************

    '** 窗体装载与资源释放函数 ********************************

    Private Sub frmGPReportDelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)

        ' The dates are set before InitBasic and the combo state, so an automatic RefreshReport at
        ' load already reads a full day and the preset branch.
        DateTimePicker1.Value = Today
        ' Stop time is the end of the start day: 23.9999 h is 23 h 59 min 59.64 s, so the picker
        ' holds 23:59:59 and the query string below drops the fraction.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        Call InitBasic()
        ' The branch list can be changed only when both chain flags are set; otherwise the report
        ' stays on the preset branch.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' Only with data source type 0 does the report load on opening; otherwise the query button
        ' must be pressed.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

	'*********************************************************************************'
	'** 窗体变化区函数
	'*********************************************************************************'

	Private Sub ReSizeForm()
        ' Both group boxes and the list are sized from the form so the list fills the space below
        ' the filter bar.
        GroupBox1.Width = Me.Width - 7
		GroupBox2.Width = GroupBox1.Width
		' With a form 800 by 600 and GroupBox2.Top at 60, GroupBox1 becomes 793 wide, GroupBox2
		' 793 by 513, and the list 789 by 503.
		GroupBox2.Height = Me.Height - GroupBox2.Top - 27
		ListView1.Width = GroupBox2.Width - 4
		ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Each resize of the form reruns the layout.
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' The branch list is built as "&lt;所有&gt;", then the current branch as "No|Name", then every
    ''' other branch from Chain_Infor in the same form. The others are in no set order, since the
    ''' query has no Order By.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        ' The wait panel is shown first and closed on both the normal and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        Dim mintRecordNum, mintLoop As Long
        Dim strInputData As String = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strInputData)
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch was already added above, so it is excluded here to avoid a duplicate
        ' entry.
        sqlstr = sqlstr & " Where Chain_No<>?"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mintRecordNum = mds.Tables(0).Rows.Count
                If mintRecordNum > 0 Then
                    mintRecordNum = mintRecordNum - 1
                    For mintLoop = 0 To mintRecordNum
                        ' A null number or name leaves that side of the "|" empty, so every entry
                        ' keeps one separator for RefreshReport to split on.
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
            ' mds is a shared field, so it is cleared after reading rather than left holding this
            ' result.
            mds.Clear()
        End If
        '** 设置缺省值 *** 
        strInputData = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The list is DropDownList, so this text selects the item added above with the same
        ' "No|Name" form.
        ComboBox1.Text = strInputData
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait panel is still closed and the error discarded, so the branch list may be
' partly filled.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list for the chosen dates and branch: one row per deleted-account record, then
    ''' a total row. Finally it tries to reselect the row at the position that was selected before
    ''' the refresh.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim mmnyValue, mmnyText As Double
        Dim mmnyConsume As Double = 0
        Dim objValues As New ArrayList
        mmnyText = 0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim lngSelectedIndex As Integer = 0
        ' The position is kept, not the record. If row 3 was selected and the new list has 3 rows
        ' or fewer, nothing is selected afterwards.
        If ListView1.SelectedItems.Count > 0 Then
            lngSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        Dim m_itmListNode As System.Windows.Forms.ListViewItem
        Dim mintRecordNum, mintLoop As Long
        Dim mstrChainNo As String
        mstrChainNo = Trim(ComboBox1.Text)
        ' "<所有>" is left as it is and adds no filter. "05|Downtown" becomes "05". Text without "|"
        ' becomes empty and also adds no branch filter.
        If mstrChainNo <> "<所有>" Then
            mintRecordNum = InStr(mstrChainNo, "|")
            If mintRecordNum > 0 Then
                mstrChainNo = Mid(mstrChainNo, 1, mintRecordNum - 1)
            Else
                mstrChainNo = ""
            End If
        End If

        '开始日期从当天零点起,结束时间取到秒
        sqlstr = "Select * From QUAVOTIX_Delete_Balance Where Trade_Time>=? And Trade_Time<=?"
        ' Parameters are added in the order of the placeholders: the start date with its time
        ' dropped, the end time as picked, then the branch number only when a filter applies.
        objValues.Add(DateTimePicker1.Value.Date)
        objValues.Add(DateTimePicker2.Value)
        If Trim(mstrChainNo) <> "" And Trim(mstrChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No=?"
            objValues.Add(Trim(mstrChainNo))
        End If
        sqlstr = sqlstr & " Order By Chain_No ASC,List_No ASC"
        ' Any earlier result held in the shared mds is cleared before it is replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mintRecordNum = mds.Tables(0).Rows.Count
                If mintRecordNum > 0 Then
                    mintRecordNum = mintRecordNum - 1
                    For mintLoop = 0 To mintRecordNum
                        ' Each record becomes one row of ten columns. A null field is shown as a
                        ' single space so the later columns keep their positions.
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
                            ' Non-null Score_Value values are added to mmnyConsume and Money_Value
                            ' values to mmnyText, while nulls add nothing. For example, scores of
                            ' 30 and 12.5 plus one null total 42.5.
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
                            ' Both dates are shown to the minute, so the seconds of Trade_Time do
                            ' not appear even though the end filter compares them.
                            m_itmListNode.SubItems.Add(Format(mds.Tables(0).Rows(mintLoop).Item("Score_Date"), "yyyy-MM-dd HH:mm"))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Trade_Time")) Then
                            m_itmListNode.SubItems.Add(Format(mds.Tables(0).Rows(mintLoop).Item("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("User_Name")) Then
                            m_itmListNode.SubItems.Add(Trim(mds.Tables(0).Rows(mintLoop).Item("User_Name").ToString))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mintLoop).Item("Del_Cause")) Then
                            m_itmListNode.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(mintLoop).Item("Del_Cause"))))
                        Else
                            m_itmListNode.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(m_itmListNode)
                    Next
                    '合计行:费用额、付款额
                    m_itmListNode = New ListViewItem
                    ' The total row is added only when the query returned rows. Its two sums fall
                    ' under the Score_Value and Money_Value columns, and its Tag is "0" while data
                    ' rows have none.
                    m_itmListNode.Text = "合计:"
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(Trim(mmnyConsume.ToString))
                    m_itmListNode.SubItems.Add(Trim(mmnyText.ToString))
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.SubItems.Add(" ")
                    m_itmListNode.Tag = "0"
                    ListView1.Items.Add(m_itmListNode)
                End If
            End If
            mds.Clear()
        End If
        ' The saved position is reselected only if the new list, total row included, is long
        ' enough to contain it.
        If ListView1.Items.Count > lngSelectedIndex Then
            ListView1.Items(lngSelectedIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' On any error the wait panel is closed and the error dropped, leaving the list as far as
        ' it was filled.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmListViewPrintSet1 As frmListViewPrintSet
        frmListViewPrintSet1 = New frmListViewPrintSet
        ' The print dialog receives ListView1 itself, total row included. Its subtitle is built
        ' from both dates and the branch text as shown in the combo.
        frmListViewPrintSet1.m_objListView = ListView1
        frmListViewPrintSet1.m_strReportTitle = "账目删除记录表"
        frmListViewPrintSet1.m_strReportSubTitle = "营业日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" _
                & DateTimePicker2.Value.ToString("yyyy-MM-dd") & ", 分店:" & Trim(ComboBox1.Text)
        frmListViewPrintSet1.ShowDialog()
        frmListViewPrintSet1.Dispose()
        frmListViewPrintSet1 = Nothing
    End Sub

    Private Sub frmGPReportDelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only Escape is handled here; it closes the window.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the query with the current dates and branch.
        Call RefreshReport()
    End Sub

End Class
