''' <summary>
''' Shows a filterable list of booking records from the Web_Order_Inform table, with filters for
''' branch, date field, date range, search text and booking state. On load the form sets default
''' dates and fills the three combo boxes through InitBasic. When the data source type is 0 it then
''' queries straight away through RefreshReport. RefreshReport builds a SQL string from the current
''' control values, runs it through GetDateSet into mds and turns each row into a ListView1 item
''' whose Tag holds the row's ListNo. The print button hands ListView1 to a print dialog, and the
''' edit button or a double-click opens frmBookEdit for the selected item's ListNo. InitBasic and
''' RefreshReport both overwrite the shared sqlstr and mds variables.
''' </summary>
Public Class frmRoomBookDoc

    Private Sub frmGPReportDelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' Sets the end to just under 24 hours after midnight, about 23:59:59.6 today.
        ' RefreshReport uses only the date part of both pickers, so this time of day has no effect
        ' on the query.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        '初始化基础数据
        Call InitBasic()

        ' The branch selector is unlocked only when both flags are true. Otherwise it stays fixed
        ' on the current chain that InitBasic selected.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If

        ' With any other data source type the list stays empty until Button1 is clicked.
        If (main_ParamList.m_intDataSourceType = 0) Then
            Call RefreshReport()
        End If

    End Sub
    ''' <summary>
    ''' The fixed pixel offsets keep GroupBox2's bottom edge and ListView1's edges inside the form's
    ''' client area as the form is resized.
    ''' </summary>
    Private Sub ReSizeForm()

        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportConsumeTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()

        ' Any error leaves the lists as far as they were filled and is shown in a message.
        On Error GoTo L0
        ' Every entry in ComboBox1 is either "<所有>" or "number|name". RefreshReport takes the
        ' branch number as the text before the first "|".
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        '将数据输入到下拉列表框中
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        ComboBox1.Items.Add("<所有>")

        ' These state texts must match the Case labels in RefreshReport exactly. "<所有>", or any
        ' text that matches no Case, adds no state filter.
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("提交")
        ComboBox3.Items.Add("成功")
        ComboBox3.Items.Add("失败")
        ComboBox3.Items.Add("取消")
        ComboBox3.Items.Add("入住")

        ' RefreshReport compares against the first two texts, and any other text, including the
        ' third, filters on CancelTime.
        ComboBox2.Items.Add("登记时间")
        ComboBox2.Items.Add("预到时间")
        ComboBox2.Items.Add("预离时间")


        Dim lngI As Long, lngJ As Long, strLine As String

        '添加连锁信息
        strLine = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strLine)

        ' The current chain is excluded here because it was already added as the second entry. The
        ' IdTemp and Basic_Type columns are selected but never read.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " Where Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "'"
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngJ = 0 To lngI

                        ' A null chain number gives "|name". RefreshReport then extracts an empty
                        ' number and applies no branch filter for that entry.
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("ItemNo"))) Then
                            strLine = Trim(mds.Tables(0).Rows(lngJ).Item("ItemNo").ToString)
                        Else
                            strLine = ""
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("ItemText"))) Then
                            strLine = strLine & "|" & Trim(mds.Tables(0).Rows(lngJ).Item("ItemText").ToString)
                        Else
                            strLine = strLine & "|"
                        End If

                        ComboBox1.Items.Add(strLine)
                    Next
                End If
            End If
            mds.Clear()
        End If

        '将第一个值加入下拉框,并显示初值
        strLine = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Assigning Text selects the current chain as the default branch.
        ComboBox1.Text = strLine
        ComboBox2.Text = "登记时间"
        ComboBox3.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
        '出错处理
