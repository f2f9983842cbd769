''' <summary>
''' Shows cash-check records from GT_CashCheckList in ListView1, filtered by date range, branch and
''' status, and lets permitted users add, edit and delete them. On load, the branch list is filled
''' first (InitBasic), then the role and button rights are applied (RefreshUserPopmp), and only then
''' does RefreshReport run, because both earlier steps set combo box text that RefreshReport reads
''' as filters. The add, edit and delete handlers open frmGTCashCheckEdit or run a delete, then call
''' RefreshReport again. InitBasic, RefreshReport and the delete handler all reuse the shared mds
''' and sqlstr variables.
''' </summary>
Public Class frmGTCashCheck
    Private Sub frmGTCashCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        ' The end picker is set before the start picker moves back. Today plus 23.9999 hours is
        ' 23:59:59 today, and the start becomes midnight 30 days earlier.
        DateTimePicker1.Value = Today()
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-30)
        InitBasic()
        ' The branch selector is enabled only when both chain flags are True; otherwise the
        ' current branch chosen in InitBasic stays fixed.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If

        ' The role list stays disabled because RefreshUserPopmp sets its text from the user's
        ' rights, not from the user's choice.
        ComboBox2.Items.Add("登记")
        ComboBox2.Items.Add("审核1")
        ComboBox2.Items.Add("审核2")
        ComboBox2.Items.Add("审核3")
        ComboBox2.Items.Add("审核4")
        ComboBox2.Text = ""
        ComboBox2.Enabled = False
        ' Each status text here except "<所有>" is matched in RefreshReport to a Check0_Flag value
        ' from 0 to 4; "<所有>" adds no status filter.
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("已登记")
        ComboBox3.Items.Add("已提交")
        ComboBox3.Items.Add("已完成")
        ComboBox3.Items.Add("未通过")
        ComboBox3.Items.Add("已取消")
        ComboBox3.Text = "<所有>"
        ' This must run before RefreshReport because it may change the status filter to "已提交",
        ' which changes what the first load shows.
        RefreshUserPopmp()

        RefreshReport()
    End Sub
    Private Sub RefreshUserPopmp()
        On Error GoTo L0
        ' All three buttons start disabled, so if any rights check fails or raises an error, the
        ' user is left with view-only access.
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        ' The men_bar151 right enables add and edit, and delete also needs men_bar156; this branch
        ' exits early, so it never reaches the reviewer roles below.
        If GetUserLimits("men_bar151") Then '登记
            Button4.Enabled = True
            Button5.Enabled = True
            If GetUserLimits("men_bar156") Then
                Button6.Enabled = True
            End If
            ComboBox2.Text = "登记"
            Exit Sub
        End If
        If GetUserLimits("men_bar151") Then '登记
            ComboBox2.Text = "登记"
        End If
        ' These checks are not exclusive, so the last match wins. For example, a user holding both
        ' men_bar152 and men_bar154 ends up as "审核3". Every reviewer role also narrows the list to
        ' submitted records.
        If GetUserLimits("men_bar152") Then
            ComboBox2.Text = "审核1"
            ComboBox3.Text = "已提交"
        End If
        If GetUserLimits("men_bar153") Then
            ComboBox2.Text = "审核2"
            ComboBox3.Text = "已提交"
        End If
        If GetUserLimits("men_bar154") Then
            ComboBox2.Text = "审核3"
            ComboBox3.Text = "已提交"
        End If
        If GetUserLimits("men_bar155") Then
            ComboBox2.Text = "审核4"
            ComboBox3.Text = "已提交"
        End If
        Exit Sub
' Errors are cleared without any message, leaving whatever state was set before the failure.
L0:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        ' Fixed pixel offsets keep the group boxes inside the form; GroupBox2 takes the height
        ' below its Top minus 27, and the list is inset by 4 and 10.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmGTCashCheck_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;", then the current branch, then every other branch from
    ''' Chain_Infor, each as "number|name". RefreshReport later splits each entry at the first "|".
    ''' </summary>
    Private Sub InitBasic()
        Dim k As Long, i As Long
        Dim m_strOut As String

        On Error GoTo L0
        '-------获取所有分店名称---------------
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ' The current branch comes from the parameter list rather than the query, so it is listed
        ' second even if the query fails.
        m_strOut = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(m_strOut)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is excluded so it does not appear twice, and apostrophes are doubled
        ' so the number stays inside its SQL literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        ' A null number gives an entry like "|Name" and a null name gives "001|",
                        ' so the "|" separator is always there.
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) = False Then
                            m_strOut = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                        Else
                            m_strOut = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemText")) = False Then
                            m_strOut = m_strOut & "|" & Trim(mds.Tables(0).Rows(i)("ItemText").ToString)
                        Else
                            m_strOut = m_strOut & "|"
                        End If
                        ComboBox1.Items.Add(m_strOut)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selecting the current branch here makes the first report show only that branch, not all
        ' branches.
        m_strOut = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = m_strOut
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the current filters, appends a total row when any records match, and
    ''' tries to reselect the row at the previously selected position.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0

        Dim m_Item As ListViewItem
        Dim k As Long, i As Long
        Dim m_strOut As String
        Dim m_intFlag As Integer
        Dim m_strStartTime As String
        Dim m_strEndTime As String
        Dim m_TotalValue As Double = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Only the position is kept, not the record. After a refresh, the same index may point to
        ' a different record or to the total row.
        Dim m_SelIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            m_SelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' Takes the branch number before the first "|". For example, "001|Main" becomes "001",
        ' while text with no "|" becomes "", which means no branch filter.
        Dim m_strChainNo As String = Trim(ComboBox1.Text)
        If m_strChainNo <> "<所有>" Then
            i = InStr(m_strChainNo, "|")
            If i > 0 Then
                m_strChainNo = Mid(m_strChainNo, 1, i - 1)
            Else
                m_strChainNo = ""
            End If
        End If
        ' The start is a bare date, so it compares as that day at midnight. The end carries the
        ' picker's time, usually 23:59:59, so the whole last day is included.
        m_strStartTime = Trim(DateTimePicker1.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker1.Value.Month.ToString("00")) & "-" & Trim(DateTimePicker1.Value.Day.ToString("00"))
        m_strEndTime = Trim(DateTimePicker2.Value.Year.ToString("0000")) & "-" & Trim(DateTimePicker2.Value.Month.ToString("00")) & "-" & Trim(DateTimePicker2.Value.Day.ToString("00")) & " " & Trim(DateTimePicker2.Value.Hour.ToString("00")) & ":" & Trim(DateTimePicker2.Value.Minute.ToString("00")) & ":" & Trim(DateTimePicker2.Value.Second.ToString("00"))
        'Trade_Time='2008-06-23 11:13:36'
        sqlstr = "Select * From GT_CashCheckList Where Trade_Time>='" & m_strStartTime & "' And Trade_Time<='" & m_strEndTime & "'"
        If Trim(m_strChainNo) <> "" And Trim(m_strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(m_strChainNo), "'", "''") & "'"
        End If
        ' The branch variable is reused here to hold the status text; any text not listed below,
        ' such as "<所有>", adds no status condition.
        m_strChainNo = Trim(ComboBox3.Text)
        Select Case m_strChainNo
            Case "已登记"
                sqlstr = sqlstr & " And Check0_Flag=0"
            Case "已提交"
                sqlstr = sqlstr & " And Check0_Flag=1"
            Case "已完成"
                sqlstr = sqlstr & " And Check0_Flag=2"
            Case "未通过"
                sqlstr = sqlstr & " And Check0_Flag=3"
            Case "已取消"
                sqlstr = sqlstr & " And Check0_Flag=4"
        End Select
        sqlstr = sqlstr & " Order By Chain_No ASC,List_No ASC"
        ' Clearing the previous result before the new query keeps stale rows out if the new query
        ' returns nothing.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        m_Item = New ListViewItem
                        ' The first column shows "number|name". A null number with a name gives "
                        ' |Name", which is trimmed to "|Name".
                        If IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) = False Then
                            m_strChainNo = Trim(mds.Tables(0).Rows(i)("Chain_No").ToString)
                        Else
                            m_strChainNo = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Chain_Name")) = False Then
                            m_strChainNo = m_strChainNo & "|" & Trim(mds.Tables(0).Rows(i)("Chain_Name").ToString)
                        End If
                        m_Item.Text = Trim(m_strChainNo)
                        If IsDBNull(mds.Tables(0).Rows(i)("Trade_Time")) = False Then
                            m_Item.SubItems.Add(Format(mds.Tables(0).Rows(i)("Trade_Time"), "yyyy-MM-dd HH:mm"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check_Title")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check_Title").ToString))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If 'Check_Type
                        If IsDBNull(mds.Tables(0).Rows(i)("Check_Type")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check_Type").ToString))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        ' Only non-null values are added to the total. A null shows as "0" but
                        ' adds nothing, so the total always matches the shown numbers.
                        If IsDBNull(mds.Tables(0).Rows(i)("Check_Value")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check_Value").ToString))
                            m_TotalValue = m_TotalValue + mds.Tables(0).Rows(i)("Check_Value")
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check0_User")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check0_User").ToString))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check0_Flag")) = False Then
                            ' A null Check0_Flag counts as 0 and shows as registered; values
                            ' outside 0 to 4 show a blank status.
                            m_intFlag = mds.Tables(0).Rows(i)("Check0_Flag")
                        Else
                            m_intFlag = 0
                        End If
                        Select Case m_intFlag
                            Case 0
                                m_Item.SubItems.Add("已登记")
                            Case 1
                                m_Item.SubItems.Add("已提交")
                            Case 2
                                m_Item.SubItems.Add("已完成")
                            Case 3
                                m_Item.SubItems.Add("未通过")
                            Case 4
                                m_Item.SubItems.Add("已取消")
                            Case Else
                                m_Item.SubItems.Add(" ")
                        End Select
                        If IsDBNull(mds.Tables(0).Rows(i)("Check0_Text")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check0_Text")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        ' For each review level 1 to 4, a flag of 1 means approved, 2 means
                        ' rejected, and anything else, including null, means not yet reviewed.
                        If IsDBNull(mds.Tables(0).Rows(i)("Check1_Flag")) = False Then
                            m_intFlag = mds.Tables(0).Rows(i)("Check1_Flag")
                        Else
                            m_intFlag = 0
                        End If
                        If m_intFlag = 1 Then
                            m_Item.SubItems.Add("已审核")
                        ElseIf m_intFlag = 2 Then
                            m_Item.SubItems.Add("未通过")
                        Else
                            m_Item.SubItems.Add("未审核")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check1_User")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check1_User")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check2_Flag")) = False Then
                            m_intFlag = mds.Tables(0).Rows(i)("Check2_Flag")
                        Else
                            m_intFlag = 0
                        End If
                        If m_intFlag = 1 Then
                            m_Item.SubItems.Add("已审核")
                        ElseIf m_intFlag = 2 Then
                            m_Item.SubItems.Add("未通过")
                        Else
                            m_Item.SubItems.Add("未审核")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check2_User")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check2_User")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check3_Flag")) = False Then
                            m_intFlag = mds.Tables(0).Rows(i)("Check3_Flag")
                        Else
                            m_intFlag = 0
                        End If
                        If m_intFlag = 1 Then
                            m_Item.SubItems.Add("已审核")
                        ElseIf m_intFlag = 2 Then
                            m_Item.SubItems.Add("未通过")
                        Else
                            m_Item.SubItems.Add("未审核")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check3_User")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check3_User")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check4_Flag")) = False Then
                            m_intFlag = mds.Tables(0).Rows(i)("Check4_Flag")
                        Else
                            m_intFlag = 0
                        End If
                        If m_intFlag = 1 Then
                            m_Item.SubItems.Add("已审核")
                        ElseIf m_intFlag = 2 Then
                            m_Item.SubItems.Add("未通过")
                        Else
                            m_Item.SubItems.Add("未审核")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Check4_User")) = False Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Check4_User")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' The Tag holds List_No, which the edit and delete handlers read to
                        ' identify the record.
                        m_Item.Tag = Trim(mds.Tables(0).Rows(i)("List_No").ToString)
                        ' The For upper bound is fixed when the loop starts, so changing k here
                        ' does not change how many rows are read.
                        k = k + 1
                        ListView1.Items.Add(m_Item)
                    Next
                    ' The total row has no Tag. Its 15 subitems match a data row's columns, and
                    ' the sum sits in the fifth column, the same position as Check_Value.
                    m_Item = New ListViewItem
                    m_Item.Text = "合计:"
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(Trim(m_TotalValue.ToString))
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    m_Item.SubItems.Add(" ")
                    ListView1.Items.Add(m_Item)
                End If
            End If
            mds.Clear()
        End If
        ' The old index is reselected only if it still exists. For example, index 5 is skipped
        ' when only 3 rows come back.
        If ListView1.Items.Count > m_SelIndex Then
            ListView1.Items(m_SelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmRep As frmListViewPrintSet

        ' The print form receives the live ListView, so it prints exactly the rows shown,
        ' including the total row, under a subtitle built from both pickers and the branch text.
        frmRep = New frmListViewPrintSet
        frmRep.m_objListView = ListView1
        frmRep.m_strReportTitle = "账目冲账记录表"
        frmRep.m_strReportSubTitle = "营业日期:" + DateTimePicker1.Value.ToString("yyyy-MM-dd") + "至" + DateTimePicker2.Value.ToString("yyyy-MM-dd") + ", 分店:" + Trim(ComboBox1.Text)
        frmRep.ShowDialog()
        frmRep.Dispose()
        frmRep = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        Dim fredit As New frmGTCashCheckEdit
        ' A new record is passed List_No "0" with edit rights; the list reloads only if the dialog
        ' reports a saved change.
        fredit.m_blnNewFlag = True
        fredit.m_blnReadOnly = False
        fredit.m_strListNo = "0"

        fredit.ShowDialog()
        If fredit.m_blnUpdateFlag = True Then
            RefreshReport()
        End If
        fredit.Dispose()
        fredit = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then

                Dim fredit As New frmGTCashCheckEdit
                fredit.m_blnNewFlag = False
                ' The read-only case arises through the double-click path, because a disabled
                ' Button5 cannot be clicked. Users without edit rights can still open records to
                ' view them.
                If Button5.Enabled = False Then
                    fredit.m_blnReadOnly = True
                Else
                    fredit.m_blnReadOnly = False
                End If
                ' The record to open comes from the Tag that RefreshReport set to List_No.
                fredit.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                fredit.ShowDialog()
                If fredit.m_blnUpdateFlag = True Then
                    RefreshReport()
                End If
                fredit.Dispose()
                fredit = Nothing
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The sixth column holds Check0_User, so a record can only be deleted by the user
                ' whose name was recorded there.
                If Trim(ListView1.SelectedItems(0).SubItems(5).Text) <> Trim(main_ParamList.m_strUserName) Then
                    MsgBox("对不起,此条信息不是您登记的,不能删除！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If MsgBox("确实要删除选择申请记录吗？" & vbCrLf & "项目标题:" & Trim(ListView1.SelectedItems(0).SubItems(2).Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = vbYes Then
                    ' Val turns the Tag into a number, so List_No is inserted without quotes, and
                    ' the list reloads only if the delete command reports success.
                    sqlstr = "Delete GT_CashCheckList Where List_No=" & Val(Trim(ListView1.SelectedItems(0).Tag))
                    If RunCommSql(sqlstr, True, False) = True Then
                        RefreshReport()
                    End If
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking reuses the edit handler, so it follows the same selection checks and
        ' read-only rule as Button5.
        Button5_Click(sender, e)
    End Sub

End Class
