Option Explicit On

''' <summary>
''' Lists received SMS records within a time range in ListView1, with optional branch and
''' search-text filters, and ends the list with a red total row. Load sets the range and the branch
''' list. The list is then filled either at once or when Button1 is clicked.
''' </summary>
Public Class frmReportSMSRecevList

    Private Sub frmReportSMSRecevList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' 23.9999 hours is 86399.64 seconds, so the end is today at 23:59:59.64. The query formats
        ' it to whole seconds as 23:59:59.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' Other branches can be picked only when both chain flags are set. Otherwise the list
        ' stays fixed on the current branch.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' This must run after ComboBox1.Enabled is set, because InitBasic queries the other
        ' branches only when the list is enabled.
        Call InitBasic()

        TextBox1.Text = ""

        ' With data source type 0 the list loads when the form opens; otherwise it waits for the
        ' query button.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Stretches the two group boxes and the list to follow the form's width and height, keeping
    ''' fixed pixel offsets from the form edges.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportSMSRecevList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBox1 in a fixed order: "&lt;所有&gt;" first, then the current branch, then the
    ''' other branches from Chain_Infor when the list is enabled. It works through the shared sqlstr
    ''' and mds, which RefreshReport also overwrites.
    ''' </summary>
    Private Sub InitBasic()
        Dim i As Long
        Dim j As Long

        Dim strTtype As String

        Dim strText As String

        On Error GoTo ErrorHandle

        ' Every exit path must close this wait overlay. The normal end and ErrorHandle both call
        ' CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()

        ComboBox1.Items.Add("<所有>")

        ' Branch entries are stored as "No|Name". RefreshReport takes the part before the first
        ' "|" as the branch number.
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)

        sqlstr = ""

        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current branch is already added above, so it is left out here to avoid a
            ' duplicate entry.
            sqlstr += " Where Chain_No<>?"
            sqlstr += " Order By IdTemp"

            ' The single parameter fills the one "?" in the Where clause.
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)

            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count

                    If i > 0 Then
                        ' Converts the row count into the last row index. For example, 3 rows give
                        ' i = 2, and the loop runs j = 0, 1, 2.
                        i = i - 1

                        For j = 0 To i
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("Basic_Type")) Then
                                strTtype = Trim(mds.Tables(0).Rows(CInt(j)).Item("Basic_Type"))
                            Else
                                strTtype = ""
                            End If

                            ' Only rows whose Basic_Type is "分店名称" become entries. The query above
                            ' sets that value on every row.
                            Select Case strTtype
                                Case "分店名称"
                                    ' A null branch number gives "|Name" and a null name gives
                                    ' "No|". In both cases the entry still has the separator that
                                    ' RefreshReport splits on.
                                    If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("ItemNo")) Then
                                        strText = Trim(mds.Tables(0).Rows(CInt(j)).Item("ItemNo").ToString)
                                    Else
                                        strText = ""
                                    End If

                                    If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("ItemText")) Then
                                        strText = strText & "|" & Trim(mds.Tables(0).Rows(CInt(j)).Item("ItemText").ToString)
                                    Else
                                        strText = strText & "|"
                                    End If

                                    ComboBox1.Items.Add(strText)
                            End Select
                        Next
                    End If
                End If

                ' Empties the shared dataset so its rows do not carry over into the next query.
                mds.Clear()
            End If
        End If

        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)

        ' The list is DropDownList, so this text only takes effect if it matches an item. The
        ' current branch entry is always added above.
        ComboBox1.Text = strText

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' Errors are swallowed. The waiter is closed so the form is not left covered.
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads ListView1 from Web_SMS_Recev using the picker range, the branch chosen in ComboBox1
    ''' and the search text. It then appends a total row and tries to reselect the previously
    ''' selected position.
    ''' </summary>
    Private Sub RefreshReport()
        Dim i As Long
        Dim j As Long

        Dim intListCount As Integer
        Dim lisVar As System.Windows.Forms.ListViewItem
        Dim objValues As New ArrayList

        Dim strA As String
        Dim strFind As String

        '-------------------------------
        On Error GoTo ErrorHandle
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        i = 0

        intListCount = 0

        ' Stores the index of the first selected row so the same position can be selected after
        ' the reload.
        If ListView1.SelectedItems.Count > 0 Then
            intListCount = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        strA = Trim(ComboBox1.Text)

        ' Turns an entry such as "012|Main" into "012": InStr gives 4, and Mid takes characters 1
        ' to 3. "<所有>" is left as it is so the branch filter below is skipped. An entry with no
        ' "|" becomes "", which filters on an empty branch number.
        If strA <> "<所有>" Then
            j = InStr(strA, "|")

            If j > 0 Then
                strA = Mid(strA, 1, CInt(j - 1))
            Else
                strA = ""
            End If
        End If

        sqlstr = "Select * From Web_SMS_Recev"
        sqlstr += " Where RecevTime>=? And RecevTime<=?"
        objValues.Add(DateTimePicker1.Value)
        objValues.Add(DateTimePicker2.Value)

        ' The branch condition is added only when a specific branch is chosen.
        If Trim(strA) <> "<所有>" Then
            sqlstr += " And Chain_No=?"
            objValues.Add(Trim(strA))
        End If

        ' The search text is bound four times, once per placeholder. Phone and member number must
        ' match exactly, while SMS text and remarks match as a substring. "%" or "_" typed by the
        ' user acts as a LIKE wildcard.
        If Trim(TextBox1.Text) <> "" Then
            '按电话号码、会员号查找,或按短信内容、备注模糊查找
            strFind = Trim(TextBox1.Text)
            sqlstr = sqlstr & " And (SMS_TelNo=? Or SMS_Text Like ? Or VIP_SubNo=? Or Remarks Like ?)"
            objValues.Add(strFind)
            objValues.Add("%" & strFind & "%")
            objValues.Add(strFind)
            objValues.Add("%" & strFind & "%")
        End If
        sqlstr = sqlstr & " Order By RecevTime ASC"

        ' The values in objValues must follow the order of the "?" marks: start, end, branch if
        ' present, then the four search values.
        mds = GetDateSet(sqlstr, objValues.ToArray(), True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then

                    For j = 0 To i - 1
                        ' Columns are added in a fixed order: time, phone, text, branch, member,
                        ' remarks. A null field becomes a single space.
                        lisVar = New System.Windows.Forms.ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("RecevTime")) Then
                            lisVar.Text = Format(mds.Tables(0).Rows(CInt(j)).Item("RecevTime"), "yyyy-MM-dd HH:mm:ss")
                        Else
                            lisVar.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_TelNo")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_TelNo").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_Text")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_Text").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("Chain_No")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("Chain_No")))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        ' The member column shows "No|Name", only the name when there is no
                        ' number, and "" when both are null.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("VIP_SubNo")) Then
                            strA = Trim(mds.Tables(0).Rows(CInt(j)).Item("VIP_SubNo"))
                        Else
                            strA = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("VIP_SubName")) Then
                            If Trim(strA) <> "" Then
                                strA = strA & "|" & mds.Tables(0).Rows(CInt(j)).Item("VIP_SubName")
                            Else
                                strA = mds.Tables(0).Rows(CInt(j)).Item("VIP_SubName")
                            End If
                        End If

                        lisVar.SubItems.Add(strA)

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("Remarks")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("Remarks").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        ' The row's ListNo is kept in Tag. A null ListNo becomes "" through
                        ' ToString.
                        lisVar.Tag() = Trim(mds.Tables(0).Rows(CInt(j)).Item("ListNo").ToString)

                        ListView1.Items.Add(lisVar)
                    Next

                    '合计行:接收条数
                    lisVar = New System.Windows.Forms.ListViewItem
                    ' Shows the number of data rows. For example, 12 rows give "合计:12条". Tag "0"
                    ' and red text set this row apart from record rows.
                    lisVar.Text = "合计:" & Trim(i.ToString) & "条"
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.Tag = "0"
                    lisVar.ForeColor = System.Drawing.Color.Red
                    ListView1.Items.Add(lisVar)

                End If
            End If

            mds.Clear()

        End If

        ' Reselects the same index only if the list is still long enough. For example, index 5
        ' with 3 records plus the total row (4 items) selects nothing.
        If ListView1.Items.Count > intListCount Then
            ListView1.Items(intListCount).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On any error the list keeps the rows added so far, and no message is shown.
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes ListView1 as it currently appears to the print form. The subtitle records the time
    ''' range, the branch entry text and the print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmB As frmListViewPrintSet

        frmB = New frmListViewPrintSet
        frmB.m_objListView = ListView1
        frmB.m_strReportTitle = "短信接收信息表"
        frmB.m_strReportSubTitle = "接收时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  分店:" & Trim(ComboBox1.Text) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")

        frmB.m_blnPageVerTypeFlg = True
        frmB.ShowDialog()
        frmB.Dispose()
        frmB = Nothing

    End Sub

    Private Sub frmReportSMSRecevList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing Escape goes through the same path as the close button.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the query again with the current pickers, branch and search text. This is the only way
    ''' to load the list when the data source type is not 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub


End Class
