''' <summary>
''' Shows the outlet's unsettled bills, lets the user add, edit and settle them, and in custom mode
''' adds a customer lookup with per-customer maintenance records and member-account totals. Load
''' restores saved settings, fills the filter combo boxes and loads the bill list, and a one-shot
''' timer then lays the form out. Each bill action opens a modal editor or reckoning dialog and
''' reloads the list only when a dialog reports a change. Choosing a customer in ListView2 fills the
''' detail labels and then reloads ListView3 and the member labels. Every query method here reuses
''' sqlstr and mds, and m_datServerDate links the customer search to the maintenance list.
''' </summary>
Public Class frmBillMain

    Private Sub frmBillMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the row limit on close so that the next Load can restore it into NumericUpDown1;
        ' the value is in effect remembered between openings of the form.
        main_ParamList.m_lngBilMainDefTopCount = NumericUpDown1.Value
    End Sub

    Private Sub frmBillMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Any error raised in this handler jumps to L0 and is cleared, so a failing action never
        ' leaves the form with an unhandled exception.
        On Error GoTo L0

        ' F1 does something only in custom mode, where it moves focus to the customer search box.
        If e.KeyCode = Keys.F1 Then

            If main_ParamList.m_blnCustomFlg = True Then

                TextBox1.Focus()
                Return

            End If

        ElseIf e.KeyCode = Keys.Add Then

            ' Keypad plus opens a new bill only when ListView1 is not focused, because
            ' ListView1_KeyDown handles that key itself while the list has focus.
            If Button4.Enabled = True AndAlso ListView1.Focused = False Then

                Call Button4_Click(sender, e)
                Return

            End If

        ElseIf e.KeyCode = Keys.Enter Then

            ' Enter edits the selected bill, except when ListView1 has focus (its own KeyDown
            ' handler acts) or TextBox1 has focus (where TextBox1_KeyDown runs a customer search
            ' on Enter).
            If Button5.Enabled = True AndAlso ListView1.Focused = False AndAlso TextBox1.Focused = False Then

                Call Button5_Click(sender, e)
                Return

            End If

        ElseIf e.KeyCode = Keys.Subtract Then

            ' Keypad minus opens the reckoning dialog for the selected bill, whichever control has
            ' focus, as long as the user has the permission behind Button6.
            If Button6.Enabled = True Then

                Call Button6_Click(sender, e)
                Return

            End If

        End If

        Exit Sub
L0:
        ' Reached only through On Error; the error is discarded and the key press does nothing
        ' more.
        Err.Clear()

    End Sub

    Private Sub frmBillMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' ComboBox1 holds a single "number|name" entry for the selected chain and is disabled
        ' below, so the chain cannot be changed here; Button2 prints its text in the report
        ' subtitle.
        ComboBox1.Items.Add(Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName))
        ComboBox1.Text = Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName)
        ComboBox1.Enabled = False

        ' The local outlet is added first in the same "number|name" form that RefreshReport splits
        ' at the bar; InitBasic later skips this entry when it meets it again.
        ComboBox2.Items.Add(Trim$(main_ParamList.m_strLocalPosNo) & "|" & Trim$(main_ParamList.m_strLocalPosName))
        ComboBox2.Text = Trim$(main_ParamList.m_strLocalPosNo) & "|" & Trim$(main_ParamList.m_strLocalPosName)

        ' The status filter offers all, unprocessed and processed, and starts on unprocessed so
        ' the maintenance lists at first show only open records.
        ComboBox4.Items.Add("<所有>")
        ComboBox4.Items.Add("未处理")
        ComboBox4.Items.Add("已处理")
        ComboBox4.Text = "未处理"

        UcWaiterFor1.Top = 250

        ' Restores the limit saved in frmBillMain_FormClosing; RefreshCustomInform reads it as the
        ' TOP count of the customer search.
        NumericUpDown1.Value = main_ParamList.m_lngBilMainDefTopCount

        ' RefreshReport runs before InitBasic, so the first load filters on the local outlet
        ' alone. InitBasic then appends the chain's other outlets to ComboBox2.
        RefreshReport()

        ' Fills ComboBox3 with the maintenance types and ComboBox2 with the chain's other outlets.
        Call InitBasic()

        Call main_ParamList.GetLocalChainConfig(False)

        GroupBox3.Left = GroupBox2.Left
        GroupBox3.Width = GroupBox2.Width

        ' The customer panel GroupBox3 is shown only in custom mode; otherwise the bill list's
        ' GroupBox2 is stretched to the bottom of the form, 27 pixels above the edge.
        If main_ParamList.m_blnCustomFlg = True Then
            GroupBox3.Visible = True
        Else
            GroupBox3.Visible = False
            GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        End If

        ' Timer1 fires once after Load has returned and then runs ReSizeForm.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes it a one-shot, so the layout pass runs once and not on
        ' every interval.
        Timer1.Enabled = False
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Enables the new, edit, reckon and add-maintenance buttons according to the user's permission
    ''' for each menu code; RefreshReport calls it on every reload, so permissions are read again
    ''' each time the list is refreshed.
    ''' </summary>
    Private Sub RefreshUserLimit()
        If GetUserLimits("men_bar103") = True Then
            Me.Button4.Enabled = True
        Else
            Me.Button4.Enabled = False
        End If
        If GetUserLimits("men_bar104") = True Then
            Me.Button5.Enabled = True
        Else
            Me.Button5.Enabled = False
        End If
        If GetUserLimits("men_bar106") = True Then
            Me.Button6.Enabled = True
        Else
            Me.Button6.Enabled = False
        End If
        '添加维护
        If GetUserLimits("men_bar120") = True Then
            Button8.Enabled = True
        Else
            Button8.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Lays out the group boxes and lists from the current form size; frmBillMain_Resize and the
    ''' Load timer both call it.
    ''' </summary>
    Private Sub ReSizeForm()

        On Error GoTo L0

        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        If main_ParamList.m_blnCustomFlg = True Then

            ' GroupBox3 is pinned to the bottom: with a form height of 600 and a GroupBox3 height
            ' of 200, its Top becomes 600-200-27 = 373.
            GroupBox3.Top = Me.Height - GroupBox3.Height - 27

            ' If there is more than 27 pixels between the two boxes (for example 373-100-27 = 246
            ' with GroupBox2.Top at 100), the bill list fills the gap and gets a height of 273;
            ' otherwise the customer panel is hidden and the bill list takes the full height.
            If GroupBox3.Top - GroupBox2.Top - 27 > 0 Then

                GroupBox3.Width = GroupBox1.Width
                GroupBox2.Height = GroupBox3.Top - GroupBox2.Top

                GroupBox3.Visible = True

            Else

                GroupBox3.Visible = False
                GroupBox2.Height = Me.Height - GroupBox2.Top - 27

            End If

            Panel1.Width = GroupBox3.Width - 3

            ' GroupBox4 and ListView3 are widened only when GroupBox3 reaches more than 10 pixels
            ' past GroupBox4's left edge, which keeps the computed width positive.
            If GroupBox3.Width > GroupBox4.Left + 10 Then
                GroupBox4.Width = GroupBox3.Width - GroupBox4.Left
                ListView3.Width = GroupBox4.Width - 5
            End If
        Else

            GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        End If

        ' ListView1 follows GroupBox2 with small margins, in both custom and normal mode.
        ListView1.Width = GroupBox2.Width - 3
        ListView1.Height = GroupBox2.Height - 11

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub frmBillMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Loads the maintenance types for ComboBox3 and the chain's outlets for ComboBox2 with one
    ''' UNION query, then sorts each row into the right combo by its Basic_Type column.
    ''' </summary>
    Private Sub InitBasic()
        '初始化基础数据 
        Dim l_lngCount As Long
        Dim l_lngN As Long
        Dim l_strBasicType As String
        Dim l_strItemText As String

        On Error GoTo L0

        ComboBox3.Items.Add("<所有>")
        ComboBox3.Text = "<所有>"

        ' IDTemp 1 marks maintenance-type rows and IDTemp 2 marks outlet rows, and ordering by
        ' IDTemp returns all types before the outlets; for type rows the ItemNo column is just the
        ' constant '1'.
        sqlstr = " Select 1 As IDTemp,Basic_Type,Item_Value As ItemText,'1' as ItemNo From Pmbasic_Inform Where Basic_Type='维护类型'"
        sqlstr = sqlstr & " And Item_Temp='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        sqlstr = sqlstr & " UNION SELECT 2 AS IDTemp,'营业点' AS Basic_Type,Pos_Name AS ItemText,Pos_No AS ItemNo FROM Pos_Infor Where Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, False)
        ' A Nothing result or an empty table adds no items, so ComboBox3 is left with only its all
        ' entry and ComboBox2 with only the local outlet.
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    ' The row count is turned into the last index, so three rows are read as
                    ' indexes 0 through 2.
                    l_lngCount = l_lngCount - 1
                    For l_lngN = 0 To l_lngCount

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Basic_Type")) = False Then
                            l_strBasicType = Trim$(mds.Tables(0).Rows(l_lngN).Item("Basic_Type"))
                        Else
                            l_strBasicType = ""
                        End If

                        ' A row whose Basic_Type is null or unexpected becomes an empty string
                        ' here and matches neither Case, so it is skipped.
                        Select Case l_strBasicType

                            Case "维护类型"

                                If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("ItemText")) = False Then
                                    l_strItemText = Trim$(mds.Tables(0).Rows(l_lngN).Item("ItemText").ToString)
                                Else
                                    l_strItemText = ""
                                End If
                                ComboBox3.Items.Add(l_strItemText)

                            Case "营业点"

                                ' Outlet items are built as "number|name", for example "002|Hall";
                                ' if the name is null the entry is just "002", which RefreshReport
                                ' turns into an empty outlet number because it has no bar.
                                If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("ItemNo")) = False Then
                                    l_strItemText = Trim$(mds.Tables(0).Rows(l_lngN).Item("ItemNo").ToString)
                                Else
                                    l_strItemText = ""
                                End If

                                If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("ItemText")) = False Then
                                    l_strItemText = l_strItemText & "|" & Trim$(mds.Tables(0).Rows(l_lngN).Item("ItemText").ToString)
                                End If
                                ' The Contains check drops the local outlet, which Load has
                                ' already added, and any duplicate row.
                                If Not ComboBox2.Items.Contains(l_strItemText) Then ComboBox2.Items.Add(l_strItemText)

                        End Select

                    Next
                End If
            End If
            ' Clearing mds empties its tables before the next query reuses the same variable.
            mds.Clear()
        End If

        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Reloads the unsettled bills of the selected chain and outlet into ListView1, keeping the
    ''' selected row position, and shows a wait message while the remote query runs.
    ''' </summary>
    Private Sub RefreshReport()

        Dim l_datBillMadeTime As Date

        Dim l_lngSelectIdx As Integer
        Dim l_lngCount As Long
        Dim l_lngN As Long
        Dim l_objItem As System.Windows.Forms.ListViewItem
        Dim l_strPosNo As String
        Dim l_lngChartNo As Long

        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Call RefreshUserLimit()

        ' ComboBox2 text "001|Main Hall" gives a bar position of 4, and Mid$ over characters 1 to
        ' 3 gives outlet number "001"; text without a bar gives an empty outlet number.
        l_strPosNo = Trim$(ComboBox2.Text)
        If l_strPosNo <> "<所有>" Then
            l_lngChartNo = InStr(l_strPosNo, "|")
            If l_lngChartNo > 0 Then
                l_strPosNo = Mid$(l_strPosNo, 1, l_lngChartNo - 1)
            Else
                l_strPosNo = ""
            End If
        End If

        ' The index of the selected row is remembered before clearing, so after the reload the row
        ' at the same position is selected again.
        l_lngSelectIdx = 0
        If ListView1.SelectedItems.Count > 0 Then
            l_lngSelectIdx = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' Only bills in the unsettled state, Bill_State '未结', are listed, sorted by List_No so the
        ' row order stays stable across reloads.
        sqlstr = "Select List_No,Bill_No,Made_Time,Custom_Name,Custom_Count,VIP_SubNo,Remarks,Item_Count,Item_Value"
        sqlstr = sqlstr & " From Bill_Main Where Bill_State='未结'"
        sqlstr = sqlstr & " And Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        sqlstr = sqlstr & " And Pos_No='" & Replace(Trim$(l_strPosNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By List_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1

                    For l_lngN = 0 To l_lngCount

                        ' Column order is bill number, made time, customer name, customer count,
                        ' VIP sub-number, item count, item value and remarks; null text becomes a
                        ' single space and null counts or values become "0".
                        l_objItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Bill_No")) = False Then
                            l_objItem.Text = mds.Tables(0).Rows(l_lngN).Item("Bill_No").ToString
                        Else
                            l_objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Made_Time")) = False Then
                            l_datBillMadeTime = CDate(mds.Tables(0).Rows(l_lngN).Item("Made_Time"))
                            l_objItem.SubItems.Add(Trim$(l_datBillMadeTime.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Name")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Name")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Count")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Count").ToString))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("VIP_SubNo")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("VIP_SubNo")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Item_Count")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Item_Count").ToString))
                        Else
                            l_objItem.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Item_Value")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Item_Value").ToString))
                        Else
                            l_objItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Remarks")) = False Then
                            l_objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Remarks")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        ' The Tag keeps the bill's List_No, which Button5 and Button6 pass to the
                        ' edit and reckoning dialogs as the key.
                        l_objItem.Tag = Trim$(mds.Tables(0).Rows(l_lngN).Item("List_No").ToString)
                        ListView1.Items.Add(l_objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' With a saved index of 5 and only 3 rows after the reload nothing is selected; with index
        ' 0 the first row is selected whenever there is at least one row.
        If ListView1.Items.Count > l_lngSelectIdx Then
            ListView1.Items(l_lngSelectIdx).Selected = True
        End If

        ' The wait message is closed on the normal path here and in L0 on the error path, so it is
        ' not left open after a failed query.
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Hands ListView1 itself to the print setup dialog, with a subtitle made of the chain text and
    ''' the current time, and disposes the dialog after it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim l_objfrmLvPrintSet As frmListViewPrintSet
        l_objfrmLvPrintSet = New frmListViewPrintSet

        l_objfrmLvPrintSet.m_objListView = ListView1
        l_objfrmLvPrintSet.m_strReportTitle = "营业账单管理"
        l_objfrmLvPrintSet.m_strReportSubTitle = "交易地:" & Trim$(ComboBox1.Text) & ", 营业时间:" & Trim$(Now.ToString)
        l_objfrmLvPrintSet.ShowDialog()
        l_objfrmLvPrintSet.Dispose()
        l_objfrmLvPrintSet = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Creates a new bill; no Enabled check is made here, so the keyboard route in
    ''' frmBillMain_KeyDown checks Button4.Enabled before calling.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim l_blnIsRetReck As Boolean
        Dim l_blnUpdateFlag As Boolean
        Dim l_strListNo As String

        Dim l_objfrmBillEdit As frmBillEdit
        l_objfrmBillEdit = New frmBillEdit

        l_objfrmBillEdit.m_blnNewFlag = True
        ' List number "0" together with m_blnNewFlag marks a new bill; the editor's m_strListNo is
        ' read back after the dialog closes and is the number used for reckoning.
        l_objfrmBillEdit.m_strListNo = "0"
        l_objfrmBillEdit.ShowDialog()
        ' The three results are copied before Dispose so they can still be used after the editor
        ' is gone.
        l_blnIsRetReck = l_objfrmBillEdit.m_blnIsRetReck
        l_blnUpdateFlag = l_objfrmBillEdit.m_blnUpdateFlag
        l_strListNo = l_objfrmBillEdit.m_strListNo
        l_objfrmBillEdit.Dispose()
        l_objfrmBillEdit = Nothing

        ' If the editor asks to settle straight away, the reckoning dialog opens in automatic
        ' mode, and the list is reloaded if either dialog reports an update, at most once.
        If l_blnIsRetReck = True Then

            Dim l_objfrmBillReck As frmBillReck
            l_objfrmBillReck = New frmBillReck
            l_objfrmBillReck.m_strListNo = Trim$(l_strListNo)
            l_objfrmBillReck.m_blnAutoReckonFlag = True
            l_objfrmBillReck.ShowDialog()

            ' Reloading after the reckoning dialog closes, and not between the two dialogs, means
            ' a bill saved by the editor but not settled is still shown.
            If l_objfrmBillReck.m_blnUpdateFlag = True Then
                RefreshReport()
            Else
                If l_blnUpdateFlag = True Then
                    RefreshReport()
                End If
            End If
            l_objfrmBillReck.Dispose()
            l_objfrmBillReck = Nothing

        Else
            If l_blnUpdateFlag = True Then
                RefreshReport()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Edits the selected bill and can go on to settle it, in the same way as Button4_Click but for
    ''' an existing List_No.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim l_blnIsRetReck As Boolean
        Dim l_blnUpdateFlag As Boolean

        ' Keys and double clicks reach this method without going through the button, so this check
        ' applies the edit permission to them too.
        If Button5.Enabled = False Then Exit Sub

        If ListView1.SelectedItems.Count > 0 Then

            Dim l_objfrmBillEdit As frmBillEdit
            l_objfrmBillEdit = New frmBillEdit
            l_objfrmBillEdit.m_blnNewFlag = False
            l_objfrmBillEdit.m_strListNo = Trim$(ListView1.SelectedItems(0).Tag)
            l_objfrmBillEdit.ShowDialog()
            l_blnIsRetReck = l_objfrmBillEdit.m_blnIsRetReck
            l_blnUpdateFlag = l_objfrmBillEdit.m_blnUpdateFlag
            l_objfrmBillEdit.Dispose()
            l_objfrmBillEdit = Nothing

            If l_blnIsRetReck = True Then

                Dim l_objfrmBillReck As frmBillReck
                l_objfrmBillReck = New frmBillReck
                ' The Tag is read from the selection again; it still names the same bill, because
                ' no reload has run since the editor closed.
                l_objfrmBillReck.m_strListNo = Trim$(ListView1.SelectedItems(0).Tag)
                l_objfrmBillReck.m_blnAutoReckonFlag = True
                l_objfrmBillReck.ShowDialog()

                If l_objfrmBillReck.m_blnUpdateFlag = True Then
                    RefreshReport()
                Else
                    If l_blnUpdateFlag = True Then
                        RefreshReport()
                    End If
                End If
                l_objfrmBillReck.Dispose()
                l_objfrmBillReck = Nothing

            Else
                If l_blnUpdateFlag = True Then
                    RefreshReport()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double click on a bill behaves like Button5, including its permission check.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button5_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the reckoning dialog for the selected bill in manual mode (m_blnAutoReckonFlag is not
    ''' set) and reloads the list only if it reports an update.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Same guard as Button5_Click, because the keypad keys and ListView1_KeyDown call this
        ' method directly.
        If Button6.Enabled = False Then Exit Sub

        If ListView1.SelectedItems.Count > 0 Then

            Dim l_objfrmBillReck As frmBillReck
            l_objfrmBillReck = New frmBillReck
            l_objfrmBillReck.m_strListNo = Trim$(ListView1.SelectedItems(0).Tag)
            l_objfrmBillReck.ShowDialog()
            If l_objfrmBillReck.m_blnUpdateFlag = True Then
                RefreshReport()
            End If
            l_objfrmBillReck.Dispose()
            l_objfrmBillReck = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Because the form has KeyPreview on, a key pressed in ListView1 first reaches
    ''' frmBillMain_KeyDown and then this handler. While ListView1 has focus, frmBillMain_KeyDown
    ''' leaves Enter and keypad plus to this handler, so one press runs one action.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button5_Click(sender, e)
        ElseIf e.KeyCode = Keys.Add Then
            Call Button6_Click(sender, e)
        End If
    End Sub