L0:
        ' Closes the wait indicator even when loading failed, so the form stays usable.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub
    Private Sub RefreshReport()
        ' On error the list may be partly filled or empty, and the error is shown in a message.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Remembers the selected row so the same position is selected again after reloading. With
        ' no selection it falls back to 0, so the first row is selected.
        Dim intRowIndex As Integer
        intRowIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intRowIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        Dim lngI As Long, lngJ As Long
        Dim strLine As String, strSubItemText As String
        Dim litx As System.Windows.Forms.ListViewItem

        '取选中的分店
        strSubItemText = Trim(ComboBox1.Text)
        ' Takes the branch number before the "|", so "A01|Central" becomes "A01". Text with no "|"
        ' gives an empty number and no branch filter.
        If strSubItemText <> "<所有>" Then
            lngI = InStr(strSubItemText, "|")
            If lngI > 0 Then
                strSubItemText = Mid(strSubItemText, 1, lngI - 1)
            Else
                strSubItemText = ""
            End If
        End If

        Dim strStartDate As String
        Dim strEndDate As String

        ' Both bounds are plain yyyy-MM-dd strings, and the end bound gets " 23:59:59" so that
        ' records anywhere in the end day are included.
        strStartDate = (Trim(DateTimePicker1.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker1.Value.Month.ToString("00"))) + "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))
        strEndDate = (Trim(DateTimePicker2.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker2.Value.Month.ToString("00"))) + "-" & Trim(DateTimePicker2.Value.Day.ToString("00")) & " 23:59:59"

        sqlstr = "Select TradeTime,TradeMan,TradeType,CheckInType,BillState,Send_Flag,Send_Time,StateTemp,"
        sqlstr = sqlstr & "Chain_No,Room_Type,Room_No,Room_Price,CheckIn_Time,CancelTime,Stay_Days,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,VIP_SubTelNo,Remarks,Order_No,ListNo From Web_Order_Inform "

        '查找模式
        If Trim(ComboBox2.Text) = "登记时间" Then
            sqlstr = sqlstr & "Where TradeTime>='" & strStartDate & "' And TradeTime<='" & strEndDate & "'"
        ElseIf Trim(ComboBox2.Text) = "预到时间" Then
            sqlstr = sqlstr & "Where CheckIn_Time>='" & strStartDate & "' And CheckIn_Time<='" & strEndDate & "'"
        Else
            sqlstr = sqlstr & "Where CancelTime>='" & strStartDate & "' And CancelTime<='" & strEndDate & "'"
        End If

        '选中的分店
        If Trim(strSubItemText) <> "" And Trim(strSubItemText) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(strSubItemText, "'", "''") & "'"
        End If


        '搜索模式
        If Trim(TextBox1.Text).Length > 0 Then
            ' The search text must equal one of six columns exactly, or appear anywhere within
            ' Remarks. Quotes are doubled the same way as for the branch.
            Dim strSearch As String = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " And (TradeMan='" & strSearch & "' Or Room_Type='" & strSearch & "' Or Room_No='" & strSearch
            sqlstr = sqlstr & "' Or VIP_SubNo='" & strSearch & "' Or VIP_SubTelNo='" & strSearch & "' Or Order_No='"
            sqlstr = sqlstr & strSearch & "' Or Remarks Like '%" & strSearch & "%')"
        End If

        '状态
        Select Case Trim(ComboBox3.Text)
            ' "提交" also matches null states. In the display below, both 0 and null show as "---".
            Case "提交"
                sqlstr = sqlstr & " And (BillState=0 Or BillState Is Null)"
            Case "成功"
                sqlstr = sqlstr & " And (BillState=1)"
            Case "失败"
                sqlstr = sqlstr & " And (BillState=2)"
            Case "取消"
                sqlstr = sqlstr & " And (BillState=3)"
            Case "入住"
                sqlstr = sqlstr & " And (BillState=4)"
        End Select


        ' Newest registrations come first, whichever date field is used for filtering.
        sqlstr = sqlstr & " Order By TradeTime DESC"
        ' Clears the previous result before replacing it, so an error in the query cannot leave
        ' old rows in mds.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngJ = 0 To lngI

                        ' Reset for every row, so only rows whose state is 2 are coloured.
                        Dim blnShowForeColor As Boolean = False

                        litx = New System.Windows.Forms.ListViewItem

                        '登记时间
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("TradeTime"))) Then
                            litx.Text = Format(mds.Tables(0).Rows(lngJ).Item("TradeTime"), "yyyy-MM-dd HH:mm")
                        Else
                            litx.Text = " "
                        End If

                        '经办人
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("TradeMan"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("TradeMan")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '登记模式
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("TradeType"))) Then
                            ' Type 0 shows as website, and every other value, including null,
                            ' shows as system.
                            If mds.Tables(0).Rows(lngJ).Item("TradeType") = 0 Then
                                litx.SubItems.Add("网站")
                            Else
                                litx.SubItems.Add("系统")
                            End If
                        Else
                            litx.SubItems.Add("系统")
                        End If

                        '登记操作
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("CheckInType"))) Then
                            ' Type 0 or null shows as booking, and any other value shows as
                            ' check-in.
                            If mds.Tables(0).Rows(lngJ).Item("CheckInType") = 0 Then
                                litx.SubItems.Add("预订")
                            Else
                                litx.SubItems.Add("入住")
                            End If
                        Else
                            litx.SubItems.Add("预订")
                        End If

                        '状态
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("BillState"))) Then
                            ' States 1 to 4 have labels. 0 and any other value fall through to
                            ' "---".
                            Select Case mds.Tables(0).Rows(lngJ).Item("BillState")
                                Case 1
                                    litx.SubItems.Add("成功")
                                Case 2
                                    blnShowForeColor = True '标记失败的记录
                                    litx.SubItems.Add("失败")
                                Case 3
                                    litx.SubItems.Add("取消")
                                Case 4
                                    litx.SubItems.Add("入住")
                                Case Else
                                    litx.SubItems.Add("---")
                            End Select
                        Else
                            litx.SubItems.Add("---")
                        End If

                        '发送标志
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Send_Flag"))) Then
                            ' Only a flag of exactly 1 is marked as transmitted, and everything
                            ' else leaves the cell blank.
                            If mds.Tables(0).Rows(lngJ).Item("Send_Flag") = 1 Then
                                litx.SubItems.Add("传输")
                            Else
                                litx.SubItems.Add(" ")
                            End If
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '发送时间
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Send_Time"))) Then
                            litx.SubItems.Add(Format(mds.Tables(0).Rows(lngJ).Item("Send_Time"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '处理结果
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("StateTemp"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("StateTemp")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '分店
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Chain_No"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Chain_No")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '客房类型
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Room_Type"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Room_Type")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '房号
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Room_No"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Room_No")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '房价
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Room_Price"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Room_Price").ToString))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '预到时间
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("CheckIn_Time"))) Then
                            litx.SubItems.Add(Format(mds.Tables(0).Rows(lngJ).Item("CheckIn_Time"), "yyyy-MM-dd"))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '预离时间
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("CancelTime"))) Then
                            litx.SubItems.Add(Format(mds.Tables(0).Rows(lngJ).Item("CancelTime"), "yyyy-MM-dd"))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '预定天数
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Stay_Days"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Stay_Days").ToString))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '会员信息
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("VIP_SubNo"))) Then
                            ' Builds "number|name" for the member. A null name leaves just the
                            ' number, and a null number with a name gives "|name".
                            strLine = Trim(mds.Tables(0).Rows(lngJ).Item("VIP_SubNo"))
                        Else
                            strLine = ""
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("VIP_SubName"))) Then
                            strLine = strLine & "|" & Trim(mds.Tables(0).Rows(lngJ).Item("VIP_SubName"))
                        End If
                        litx.SubItems.Add(strLine)

                        '联系电话
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("VIP_SubTelNo"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("VIP_SubTelNo")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '备注说明
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Remarks"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Remarks")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '酒店订单号
                        If Not (IsDBNull(mds.Tables(0).Rows(lngJ).Item("Order_No"))) Then
                            litx.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Order_No")))
                        Else
                            litx.SubItems.Add(" ")
                        End If

                        '记录序列号
                        litx.Tag = Trim(mds.Tables(0).Rows(lngJ).Item("ListNo").ToString)

                        lngI = lngI + 1
                        If blnShowForeColor = True Then
                            litx.ForeColor = System.Drawing.Color.Red
                            ' Makes the red text apply to every cell in the row, not just the
                            ' first one.
                            litx.UseItemStyleForSubItems = True
                        End If
                        ListView1.Items.Add(litx)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the remembered position only if it still exists. If the new result has fewer
        ' rows, nothing is selected.
        If ListView1.Items.Count > intRowIndex Then
            ListView1.Items.Item(intRowIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        ' On error the list can be empty or partly filled, and the wait indicator is closed before
        ' the message is shown.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Prints whatever ListView1 currently shows. The subtitle repeats the date field, the date
    ''' range and the branch text, so it describes the last query only if the filters have not been
    ''' changed since.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmX As New frmListViewPrintSet
        frmX.m_objListView = ListView1
        frmX.m_strReportTitle = "集团预订信息"
        ' Only the date part of each picker is shown, matching how RefreshReport builds its
        ' bounds.
        frmX.m_strReportSubTitle = Trim(ComboBox2.Text) & ":" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & ", 分店:" & Trim(ComboBox1.Text)
        ' The dialog is modal, so it is disposed only after the user closes it.
        frmX.ShowDialog()
        frmX.Dispose()
        frmX = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the query again with the current filter values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Opens an existing booking for editing, identified by the ListNo stored in the selected
    ''' item's Tag. Any error is cleared without a message, and the list is not refreshed after the
    ''' editor closes.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim frmX As New frmBookEdit
                ' False makes the editor work on the record given by m_strListNo instead of
                ' creating a new booking.
                frmX.m_blnNewBookFlag = False
                frmX.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                frmX.ShowDialog()
                frmX.Dispose()
                frmX = Nothing
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the edit button. The mouse arguments are passed on,
    ''' and the edit handler does not use them.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Call Button4_Click(sender, e)
    End Sub

End Class
