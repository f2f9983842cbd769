''' <summary>
''' Shows a report of settled bill items for the selected chain and point of sale, filtered by
''' operator and by a settle-time range, all in one list view. On load the chain and the default
''' point of sale come from main_ParamList. InitBasic then fills the operator and point-of-sale
''' combo boxes from the database, and it must run first because RefreshReport reads their text.
''' RefreshReport runs two grouped queries built from those combo boxes and the two date pickers.
''' The list holds per-item detail rows with a totals row, then a blank row, a header row and
''' per-type summary rows with their own totals.
''' </summary>
Public Class frmBillItemRjport
    Private Sub frmBillItemRjport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '得到系统图标
        Call SetFormIcon(Me)

        '初始化日期
        DateTimePicker1.Value = Today
        ' AddHours(23.9999) adds 23 h 59 min 59.64 s, so the default range runs from today
        ' 00:00:00 to 23:59:59 once the pickers are formatted to whole seconds for the queries.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        '交易地
        ComboBox1.Items.Add(Trim(main_ParamList.m_strSelChainNo) & "|" & _
                            Trim(main_ParamList.m_strSelChainName))
        ' Items use the 'number|name' form. The box is then disabled, so the chain stays the one
        ' in main_ParamList, which both report queries read directly instead of reading this box.
        ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & _
                         Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Enabled = False

        '默认分店
        ComboBox3.Items.Add(Trim(main_ParamList.m_strLocalPosNo) & "|" & _
                            Trim(main_ParamList.m_strLocalPosName))
        ' This is added before InitBasic runs, so the point-of-sale loop there can skip it as a
        ' duplicate when its 'number|name' text matches exactly; RefreshReport takes the part
        ' before '|' as Pos_No.
        ComboBox3.Text = Trim(main_ParamList.m_strLocalPosNo) & "|" & _
                         Trim(main_ParamList.m_strLocalPosName)

        '初始化基本基本
        Call InitBasic()

        '刷新
        Call RefreshReport()
    End Sub

    '调整窗体大小
    Private Sub ReSizeForm()
        '分区大小
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        ' GroupBox2 fills the height from its top down to the form's bottom edge, minus a fixed
        ' margin; the list view below is sized from GroupBox2, so it grows and shrinks with the
        ' form.
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        '数据列表
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmBillItemRjport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '重设窗体大小
        Call ReSizeForm()
    End Sub

    '初始化基本基本
    Private Sub InitBasic()
        ' Any failure jumps to L0, which only closes the wait indicator and discards the error, so
        ' the combo boxes keep whatever was added before the fault.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox2.Items.Clear()
        ' '<所有>' is the first operator choice; RefreshReport leaves out the Reck_Man filter when
        ' it is selected.
        ComboBox2.Items.Add("<所有>")

        Dim intCout As Long, Index As Long
        Dim strBasicType As String, strItem As String = Trim(main_ParamList.m_strUserNo) & "|" & _
                                                         Trim(main_ParamList.m_strUserName)
        ' The logged-in user is added up front, which is why the query below excludes the Use_No
        ' equal to the current user.
        ComboBox2.Items.Add(strItem)

        ' One UNION query returns operators (IDTemp 2) whose group's Chain_No is '<所有>' or the
        ' selected chain, plus the points of sale (IDTemp 3) of the selected chain; Order By
        ' IdTemp puts operators first. Single quotes in the values are doubled to keep the SQL
        ' literals intact.
        sqlstr = " Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
        sqlstr = sqlstr & " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
        sqlstr = sqlstr & " And (b.Chain_No ='<所有>' Or b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " And a.Use_No<>'" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT 3 AS IDTemp,'营业点' AS Basic_Type,Pos_Name AS ItemText,Pos_No AS ItemNo FROM Pos_Infor Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        ' The result goes into the shared mds, which RefreshReport reuses for its own queries.
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCout = mds.Tables(0).Rows.Count
                If intCout > 0 Then
                    ' intCout becomes the last row index for the inclusive For loop; with zero
                    ' rows the loop is skipped.
                    intCout = intCout - 1
                    For Index = 0 To intCout
                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(Index).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        ' Basic_Type decides the target box: operators go to ComboBox2 and points
                        ' of sale go to ComboBox3. Any other value, including the empty string
                        ' used for NULL, is ignored.
                        Select Case strBasicType
                            Case "操作员"
                                If Not IsDBNull(mds.Tables(0).Rows(Index).Item("ItemNo")) Then
                                    strItem = Trim(mds.Tables(0).Rows(Index).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(Index).Item("ItemText")) Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(Index).Item("ItemText").ToString)
                                Else
                                    ' A NULL name still yields 'number|', so RefreshReport's part
                                    ' after '|' becomes an empty operator name, and that turns the
                                    ' operator filter off.
                                    strItem = strItem & "|"
                                End If
                                ComboBox2.Items.Add(strItem)
                            Case "营业点"
                                If Not IsDBNull(mds.Tables(0).Rows(Index).Item("ItemNo")) Then
                                    strItem = Trim(mds.Tables(0).Rows(Index).Item("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                ' Unlike the operator branch, a NULL name leaves no '|', for
                                ' example '05'; RefreshReport then finds no separator and uses an
                                ' empty Pos_No.
                                If Not IsDBNull(mds.Tables(0).Rows(Index).Item("ItemText")) Then
                                    strItem = strItem & "|" & Trim(mds.Tables(0).Rows(Index).Item("ItemText").ToString)
                                End If

                                ' Contains compares the full text, so the default point added on
                                ' load is not listed twice.
                                If Not ComboBox3.Items.Contains(strItem) Then ComboBox3.Items.Add(strItem)
                        End Select
                    Next
                End If
            End If
            ' Clearing mds drops the rows once both combo boxes are filled; RefreshReport does the
            ' same after each of its queries.
            mds.Clear()
        End If

        strItem = Trim(main_ParamList.m_strUserNo) & "|" & _
                  Trim(main_ParamList.m_strUserName)
        ' The current user is reselected as the default, so the first report is limited to that
        ' operator's bills.
        ComboBox2.Text = strItem
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '运行报表
    Private Sub RefreshReport()
        ' On error, the list is emptied and the error is shown to the user.
        On Error GoTo L0

        ' These running totals serve the detail section and are reset to zero before the type
        ' summary reuses them.
        Dim douSumCount As Double = 0, douSumValue As Double = 0, douSumRateValue As Double = 0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim douData As Double

        '分店三
        Dim strlocalpos As String = Trim(ComboBox3.Text)
        ' Pos_No is the text before the first '|', so '01|Front' gives '01'. Text without '|'
        ' becomes empty, and '<所有>' is kept unchanged.
        If strlocalpos <> "<所有>" Then
            Dim intCount As Long = InStr(strlocalpos, "|")
            If intCount > 0 Then
                strlocalpos = Mid(strlocalpos, 1, intCount - 1)
            Else
                strlocalpos = ""
            End If
        End If

        '操作员
        Dim strUserName As String = Trim(ComboBox2.Text)
        ' The operator filter uses the name after the first '|', so '007|Li' gives 'Li', because
        ' the query compares Bill_Main.Reck_Man by name. Text without '|' becomes empty.
        If strUserName <> "<所有>" Then
            Dim intCount As Long = InStr(strUserName, "|")
            If intCount > 0 Then
                strUserName = Mid(strUserName, intCount + 1)
            Else
                strUserName = ""
            End If
        End If

        strUserName = Trim(strUserName)

        '刷新
        Dim intIndex As Integer = 0, objItem As ListViewItem
        '得到已选项目
        If ListView1.SelectedItems.Count > 0 Then
            ' The index of the first selected row is kept across the refresh. It stays 0 when
            ' nothing was selected, so the first row gets selected afterwards.
            intIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        sqlstr = "SELECT a.Item_No,a.Item_Name,a.Item_Unite,a.Item_TypeName,a.Item_Price,b.Reck_Man,"
        ' SumRateValue rounds each line's value × rate × 0.01 to two decimals before summing. For
        ' example, Item_Value 120 with Item_Rate 85 gives 102.00 for that line.
        sqlstr = sqlstr & "Sum(a.Item_Count)As SumCount,Sum(a.Item_Value)As SumValue,Sum(Round(a.Item_Value * a.Item_Rate * 0.01,2))As SumRateValue"
        ' Only bills whose Bill_State is '已结' are counted, and bill lines join their bill on
        ' BListNo = List_No.
        sqlstr = sqlstr & " FROM Bill_Item a,Bill_Main b Where(a.BListNo = b.List_No) And b.Bill_State='已结'"
        sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And b.Pos_No='" & Replace(Trim(strlocalpos), "'", "''") & "'"
        ' Reck_Time is compared against 'yyyy-MM-dd HH:mm:ss' strings, and the range is inclusive
        ' at both ends.
        sqlstr = sqlstr & " And b.Reck_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And b.Reck_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        ' The Reck_Man filter is added only when a specific operator name was resolved above.
        If Not strUserName = "" And Not strUserName = "<所有>" Then
            sqlstr = sqlstr & " And b.Reck_Man='" & Replace(strUserName, "'", "''") & "'"
        End If
        ' Grouping includes Reck_Man and Item_Price, so one item appears once for each operator
        ' and each price found in the range.
        sqlstr = sqlstr & " Group By a.Item_No,a.Item_Name,a.Item_Unite,a.Item_TypeName,a.Item_Price,b.Reck_Man"
        sqlstr = sqlstr & " Order By a.Item_No ASC,a.Item_Name ASC"

        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCout As Long = mds.Tables(0).Rows.Count
                If intCout > 0 Then
                    intCout = intCout - 1
                    For Index As Long = 0 To intCout
                        ' Each detail row has nine columns in this order: number, name, unit,
                        ' operator, type, price, count, value and rate value.
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_No")) Then
                            objItem.Text = mds.Tables(0).Rows(Index).Item("Item_No").ToString
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(Index).Item("Item_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(Index).Item("Item_Unite").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Reck_Man")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(Index).Item("Reck_Man").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_TypeName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(Index).Item("Item_TypeName").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_Price")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(Index).Item("Item_Price").ToString))
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumCount")) Then
                            ' Only non-NULL sums feed the running totals; a NULL sum shows '0' and
                            ' adds nothing.
                            douData = mds.Tables(0).Rows(Index).Item("SumCount")
                            objItem.SubItems.Add(Trim(douData.ToString))
                            douSumCount = douSumCount + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumValue")) Then
                            douData = mds.Tables(0).Rows(Index).Item("SumValue")
                            objItem.SubItems.Add(Trim(douData.ToString))
                            douSumValue = douSumValue + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumRateValue")) Then
                            douData = mds.Tables(0).Rows(Index).Item("SumRateValue")
                            objItem.SubItems.Add(Trim(douData.ToString))
                            douSumRateValue = douSumRateValue + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                    ' The totals row is added only when detail rows exist. Its five blanks push
                    ' the three sums under the count, value and rate-value columns.
                    objItem = New ListViewItem()
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(douSumCount.ToString))
                    objItem.SubItems.Add(Trim(douSumValue.ToString))
                    objItem.SubItems.Add(Trim(douSumRateValue.ToString))
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        ' A blank row and a header row are appended whenever the method gets this far, even when
        ' there is no data or no dataset; they separate the detail section from the per-type
        ' summary.
        objItem = New ListViewItem()
        objItem.Text = " "
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        ListView1.Items.Add(objItem)

        objItem = New ListViewItem()
        objItem.Text = " "
        ' Header labels sit in columns 2 to 5 to line up with the summary rows below, which leave
        ' the first column blank.
        objItem.SubItems.Add("项目类型")
        objItem.SubItems.Add("数量")
        objItem.SubItems.Add("金额")
        objItem.SubItems.Add("折后金额")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        ListView1.Items.Add(objItem)

        douSumCount = 0
        douSumValue = 0
        douSumRateValue = 0

        ' This query uses the same filters as the detail query but groups by Item_TypeName only.
        ' The rate column is aliased SumRateVale, and the reader below must use that exact name.
        sqlstr = "SELECT a.Item_TypeName,Sum(a.Item_Count)As SumCount,Sum(a.Item_Value)As SumValue,"
        sqlstr = sqlstr & "Sum(Round(a.Item_Value * a.Item_Rate * 0.01,2))As SumRateVale FROM Bill_Item a,Bill_Main b"
        sqlstr = sqlstr & " Where(a.BListNo = b.List_No) And b.Bill_State='已结'"
        sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And b.Pos_No='" & Replace(Trim(strlocalpos), "'", "''") & "'"
        sqlstr = sqlstr & " And b.Reck_Time>='" & Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And b.Reck_Time<='" & Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        If Not strUserName = "" And Not strUserName = "<所有>" Then
            sqlstr = sqlstr & " And b.Reck_Man='" & Replace(strUserName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Group By a.Item_TypeName Order By a.Item_TypeName ASC"
        mds = GetDateSet(sqlstr, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCout As Long = mds.Tables(0).Rows.Count
                If intCout > 0 Then
                    intCout = intCout - 1
                    For Index As Long = 0 To intCout
                        objItem = New ListViewItem
                        objItem.Text = " "
                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("Item_TypeName")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(Index).Item("Item_TypeName").ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumCount")) Then
                            douData = mds.Tables(0).Rows(Index).Item("SumCount")
                            objItem.SubItems.Add(douData.ToString)
                            douSumCount = douSumCount + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumValue")) Then
                            douData = mds.Tables(0).Rows(Index).Item("SumValue")
                            objItem.SubItems.Add(douData.ToString)
                            douSumValue = douSumValue + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Index).Item("SumRateVale")) Then
                            douData = mds.Tables(0).Rows(Index).Item("SumRateVale")
                            objItem.SubItems.Add(douData.ToString)
                            douSumRateValue = douSumRateValue + douData
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        ' Four trailing blanks pad the row out to the nine columns of the detail
                        ' rows.
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        ListView1.Items.Add(objItem)
                    Next
                    objItem = New ListViewItem()
                    objItem.Text = " "
                    objItem.SubItems.Add("合计:")
                    objItem.SubItems.Add(Trim(douSumCount.ToString))
                    objItem.SubItems.Add(Trim(douSumValue.ToString))
                    objItem.SubItems.Add(Trim(douSumRateValue.ToString))
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' The rows were rebuilt, so the saved index is reselected only if the new list is long
        ' enough; on success the blank and header rows mean index 0 always exists.
        If ListView1.Items.Count > intIndex Then
            ListView1.Items(intIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        ListView1.Items.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '打印
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmTmp As New frmListViewPrintSet
        frmTmp.m_objListView = ListView1
        frmTmp.m_strReportTitle = "营业项目统计表"
        ' The subtitle shows the chain text and the print time taken from Now, not the report's
        ' date range.
        frmTmp.m_strReportSubTitle = "交易地:" & Trim(ComboBox1.Text) & ", " & "营业时间:" & Trim(Now.ToString)
        frmTmp.m_blnPageVerTypeFlg = False
        frmTmp.ShowDialog()
        ' ShowDialog blocks until the print form closes, after which the form is disposed.
        frmTmp.Dispose()
        frmTmp = Nothing
    End Sub

    '关闭
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    '查询
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '刷新
        Call RefreshReport()
    End Sub
End Class