#Region ""


    ''' <summary>
    ''' Server date taken by RefreshCustomInform when the today filter is on;
    ''' RefreshCustomServiceList reads it to limit records to that day, so it is only meaningful
    ''' after a customer search has run with CheckBox1 checked.
    ''' </summary>
    Private m_datServerDate As Date


#Region "客户基本信息"

    ''' <summary>
    ''' Searches customers for the local chain into ListView2, either by every field in TextBox1 or,
    ''' with CheckBox1 checked, among those with maintenance records dated today on the server that
    ''' match the type and state filters.
    ''' </summary>
    Private Sub RefreshCustomInform()

        Dim l_lngN As Int32
        Dim l_lngC As Int64

        Dim l_strC As String

        Dim l_datMP_Time As Date

        Dim objItem As System.Windows.Forms.ListViewItem

        Dim l_lngSelectIdx As Int32

        On Error GoTo L0

        ' The selection index is always 0 here, so after each search the first customer, if there
        ' is one, is selected and its details load through ListView2_SelectedIndexChanged.
        l_lngSelectIdx = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ListView2.Items.Clear()

        ' Checked means a today-only search joined to the maintenance table; unchecked means a
        ' plain customer search limited by NumericUpDown1.
        If CheckBox1.Checked = True Then

            ' The date is taken from the server, not from the local clock, and is kept in
            ' m_datServerDate for the service list that follows.
            m_datServerDate = GetServerDate(True)

            l_strC = m_datServerDate.ToString("yyyy-MM-dd")

            sqlstr = "SELECT a.Custom_No,a.Custom_Name,a.Custom_TelNo,a.Custom_Remarks,a.List_No,a.Custom_Address,a.Custom_CarNo"
            sqlstr = sqlstr & ",a.Custom_CarColor,a.Custom_CarType,a.VIP_No,a.BX_Company,a.BX_EndDay,a.BX_Remarks"
            ' The day window runs from "yyyy-MM-dd" (midnight) to "yyyy-MM-dd 23:59:59" of the
            ' same server date.
            sqlstr = sqlstr & " From Pos_Custom_Infor a,Pos_Custom_MPList b Where b.Custom_ListNo=a.List_No"
            sqlstr = sqlstr & " And a.Chain_No='" & Trim$(main_ParamList.m_strLocalChainNo) & "'"
            sqlstr = sqlstr & " And (b.MP_Time>='" & l_strC & "' And b.MP_Time<='" & l_strC & " 23:59:59')"

            ' Search text matches customer number, name, address and plate anywhere in the value,
            ' but ID number and phone only from the start; single quotes are doubled inside the
            ' literals.
            If Trim$(TextBox1.Text) <> "" Then
                sqlstr = sqlstr & " And (a.Custom_No Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or a.Custom_Name Like '%" & Replace(Trim$(TextBox1.Text), "'", "''")
                sqlstr = sqlstr & "%' Or a.Custom_IDNo Like '" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or a.Custom_TelNo Like '" & Replace(Trim$(TextBox1.Text), "'", "''")
                sqlstr = sqlstr & "%' Or a.Custom_Address Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or a.Custom_CarNo Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%')"
            End If

            l_strC = Trim$(ComboBox3.Text)
            If l_strC <> "" And l_strC <> "<所有>" Then
                sqlstr = sqlstr & " And b.MP_Type='" & Replace(l_strC, "'", "''") & "'"
            End If

            l_strC = Trim$(ComboBox4.Text)
            If l_strC <> "" And l_strC <> "<所有>" Then
                sqlstr = sqlstr & " And b.MP_State='" & Replace(l_strC, "'", "''") & "'"
            End If

            ' A customer with several matching maintenance records would appear once for each
            ' record, so grouping on every selected column leaves one row per customer.
            sqlstr = sqlstr & " Group By a.Custom_No,a.Custom_Name,a.Custom_TelNo,a.Custom_Remarks,a.List_No,a.Custom_Address"
            sqlstr = sqlstr & ",a.Custom_CarNo,a.Custom_CarColor,a.Custom_CarType,a.VIP_No,a.BX_Company,a.BX_EndDay,a.BX_Remarks"
            sqlstr = sqlstr & " Order By a.Custom_No ASC"

            mds = GetDateSet(sqlstr, False)

        Else

            ' A limit of 200 gives "SELECT Top 200 ..."; any value above 5000 drops the TOP clause
            ' and returns every match.
            If NumericUpDown1.Value <= 5000 Then
                sqlstr = "SELECT Top " & NumericUpDown1.Value.ToString & " Custom_No,Custom_Name,Custom_TelNo,Custom_Remarks,List_No,Custom_Address"
            Else
                sqlstr = "SELECT Custom_No,Custom_Name,Custom_TelNo,Custom_Remarks,List_No,Custom_Address"
            End If

            sqlstr = sqlstr & ",Custom_CarNo,Custom_CarColor,Custom_CarType,VIP_No,BX_Company,BX_EndDay,BX_Remarks"
            sqlstr = sqlstr & " From Pos_Custom_Infor Where Chain_No='" & Trim$(main_ParamList.m_strLocalChainNo) & "'"

            If Trim$(TextBox1.Text) <> "" Then
                sqlstr = sqlstr & " And (Custom_No Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or Custom_Name Like '%" & Replace(Trim$(TextBox1.Text), "'", "''")
                sqlstr = sqlstr & "%' Or Custom_IDNo Like '" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or Custom_TelNo Like '" & Replace(Trim$(TextBox1.Text), "'", "''")
                sqlstr = sqlstr & "%' Or Custom_Address Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%' Or Custom_CarNo Like '%" & Replace(Trim$(TextBox1.Text), "'", "''") & "%')"
            End If

            sqlstr = sqlstr & " Order By Custom_No ASC"

            ' Both branches leave their result in mds, which the shared loop below reads.
            mds = GetDateSet(sqlstr, True)

        End If

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                l_lngC = mds.Tables(0).Rows.Count
                If l_lngC > 0 Then
                    l_lngC = l_lngC - 1
                    For l_lngN = 0 To l_lngC
                        objItem = New ListViewItem

                        ' Column positions matter: subitem 1 is name, 2 phone, 3 remarks, 4 plate,
                        ' 5 car type, 6 colour, 7 address, 8 VIP number, 9 to 11 insurance
                        ' company, end day and remarks, and ListView2_SelectedIndexChanged reads
                        ' them by these indexes.
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_No")) = False Then
                            objItem.Text = mds.Tables(0).Rows(l_lngN).Item("Custom_No").ToString
                        Else
                            objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Name")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_TelNo")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_TelNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Remarks")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_CarNo")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_CarNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_CarType")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_CarType").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_CarColor")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_CarColor").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Address")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Address").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("VIP_No")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("VIP_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        '保险公司
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("BX_Company")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("BX_Company").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        '保险期限
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("BX_EndDay")) = False Then
                            l_datMP_Time = CDate(mds.Tables(0).Rows(l_lngN).Item("BX_EndDay"))
                            objItem.SubItems.Add(l_datMP_Time.ToString("yyyy-MM-dd"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        '保险描述
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("BX_Remarks")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("BX_Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        objItem.Tag = Trim$(mds.Tables(0).Rows(l_lngN).Item("List_No").ToString)
                        ListView2.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Selecting the first row raises SelectedIndexChanged, which fills the detail labels,
        ' ListView3 and the member totals for that customer.
        If ListView2.Items.Count > l_lngSelectIdx Then
            ListView2.Items(l_lngSelectIdx).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()


        Exit Sub
L0:
        ' On failure the wait message closes and the error is cleared, leaving ListView2 with
        ' whatever rows were added before the error.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Clears the old customer details before searching, so stale labels and maintenance rows do
    ''' not remain when the search finds nothing.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ClearCustomInform()
        RefreshCustomInform()

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the search without clearing the details first;
    ''' frmBillMain_KeyDown leaves Enter alone while this box has focus.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            RefreshCustomInform()
        End If


    End Sub

    ''' <summary>
    ''' Opens the customer report for the selected customer, passing its number, name and List_No
    ''' from the Tag.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick

        On Error GoTo L0

        Dim l_rptfrmPosCustomReport As frmPosCustomReport

        If ListView2.SelectedItems.Count > 0 Then

            l_rptfrmPosCustomReport = New frmPosCustomReport

            l_rptfrmPosCustomReport.m_strCustomNo = Trim$(ListView2.SelectedItems(0).Text)
            l_rptfrmPosCustomReport.m_strCustomName = Trim$(ListView2.SelectedItems(0).SubItems(1).Text)
            l_rptfrmPosCustomReport.m_strCustomListNo = Trim$(ListView2.SelectedItems(0).Tag)

            l_rptfrmPosCustomReport.ShowDialog()
            l_rptfrmPosCustomReport.Dispose()
            l_rptfrmPosCustomReport = Nothing
        End If

        Exit Sub
L0:
        Err.Clear()


    End Sub

    ''' <summary>
    ''' Fills the detail labels from the selected customer's row and then loads its maintenance
    ''' records and member totals; when the selection becomes empty everything is cleared.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

        On Error GoTo L0

        If ListView2.SelectedItems.Count > 0 Then

            ' Subitem indexes follow the column order built in RefreshCustomInform, so a change to
            ' that order must be matched here.
            LabelT1.Text = "客户名称: " & Trim$(ListView2.SelectedItems(0).SubItems(1).Text)

            LabelT2.Text = "车牌号码: " & Trim$(ListView2.SelectedItems(0).SubItems(4).Text)
            LabelT3.Text = "车辆颜色: " & Trim$(ListView2.SelectedItems(0).SubItems(6).Text)
            LabelT4.Text = "品牌型号: " & Trim$(ListView2.SelectedItems(0).SubItems(5).Text)
            LabelT5.Text = "联系地址: " & Trim$(ListView2.SelectedItems(0).SubItems(7).Text)
            LabelT6.Text = "联系电话: " & Trim$(ListView2.SelectedItems(0).SubItems(2).Text)
            LabelT7.Text = "备注: " & Trim$(ListView2.SelectedItems(0).SubItems(3).Text)

            LabelT8.Text = "保险公司: " & Trim$(ListView2.SelectedItems(0).SubItems(9).Text)
            LabelT9.Text = "保险期限: " & Trim$(ListView2.SelectedItems(0).SubItems(10).Text)
            LabelT10.Text = "保险说明: " & Trim$(ListView2.SelectedItems(0).SubItems(11).Text)

            LabelTV1.Text = "会员账户: " & Trim$(ListView2.SelectedItems(0).SubItems(8).Text)
            ' The member totals are reset to bare captions first, so if no VIP_Main row or value
            ' is found they stay empty and not the previous customer's.
            LabelTV2.Text = "账户余额:"
            LabelTV3.Text = "当前积分:"
            LabelTV4.Text = "累计消费:"

            ' Maintenance records are looked up by customer number, taken from the item text, not
            ' by the List_No in the Tag.
            RefreshCustomServiceList(Trim$(ListView2.SelectedItems(0).Text))

            Call RefreshCustomVIPInform(Trim$(ListView2.SelectedItems(0).SubItems(8).Text))

        Else
            ' ListView raises this event for the deselection as well, so moving to another
            ' customer clears first and then fills.
            Call ClearCustomInform()
        End If

        Exit Sub

L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Resets every detail and member label to its caption and empties the maintenance list.
    ''' </summary>
    Private Sub ClearCustomInform()
        On Error GoTo L0
        LabelT1.Text = "客户名称: "
        LabelT2.Text = "车牌号码: "
        LabelT3.Text = "车辆颜色: "
        LabelT4.Text = "品牌型号: "
        LabelT5.Text = "联系地址: "
        LabelT6.Text = "联系电话: "
        LabelT7.Text = "备注: "

        LabelT8.Text = "保险公司: "
        LabelT9.Text = "保险期限: "
        LabelT10.Text = "保险说明: "

        LabelTV1.Text = "会员账户:"
        LabelTV2.Text = "账户余额:"
        LabelTV3.Text = "当前积分:"
        LabelTV4.Text = "累计消费:"

        ListView3.Items.Clear()

        Exit Sub

L0:
        Err.Clear()

    End Sub


#End Region


#Region "客户维护信息"

    ''' <summary>
    ''' Loads one customer's maintenance records into ListView3, newest first, using the same type
    ''' and state filters and, with CheckBox1 checked, the same server day as the customer search.
    ''' </summary>
    Private Sub RefreshCustomServiceList(ByVal p_strCustom_No As String)

        Dim l_lngN As Int32
        Dim l_lngC As Int64

        Dim l_strC As String

        Dim l_datMP_Time As Date

        Dim objItem As System.Windows.Forms.ListViewItem
        Dim l_lngSelectIdx As Int32

        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        l_lngSelectIdx = 0
        If ListView3.SelectedItems.Count > 0 Then
            l_lngSelectIdx = ListView3.SelectedItems(0).Index
        End If

        ListView3.Items.Clear()

        sqlstr = "Select a.*,b.Custom_No,b.Custom_Name From Pos_Custom_MPList a,Pos_Custom_Infor b Where a.Custom_ListNo=b.List_No"
        sqlstr = sqlstr & " And a.Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        sqlstr = sqlstr & " And b.Custom_No='" & Replace(Trim$(p_strCustom_No), "'", "''") & "'"
        ' Uses m_datServerDate as set by the last RefreshCustomInform; the checkbox handler always
        ' reruns that search, so the two stay in step.
        If CheckBox1.Checked = True Then

            l_strC = m_datServerDate.ToString("yyyy-MM-dd")

            sqlstr = sqlstr & " And (a.MP_Time>='" & l_strC & "' And a.MP_Time<='" & l_strC & " 23:59:59')"
        End If

        l_strC = Trim$(ComboBox3.Text)
        If l_strC <> "" And l_strC <> "<所有>" Then
            sqlstr = sqlstr & " And a.MP_Type='" & Replace(l_strC, "'", "''") & "'"
        End If

        l_strC = Trim$(ComboBox4.Text)
        If l_strC <> "" And l_strC <> "<所有>" Then
            sqlstr = sqlstr & " And a.MP_State='" & Replace(l_strC, "'", "''") & "'"
        End If
        ' Sorting by customer number and then MP_Time descending puts the latest record of the
        ' customer first.
        sqlstr = sqlstr & " Order By b.Custom_No ASC,a.MP_Time DESC"

        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                l_lngC = mds.Tables(0).Rows.Count
                If l_lngC > 0 Then
                    l_lngC = l_lngC - 1
                    For l_lngN = 0 To l_lngC

                        objItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Trade_Time")) = False Then
                            l_datMP_Time = CDate(mds.Tables(0).Rows(l_lngN).Item("Trade_Time"))
                            objItem.Text = Trim$(l_datMP_Time.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Trade_User")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("Trade_User")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' The customer column shows "number|name"; a null name leaves just the
                        ' number and a null number gives "|name".
                        l_strC = ""
                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_No")) = False Then
                            l_strC = Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_No"))
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("Custom_Name")) = False Then
                            l_strC = l_strC & "|" & Trim$(mds.Tables(0).Rows(l_lngN).Item("Custom_Name"))
                        End If
                        objItem.SubItems.Add(l_strC)

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("MP_Name")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("MP_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")

                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("MP_Time")) = False Then
                            l_datMP_Time = CDate(mds.Tables(0).Rows(l_lngN).Item("MP_Time"))
                            objItem.SubItems.Add(Trim$(l_datMP_Time.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("MP_Type")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("MP_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")

                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("MP_State")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("MP_State").ToString))
                        Else
                            objItem.SubItems.Add(" ")

                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("MP_Remarks")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("MP_Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("DoWith_Time")) = False Then
                            l_datMP_Time = CDate(mds.Tables(0).Rows(l_lngN).Item("DoWith_Time"))
                            objItem.SubItems.Add(Trim$(l_datMP_Time.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("DoWith_User")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("DoWith_User")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_lngN).Item("DoWith_Result")) = False Then
                            objItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_lngN).Item("DoWith_Result")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' The Tag keeps the record's List_No, which ListView3_DoubleClick passes
                        ' to the editor.
                        objItem.Tag = Trim$(mds.Tables(0).Rows(l_lngN).Item("List_No").ToString)
                        ListView3.Items.Add(objItem)

                    Next

                End If
            End If
            mds.Clear()

        End If

        ' As in RefreshReport, the previously selected position is selected again if the reloaded
        ' list is long enough.
        If ListView3.Items.Count > l_lngSelectIdx Then
            ListView3.Items(l_lngSelectIdx).Selected = True
        End If


        UcWaiterFor1.CloseWaitFor()

        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Opens the maintenance editor for an existing record, and after a change reloads the records
    ''' of the customer selected in ListView2.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        '修改客户维护信息
        On Error GoTo L0

        If ListView3.SelectedItems.Count > 0 Then

            Dim l_frmEdit = New frmPosCustomServeEdit

            l_frmEdit.m_blnNewFlag = False
            l_frmEdit.m_strDefCustomNo = ""
            l_frmEdit.m_strListNo = Trim$(ListView3.SelectedItems(0).Tag)

            l_frmEdit.ShowDialog()

            ' The reload uses the current ListView2 selection; if no customer is selected, the
            ' list is not reloaded.
            If l_frmEdit.m_blnUpdateFlag = True Then
                If ListView2.SelectedItems.Count > 0 Then
                    Call RefreshCustomServiceList(Trim$(ListView2.SelectedItems(0).Text))
                End If
            End If

            '释放资源
            l_frmEdit.Dispose()
            l_frmEdit = Nothing

        End If
        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Adds a maintenance record for the selected customer, whose number is passed as the default,
    ''' and reloads that customer's records if the editor saved.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        '增加维护信息
        On Error GoTo L0

        If ListView2.SelectedItems.Count > 0 Then

            Dim l_frmEdit = New frmPosCustomServeEdit

            l_frmEdit.m_blnNewFlag = True
            l_frmEdit.m_strDefCustomNo = Trim$(ListView2.SelectedItems(0).Text)
            l_frmEdit.m_strListNo = "0"

            l_frmEdit.ShowDialog()
            If l_frmEdit.m_blnUpdateFlag = True Then
                Call RefreshCustomServiceList(Trim$(ListView2.SelectedItems(0).Text))
            End If


            l_frmEdit.Dispose()
            l_frmEdit = Nothing


        Else

            ' Without a selected customer no editor opens; the message asks the user to select a
            ' customer first.
            MsgBox("请先选择要增加维护信息的客户信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")

        End If
        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Fills the balance, points and total-spend labels from the first VIP_Main row for the VIP
    ''' number; null values leave the bare captions set by the caller.
    ''' </summary>
    Private Sub RefreshCustomVIPInform(ByVal p_strVIPNo As String)

        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        sqlstr = "Select VIP_LiftSum,VIP_IntegVal,VIP_UsedSum From VIP_Main Where VIP_No='" & Replace(Trim$(p_strVIPNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' An empty VIP number or one without a row finds nothing, and the labels keep
                ' their bare captions.
                If mds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) = False Then
                        LabelTV2.Text = "账户余额: " & Trim$(mds.Tables(0).Rows(0).Item("VIP_LiftSum").ToString)
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) = False Then
                        LabelTV3.Text = "当前积分: " & Trim$(mds.Tables(0).Rows(0).Item("VIP_IntegVal").ToString)
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("VIP_UsedSum")) = False Then
                        LabelTV4.Text = "累计消费: " & Trim$(mds.Tables(0).Rows(0).Item("VIP_UsedSum").ToString)
                    End If

                End If
                mds.Clear()
            End If
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Toggling the today filter clears the details and reruns the customer search, which also
    ''' refreshes m_datServerDate when the filter is turned on.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Me.Button7_Click(sender, e)
    End Sub

End Class
