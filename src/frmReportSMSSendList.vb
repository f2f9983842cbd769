' Lists short-message send records for a date range in a ListView, with filters for branch, send
' state, minimum text length and a free-text search, and shows the remaining message count. On
' load, InitBasic fills the branch and state combo boxes, then either RefreshReport builds the
' list or, for a nonzero data source type, only RefreshSMSCount runs. RefreshReport reads the
' combo boxes, date pickers and search box, queries through GetDateSet into the shared sqlstr and
' mds, appends a red total row and then refreshes the count label. The print button hands the same
' ListView to a print setup form.
Option Explicit On

Public Class frmReportSMSSendList

    Private Sub frmReportSMSSendList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' The range runs from midnight today to 23.9999 hours later, which is 23:59:59.64, so the
        ' whole current day is covered.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The branch list is enabled only when both flags are true, and this must be set before
        ' InitBasic, which reads ComboBox1.Enabled to decide whether to load the other branches.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()

        TextBox1.Text = ""

        ' For type 0 the full report loads; RefreshReport calls RefreshSMSCount itself at its end,
        ' so the count is updated on both paths.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        Else
            Call RefreshSMSCount()
        End If
    End Sub

    ''' <summary>
    ''' Sizes the filter and list group boxes from the current form size so the ListView fills the
    ''' lower part of the window.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmReportSMSSendList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the branch and state combo boxes; every branch item is "number|name", the format that
    ''' RefreshReport splits at the first "|" to get the branch number.
    ''' </summary>
    Private Sub InitBasic()
        Dim i As Long
        Dim j As Long

        Dim strTtype As String

        Dim strText As String

        On Error GoTo ErrorHandle

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("已发送")
        ComboBox2.Items.Add("未发送")

        ' The "all" entry comes first, then the current branch, so both are present even when the
        ' list is disabled and no query runs.
        ComboBox1.Items.Add("<所有>")

        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strText)

        sqlstr = ""

        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The Where clause leaves out the current branch, which has already been added, so it
            ' is not listed twice; single quotes in the number are doubled for the SQL literal.
            sqlstr += " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
            sqlstr += " Order By IdTemp"

            mds = GetDateSet(sqlstr, True)

            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count

                    If i > 0 Then
                        i = i - 1

                        For j = 0 To i
                            If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("Basic_Type")) Then
                                strTtype = Trim(mds.Tables(0).Rows(CInt(j)).Item("Basic_Type"))
                            Else
                                strTtype = ""
                            End If

                            ' Only rows whose Basic_Type matches the constant selected by the
                            ' query are added; a null type becomes "" and the row is skipped.
                            Select Case strTtype
                                Case "分店名称"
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

                mds.Clear()
            End If
        End If

        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)

        ' The default selection is the current branch, so the first report covers it rather than
        ' all branches.
        ComboBox1.Text = strText

        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' Any error closes the wait indicator and is cleared without a message, leaving whatever items
' were added before the failure.
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the remaining message count from the VIP_Config row with ListNo 1; the label is set to
    ''' 0 first, so a missing row, a null value or an error leaves 0 displayed.
    ''' </summary>
    Private Sub RefreshSMSCount()
        Dim intTemp As Integer

        On Error GoTo ErrorHandle
        intTemp = 0
        LabelA.Text = "剩余条数：" & Trim(intTemp.ToString)

        sqlstr = "Select SMS_LeaveCount From VIP_Config WHERE ListNo=1"
        mds = GetDateSet(sqlstr, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_LeaveCount")) Then
                        intTemp = CInt(mds.Tables(0).Rows(0).Item("SMS_LeaveCount"))
                    End If
                End If
            End If

            mds.Clear()
        End If

        LabelA.Text = "剩余条数：" & Trim(intTemp.ToString)

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the ListView from the current filters, keeping the index of the selected row so the
    ''' same position is reselected after the refresh.
    ''' </summary>
    Private Sub RefreshReport()
        Dim i As Long
        Dim j As Long
        Dim lngSum As Long

        Dim intListCount As Integer
        Dim lisVar As System.Windows.Forms.ListViewItem

        Dim strA As String
        Dim strFind As String

        '-------------------------------
        On Error GoTo ErrorHandle
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        i = 0

        lngSum = 0

        intListCount = 0

        If ListView1.SelectedItems.Count > 0 Then
            intListCount = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        strA = Trim(ComboBox1.Text)

        ' For a branch entry, only the text before the first "|" is kept, for example "001|Main"
        ' gives "001"; text with no "|" becomes "", which then filters on an empty Chain_No.
        If strA <> "<所有>" Then
            j = InStr(strA, "|")

            If j > 0 Then
                strA = Mid(strA, 1, CInt(j - 1))
            Else
                strA = ""
            End If
        End If

        sqlstr = "Select * From Web_SMS_Item"
        sqlstr += " Where TradeTime>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr += " And TradeTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' Rows with a null text length are kept whatever minimum the spinner holds.
        sqlstr += " And (SMS_TextLen >= " & NumericUpDown1.Value.ToString & " Or SMS_TextLen Is Null)"

        ' The branch condition is added for every value except the "all" entry, which passes
        ' through the split above unchanged.
        If Trim(strA) <> "<所有>" Then
            sqlstr += " And Chain_No='" & Replace(Trim(strA), "'", "''") & "'"
        End If

        ' The sent and unsent choices match SMS_State 1 and 0 exactly; the "all" entry adds no
        ' state condition.
        If Trim(ComboBox2.Text) = "已发送" Then
            sqlstr = sqlstr & " And SMS_State=1"
        ElseIf Trim(ComboBox2.Text) = "未发送" Then
            sqlstr = sqlstr & " And SMS_State=0"
        End If

        ' A nonempty search matches phone number, member sub number or account number exactly, and
        ' message text or remarks as a substring; quotes are doubled first.
        If Trim(TextBox1.Text) <> "" Then
            strFind = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " And (SMS_TelNo='" & strFind & "'" & " Or SMS_Text Like '%" & strFind & "%'"
            sqlstr = sqlstr & " Or VIP_SubNo='" & strFind & "' Or SMS_AcconutNo='" & strFind & "'"
            sqlstr = sqlstr & " Or Remarks Like '%" & strFind & "%')"
        End If

        mds = GetDateSet(sqlstr, True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then

                    For j = 0 To i - 1
                        lisVar = New System.Windows.Forms.ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("TradeTime")) Then
                            lisVar.Text = Format(mds.Tables(0).Rows(CInt(j)).Item("TradeTime"), "yyyy-MM-dd HH:mm:ss")
                        Else
                            lisVar.Text = " "
                        End If

                        ' Any positive state shows as sent; zero, negative or null state shows as
                        ' unsent.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_State")) Then
                            If mds.Tables(0).Rows(CInt(j)).Item("SMS_State") > 0 Then
                                lisVar.SubItems.Add("已发")
                            Else
                                lisVar.SubItems.Add("未发")
                            End If
                        Else
                            lisVar.SubItems.Add("未发")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_TelNo")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_TelNo").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_TextLen")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_TextLen").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        ' Only non-null SMS_Count values go into the total; a null count shows a
                        ' blank cell and adds nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_Count")) Then
                            lngSum = lngSum + mds.Tables(0).Rows(CInt(j)).Item("SMS_Count")
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_Count").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_Text")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_Text").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_SendTime")) Then
                            lisVar.SubItems.Add(Format(mds.Tables(0).Rows(CInt(j)).Item("SMS_SendTime"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("Chain_No")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("Chain_No")))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("VIP_SubNo")) Then
                            strA = Trim(mds.Tables(0).Rows(CInt(j)).Item("VIP_SubNo"))
                        Else
                            strA = ""
                        End If

                        ' The member column joins sub number and name as "number|name", or shows
                        ' just one of them when the other is empty or null.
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

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(j)).Item("SMS_Result")) Then
                            lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(j)).Item("SMS_Result").ToString))
                        Else
                            lisVar.SubItems.Add(" ")
                        End If

                        ' The Tag keeps the record's ListNo.
                        lisVar.Tag() = Trim(mds.Tables(0).Rows(CInt(j)).Item("ListNo").ToString)

                        ' Unsent rows are highlighted so they stand out from sent ones.
                        If lisVar.SubItems(1).Text = "未发" Then
                            lisVar.BackColor = System.Drawing.Color.NavajoWhite
                        End If

                        ListView1.Items.Add(lisVar)
                    Next

                    ' The total row shows the record count in the first column and the summed
                    ' SMS_Count in the same column as each row's count; for three rows with counts
                    ' 1, 2 and null it reads 3 records with a total of 3.
                    lisVar = New System.Windows.Forms.ListViewItem
                    lisVar.Text = "合计:" & Trim(i.ToString) & "条"
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(Trim(lngSum.ToString))
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.SubItems.Add(" ")
                    lisVar.ForeColor = System.Drawing.Color.Red
                    ListView1.Items.Add(lisVar)

                End If
            End If

            mds.Clear()

        End If

        ' The saved index is restored only if the new list is long enough; an empty result or a
        ' shorter list leaves nothing selected.
        If ListView1.Items.Count > intListCount Then
            ListView1.Items(intListCount).Selected = True
        End If

        Call RefreshSMSCount()

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' Unlike InitBasic, a failed query reports the error text in a message box after closing the wait
' indicator.
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox("查询失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the ListView and a subtitle built from the date range, the two combo box texts and
    ''' the current time to the print setup form, shows it modally and disposes it afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmB As frmListViewPrintSet

        frmB = New frmListViewPrintSet
        frmB.m_objListView = ListView1
        frmB.m_strReportTitle = "短信发送信息表"
        frmB.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  操作员:" & Trim(ComboBox2.Text) & ",  分店:" & Trim(ComboBox1.Text) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")

        frmB.m_blnPageVerTypeFlg = True
        frmB.ShowDialog()
        frmB.Dispose()
        frmB = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-runs the query with whatever filters are set at the moment of the click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub


End Class
