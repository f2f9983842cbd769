''' <summary>
''' Lists payment and gift amounts recorded against members for a date range. The list can be
''' narrowed by branch, operator, member type, payment type and a free-text search, and it is shown
''' either as a detail list in ListView1 or as a per-cashier summary in ListViewP. Load fills the
''' four filter combos through InitBasic, and RefreshReport then chooses the detail or summary
''' builder from CheckBox1; both builders rebuild the same WHERE filters from combo texts that hold
''' "number|name" pairs. The two list views overlap and only one is visible at a time, and Button2
''' prints whichever one is showing. Double-clicking a detail row opens a receipt dialog, and
''' CheckBox1's state is stored in main_ParamList so it carries over between openings of the form.
''' </summary>
Public Class frmReportPayFor
    ''' <summary>
    ''' Saves the detail/summary choice into slot 0 of the shared flag array, where the next Load
    ''' reads it back. Any error is cleared here, so the form can always close.
    ''' </summary>
    Private Sub frmReportPayFor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo GSCreateErr
        If (CheckBox1.Checked) Then
            main_ParamList.m_blnReportCheckFlag(0) = True
        Else
            main_ParamList.m_blnReportCheckFlag(0) = False
        End If
        Exit Sub
GSCreateErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order matters: the branch combo's Enabled state is set before InitBasic, which reads it.
    ''' The combos are filled before the first refresh, because the refresh reads their texts as
    ''' filters.
    ''' </summary>
    Private Sub frmReportPayFor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo GSCreateErr
        Call SetFormIcon(Me)

        ' The range runs from midnight today to 23.9999 hours later, which is 23:59:59.64. The
        ' "HH:mm:ss" format used in the SQL drops the fraction, so the inclusive upper bound
        ' becomes 23:59:59 of the same day.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The branch combo can be used only when both flags are set. In every other case it stays
        ' locked to the current branch, and InitBasic then skips loading the other branches.
        If (main_ParamList.m_blnIsAllChain = True) Then
            If (main_ParamList.m_blnReportCanSelChain = True) Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()
        TextBox1.Text = ""
        ' The report fills at once only for data source type 0. For other values the list stays
        ' empty until Button1 or Enter in TextBox1 calls RefreshReport.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
        ' Restores the choice saved by FormClosing. RefreshReport reads CheckBox1 on every run to
        ' decide which list to build.
        If (main_ParamList.m_blnReportCheckFlag(0) = True) Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' ListViewP is placed exactly over ListView1. RefreshReport makes one of them visible and
        ' hides the other, and ReSizeForm keeps both the same size, so the swap does not move
        ' anything on screen.
        ListViewP.Left = ListView1.Left
        ListViewP.Top = ListView1.Top
        Exit Sub
GSCreateErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The fixed offsets (7, 27, 4 and 10 pixels) leave room for the form border, the title bar and
    ''' the group box frame. Both list views get identical sizes so either one can be shown in the
    ''' same place.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        ListViewP.Width = ListView1.Width
        ListViewP.Height = ListView1.Height
    End Sub

    Private Sub frmReportPayFor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value stays inside the quoted SQL literal it is
    ''' concatenated into. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the four filter combos. Each combo gets a placeholder first, then the current branch
    ''' or user, then rows from one UNION query that tags every row with a type label; the loop uses
    ''' that label to send the row to the right combo.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo GSCreateErr
        Dim mlngRowCount As Long
        Dim mlngTempSet As Long
        Dim mstrRecValue As String
        Dim mstrRecValue01 As String

        ' The wait indicator is closed on both the normal path and the error path below.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()

        ' The placeholders go in first. RefreshReport01 and RefreshReport02 compare combo text
        ' with these exact strings to decide whether to skip a filter, so the strings must stay
        ' identical in all places.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有类型>")
        ComboBox4.Items.Add("<所有>")

        ' The current branch and user are added as "number|name" before the query runs. The query
        ' excludes both of them, so they do not appear twice.
        mstrRecValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(mstrRecValue)

        mstrRecValue = main_ParamList.m_strUserNo & "|" & main_ParamList.m_strUserName
        ComboBox2.Items.Add(mstrRecValue)

        sqlstr = ""
        ' The branch part is included only when the combo can be changed. Its trailing UNION joins
        ' it to the operator part, which is why the operator select starts the string either way.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & SqlText(Trim(main_ParamList.m_strSelChainNo)) & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
        sqlstr = sqlstr & " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
        ' Operators are limited to groups assigned either to the all-branches placeholder value or
        ' to the current branch.
        sqlstr = sqlstr & " And (b.Chain_No ='<所有>' Or b.Chain_No='" & SqlText(Trim(main_ParamList.m_strSelChainNo)) & "')"
        sqlstr = sqlstr & " And a.Use_No<>'" & SqlText(Trim(main_ParamList.m_strUserNo)) & "'"
        ' The constant IdTemp column numbers the four parts 1 to 4, and Order By IdTemp keeps each
        ' kind of row together. UNION also drops duplicate rows, for example two payment methods
        ' with the same value.
        sqlstr = sqlstr & " UNION Select 3 AS IDTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " UNION Select 4 As IDTemp,Basic_Type,Item_Value As ItemText,'' As ItemNo From Pmbasic_Inform Where Basic_Type='付款方式'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                mlngRowCount = mds.Tables(0).Rows.Count
                If (mlngRowCount > 0) Then
                    mlngRowCount = mlngRowCount - 1
                    For mlngTempSet = 0 To mlngRowCount
                        ' A null type label becomes empty, matches no Case, and the row is
                        ' ignored.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Basic_Type")) = False) Then
                            mstrRecValue01 = Trim(mds.Tables(0).Rows(mlngTempSet).Item("Basic_Type"))
                        Else
                            mstrRecValue01 = ""
                        End If
                        Select Case mstrRecValue01

                            ' Branch and operator entries are built as "number|name". A null
                            ' number gives "|name", and a null name gives "number|". The refresh
                            ' methods later split these entries at the first bar.
                            Case "分店名称"
                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemNo")) = False) Then
                                    mstrRecValue = Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemNo").ToString)
                                Else
                                    mstrRecValue = ""
                                End If

                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemText")) = False) Then
                                    mstrRecValue = mstrRecValue & "|" & Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemText").ToString)
                                Else
                                    mstrRecValue = mstrRecValue & "|"
                                End If
                                ComboBox1.Items.Add(mstrRecValue)

                            Case "操作员"
                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemNo")) = False) Then
                                    mstrRecValue = Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemNo").ToString)
                                Else
                                    mstrRecValue = ""
                                End If

                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemText")) = False) Then
                                    mstrRecValue = mstrRecValue & "|" & Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemText").ToString)
                                Else
                                    mstrRecValue = mstrRecValue & "|"
                                End If
                                ComboBox2.Items.Add(mstrRecValue)
                            ' Member types and payment methods are stored as plain text with no
                            ' number part, and the refresh methods filter on the text directly.
                            Case "会员类型"
                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemText")) = False) Then
                                    mstrRecValue = Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemText").ToString)
                                Else
                                    mstrRecValue = ""
                                End If
                                ComboBox3.Items.Add(mstrRecValue)
                            Case "付款方式"
                                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("ItemText")) = False) Then
                                    mstrRecValue01 = Trim(mds.Tables(0).Rows(mlngTempSet).Item("ItemText").ToString)
                                Else
                                    mstrRecValue01 = ""
                                End If
                                ComboBox4.Items.Add(mstrRecValue01)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selects the current branch and user and sets the two type combos to their placeholders.
        ' Setting the text directly works even when the query failed and the lists hold only the
        ' fixed entries.
        mstrRecValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = mstrRecValue
        mstrRecValue = main_ParamList.m_strUserNo & "|" & main_ParamList.m_strUserName
        ComboBox2.Text = mstrRecValue
        ComboBox3.Text = "<所有类型>"
        ComboBox4.Text = "<所有>"

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On an error the combos keep whatever they held so far, and no message is shown.
GSCreateErr:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Chooses the summary builder when CheckBox1 is ticked, otherwise the detail builder. The
    ''' matching list view is made visible first so Button2 and ShowPayForPrint see the right one.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo GSCreateErr
        If (CheckBox1.Checked = True) Then
            ListViewP.Visible = True
            ListView1.Visible = False
            Call RefreshReport02()
        Else
            ListView1.Visible = True
            ListViewP.Visible = False
            Call RefreshReport01()
        End If

        Exit Sub
GSCreateErr:

        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the detail list: one row per matching record, a red total row, and then, when there
    ''' are rows, a blank spacer, one row per payment type and two red totals for paid and gift
    ''' amounts. The selected row index is kept across the rebuild.
    ''' </summary>
    Private Sub RefreshReport01()

        On Error GoTo GSCreateErr
        Dim mlngListView1Index As Integer
        Dim mlngRowCount As Long
        Dim mlngTempSet As Long

        Dim mstrChainNo As String
        Dim mstrUserName As String
        Dim mlngInsteSign As Long
        Dim mstrCell As String

        Dim mdblSumPayFree As Double
        Dim mdblSumPayFor As Double
        Dim mdblPayFor As Double
        Dim mdblPayFree As Double
        Dim mstrVIPType As String
        Dim mlngTempVal As Long

        Dim mlistItem As ListViewItem

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        mlngListView1Index = 0
        ' Remembers the selected position before clearing, so the same position can be selected
        ' again at the end.
        If (ListView1.SelectedItems.Count > 0) Then
            mlngListView1Index = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Keeps only the number before the first bar, for example "001|Main" gives "001". Text
        ' without a bar becomes empty, and the branch filter then compares with an empty value.
        mstrChainNo = Trim(ComboBox1.Text)
        If (mstrChainNo <> "<所有>") Then
            mlngInsteSign = InStr(mstrChainNo, "|")
            If (mlngInsteSign > 0) Then
                mstrChainNo = Mid(mstrChainNo, 1, mlngInsteSign - 1)
            Else
                mstrChainNo = ""
            End If
        End If
        ' Keeps the name after the first bar, because the query filters on User_Name rather than
        ' the operator number. For example "U01|Name" gives "Name".
        mstrUserName = Trim(ComboBox2.Text)
        If (mstrUserName <> "<所有>") Then
            mlngInsteSign = InStr(mstrUserName, "|")
            If (mlngInsteSign > 0) Then
                mstrUserName = Mid(mstrUserName, mlngInsteSign + 1)
            Else
                mstrUserName = ""
            End If
        End If
        mstrVIPType = Trim(ComboBox3.Text)
        If (mstrVIPType = "<所有类型>") Then
            mstrVIPType = ""
        End If
        mdblSumPayFor = 0
        mdblSumPayFree = 0
        mdblPayFor = 0
        mdblPayFree = 0

        sqlstr = "Select a.Sub_No,b.VIP_No,b.VIP_Name,b.VIP_Type,a.Chain_No,b.Chain_No As Chain_NoVIP,a.List_No,"
        sqlstr = sqlstr & "a.Trade_Date,a.PayFor_Val,a.PayFree_Val,a.PayMent_Type,a.CommissVal,a.UserCommVal,a.Remarks,a.User_Name,a.Take_Place"
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        ' Records where both amounts are zero are left out. The lower and upper date bounds below
        ' are both inclusive.
        sqlstr = sqlstr & " And (a.PayFor_Val <> 0 OR a.PayFree_Val<>0)"
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The filter is added only when the combo does not show the placeholder. The same rule
        ' applies to each of the filters that follow.
        If Trim(mstrChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & SqlText(Trim(mstrChainNo)) & "'"
        End If

        If (Trim(mstrUserName) <> "<所有>") Then
            sqlstr = sqlstr & " And a.User_Name='" & SqlText(Trim(mstrUserName)) & "'"
        End If

        If (mstrVIPType.Length > 0) Then
            sqlstr = sqlstr & " And b.VIP_Type='" & SqlText(mstrVIPType) & "'"
        End If

        If (Trim(ComboBox4.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And a.PayMent_Type='" & SqlText(Trim(ComboBox4.Text)) & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            ' Val reads leading digits only: "123ab" gives 123 and "ab" gives 0, which is then
            ' compared with List_No. A number too large for Long makes CLng fail, and the error
            ' handler leaves the list empty and shows the error.
            mlngTempVal = CLng(Val(TextBox1.Text))
            ' A record matches if any of four tests holds: the sub number equals the text, the
            ' member number equals the text, the name contains the text, or the list number equals
            ' the parsed value.
            sqlstr = sqlstr & " And (a.Sub_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_Name LIKE '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.List_No=" & Trim(mlngTempVal.ToString) & ")"
        End If

        sqlstr = sqlstr & " Order By a.Trade_Date DESC"
        ' Results come back newest first.
        mds = GetDateSet(sqlstr, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                mlngRowCount = mds.Tables(0).Rows.Count
                If (mlngRowCount > 0) Then
                    mlngRowCount = mlngRowCount - 1
                    For mlngTempSet = 0 To mlngRowCount
                        ' Each row has 13 cells: member number (Text), then name, sub number,
                        ' member type, trade date, paid amount, gift amount, payment type, trade
                        ' branch, member branch, user, place and remarks. These are SubItems 1 to
                        ' 12, and ShowPayForPrint reads them by index.
                        mlistItem = New ListViewItem
                        ' A null value becomes a single space rather than an empty string.
                        ' Trimmed, it is empty, which ShowPayForPrint treats as a row it must not
                        ' open.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("VIP_No")) = False) Then
                            mlistItem.Text = mds.Tables(0).Rows(mlngTempSet).Item("VIP_No").ToString
                        Else
                            mlistItem.Text = " "
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("VIP_Name")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("VIP_Name").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Sub_No")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("Sub_No").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("VIP_Type")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("VIP_Type").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Trade_Date")) = False) Then
                            mlistItem.SubItems.Add(Format(mds.Tables(0).Rows(mlngTempSet).Item("Trade_Date"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        ' A null amount is shown as "0" and adds nothing to the total.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("PayFor_Val")) = False) Then
                            mdblPayFor = mds.Tables(0).Rows(mlngTempSet).Item("PayFor_Val")
                            mlistItem.SubItems.Add(Trim(mdblPayFor.ToString))
                            mdblSumPayFor = mdblSumPayFor + mdblPayFor
                        Else
                            mlistItem.SubItems.Add("0")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("PayFree_Val")) = False) Then
                            mdblPayFree = mds.Tables(0).Rows(mlngTempSet).Item("PayFree_Val")
                            mlistItem.SubItems.Add(Trim(mdblPayFree.ToString))
                            mdblSumPayFree = mdblSumPayFree + mdblPayFree
                        Else
                            mlistItem.SubItems.Add("0")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Chain_No")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("Chain_No")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        ' Column 9 holds the member's own branch from VIP_Main, not the branch
                        ' where the trade happened (column 8). ShowPayForPrint passes column 9 on.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Chain_NoVIP")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("Chain_NoVIP")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("User_Name")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("User_Name").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Take_Place")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("Take_Place").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Remarks")) = False) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("Remarks").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If

                        ' The sub number and list number are kept in the Tags of cells 1 and 2,
                        ' out of view, so ShowPayForPrint can pass them to the receipt dialog.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("Sub_No")) = False) Then
                            mlistItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(mlngTempSet).Item("Sub_No").ToString)
                        Else
                            mlistItem.SubItems(1).Tag = ""
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("List_No")) = False) Then
                            mlistItem.SubItems(2).Tag = Trim(mds.Tables(0).Rows(mlngTempSet).Item("List_No").ToString)
                        Else
                            mlistItem.SubItems(2).Tag = ""
                        End If
                        ListView1.Items.Add(mlistItem)
                    Next

                    ' The total row is added only when at least one record came back. For example,
                    ' records paying 100 and 50 show 150 under the paid column.
                    mlistItem = New ListViewItem
                    mlistItem.Text = "合计:"
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(Trim(mdblSumPayFor.ToString))
                    mlistItem.SubItems.Add(Trim(mdblSumPayFree.ToString))
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.ForeColor = Color.Red
                    ListView1.Items.Add(mlistItem)
                End If
            End If
            mds.Clear()
        End If
        ' The breakdown is added only when the detail list has rows. If the first query returned
        ' nothing, the list stays empty.
        If (ListView1.Items.Count > 0) Then
            mlistItem = New ListViewItem
            mlistItem.Text = " "
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            mlistItem.SubItems.Add(" ")
            ListView1.Items.Add(mlistItem)

            ' The totals are reset because they are reused for the breakdown below.
            mdblSumPayFor = 0
            mdblSumPayFree = 0
            ' Uses the same filters as the detail query, grouped by payment type. The mlngTempVal
            ' used in the search clause was set by the first query under the same TextBox1
            ' condition.
            mstrCell = "Select a.PayMent_Type,Sum(a.PayFor_Val)As SumPayForVal,Sum(a.PayFree_Val)As SumPayFreeVal"
            mstrCell = mstrCell & " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No And (a.PayFor_Val <> 0 Or a.PayFree_Val <> 0)"
            mstrCell = mstrCell & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            mstrCell = mstrCell & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

            If Trim(mstrChainNo) <> "<所有>" Then
                mstrCell = mstrCell & " And a.Chain_No='" & SqlText(Trim(mstrChainNo)) & "'"
            End If

            If (Trim(mstrUserName) <> "<所有>") Then
                mstrCell = mstrCell & " And a.User_Name='" & SqlText(Trim(mstrUserName)) & "'"
            End If

            If (mstrVIPType.Length > 0) Then
                mstrCell = mstrCell & " And b.VIP_Type='" & SqlText(mstrVIPType) & "'"
            End If

            If (Trim(ComboBox4.Text) <> "<所有>") Then
                mstrCell = mstrCell & " And a.PayMent_Type='" & SqlText(Trim(ComboBox4.Text)) & "'"
            End If

            If Trim(TextBox1.Text) <> "" Then
                mstrCell = mstrCell & " And (a.Sub_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.VIP_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_Name LIKE '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.List_No=" & Trim(mlngTempVal.ToString) & ")"
            End If

            mstrCell = mstrCell & " Group By a.PayMent_Type"
            mds = GetDateSet(mstrCell, False)
            If (mds Is Nothing = False) Then
                If (mds.Tables.Count > 0) Then
                    mlngRowCount = mds.Tables(0).Rows.Count
                    If (mlngRowCount > 0) Then
                        mlngRowCount = mlngRowCount - 1
                        ' Each breakdown row puts the payment type in cell 1 and its paid sum in
                        ' cell 2. Gift sums are not shown per row; they are only added up for the
                        ' gift total row.
                        For mlngTempSet = 0 To mlngRowCount
                            mlistItem = New ListViewItem
                            mlistItem.Text = " "
                            If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type")) = False) Then
                                mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type")))
                            Else
                                mlistItem.SubItems.Add(" ")
                            End If

                            If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("SumPayForVal")) = False) Then
                                mdblPayFor = mds.Tables(0).Rows(mlngTempSet).Item("SumPayForVal")
                                mlistItem.SubItems.Add(Trim(mdblPayFor.ToString))
                                mdblSumPayFor = mdblSumPayFor + mdblPayFor
                            Else
                                mlistItem.SubItems.Add("0")
                            End If

                            If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("SumPayFreeVal")) = False) Then
                                mdblPayFree = mds.Tables(0).Rows(mlngTempSet).Item("SumPayFreeVal")
                                mdblSumPayFree = mdblSumPayFree + mdblPayFree
                            End If

                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(" ")
                            ListView1.Items.Add(mlistItem)
                        Next

                        ' For example, groups Cash 100/0 and Card 50/20 give a paid total of 150
                        ' and a gift total of 20.
                        mlistItem = New ListViewItem
                        mlistItem.Text = " "
                        mlistItem.SubItems.Add("付款合计:")
                        mlistItem.SubItems.Add(Trim(mdblSumPayFor.ToString))
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        ListView1.Items.Add(mlistItem)
                        ' Setting ForeColor after Add still colours the row, because the list
                        ' holds the same item object.
                        mlistItem.ForeColor = Color.Red

                        mlistItem = New ListViewItem
                        mlistItem.Text = " "
                        mlistItem.SubItems.Add("赠送合计:")
                        mlistItem.SubItems.Add(Trim(mdblSumPayFree.ToString))
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        ListView1.Items.Add(mlistItem)
                        mlistItem.ForeColor = Color.Red

                    End If
                End If
                mds.Clear()
            End If
        End If

        ' Reselects the remembered position. If the new list is shorter, nothing is selected.
        If (ListView1.Items.Count > mlngListView1Index) Then
            ListView1.Items(mlngListView1Index).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On an error the wait indicator is closed and the message is shown. The list keeps whatever rows
' were added before the error.
GSCreateErr:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the summary list with three cells per row: cashier, payment type and paid sum. Each
    ''' cashier gets a subtotal row, then come a grand total and a gift-amount row. Rows are grouped
    ''' by the query, and a control break on the user name inserts the subtotals.
    ''' </summary>
    Private Sub RefreshReport02()
        On Error GoTo GSCreateErr
        Dim mlngListView1Index As Integer
        Dim mlngRowCount As Long
        Dim mlngTempSet As Long

        Dim mstrChainNo As String
        Dim mstrUserName As String
        Dim mlngInsteSign As Long
        Dim mstrCell As String

        Dim mdblSumPayFree As Double
        Dim mdblTemp As Double
        Dim mstrUserNameTemp As String
        Dim mstrUserNameTemp01 As String
        Dim mstrUserNameTemp02 As String
        Dim mstrPayMentTypeTemp As String
        Dim mdblSumPayFor As Double
        Dim mdblReturnVal As Double
        Dim mstrVIPType As String
        Dim mlngTempVal As Long

        Dim mlistItem As ListViewItem

        ListViewP.Items.Clear()

        mlngListView1Index = 0
        If (ListViewP.SelectedItems.Count > 0) Then
            mlngListView1Index = ListViewP.SelectedItems(0).Index
        End If

        ListViewP.Items.Clear()

        mstrChainNo = Trim(ComboBox1.Text)
        If (mstrChainNo <> "<所有>") Then
            mlngInsteSign = InStr(mstrChainNo, "|")
            If (mlngInsteSign > 0) Then
                mstrChainNo = Mid(mstrChainNo, 1, mlngInsteSign - 1)
            Else
                mstrChainNo = ""
            End If
        End If
        mstrUserName = Trim(ComboBox2.Text)
        If (mstrUserName <> "<所有>") Then
            mlngInsteSign = InStr(mstrUserName, "|")
            If (mlngInsteSign > 0) Then
                mstrUserName = Mid(mstrUserName, mlngInsteSign + 1)
            Else
                mstrUserName = ""
            End If
        End If
        mstrVIPType = Trim(ComboBox3.Text)
        If (mstrVIPType = "<所有类型>") Then
            mstrVIPType = ""
        End If
        mstrUserNameTemp = ""
        mstrUserNameTemp01 = ""
        mstrUserNameTemp02 = ""
        mdblSumPayFor = 0
        mdblReturnVal = 0
        mdblSumPayFree = 0

        ' The first query sums only gift amounts, with the same filters as the detail view.
        mstrCell = "Select Sum(a.PayFree_Val)AS SumFreeVal From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        mstrCell = mstrCell & " And a.PayFree_Val<>0"
        mstrCell = mstrCell & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        mstrCell = mstrCell & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Trim(mstrChainNo) <> "<所有>" Then
            mstrCell = mstrCell & " And a.Chain_No='" & SqlText(Trim(mstrChainNo)) & "'"
        End If

        If (Trim(mstrUserName) <> "<所有>") Then
            mstrCell = mstrCell & " And a.User_Name='" & SqlText(Trim(mstrUserName)) & "'"
        End If

        If (mstrVIPType.Length > 0) Then
            mstrCell = mstrCell & " And b.VIP_Type='" & SqlText(mstrVIPType) & "'"
        End If

        If (Trim(ComboBox4.Text) <> "<所有>") Then
            mstrCell = mstrCell & " And a.PayMent_Type='" & SqlText(Trim(ComboBox4.Text)) & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            mlngTempVal = CLng(Val(TextBox1.Text))
            mstrCell = mstrCell & " And (a.Sub_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_Name LIKE '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.List_No=" & Trim(mlngTempVal.ToString) & ")"
        End If

        If (mds Is Nothing = False) Then
            mds.Clear()
        End If
        mds = GetDateSet(mstrCell, True)

        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                ' mlngTempSet is still 0 at this point, so this reads the single row the aggregate
                ' returns. A sum over no matching rows is null, so the gift total stays 0.
                If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("SumFreeVal")) = False) Then
                    mdblSumPayFree = mds.Tables(0).Rows(mlngTempSet).Item("SumFreeVal")
                End If

            End If
            mds.Clear()
        End If

        ' The inner select applies the filters, and the outer select sums paid amounts per user
        ' and payment type.
        mstrCell = "SELECT User_Name,PayMent_Type,SUM(PayFor_Val)AS SumPayFor FROM ("
        mstrCell = mstrCell & "Select a.User_Name,a.PayMent_Type,a.PayFor_Val From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        mstrCell = mstrCell & " And a.PayFor_Val <> 0"
        mstrCell = mstrCell & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        mstrCell = mstrCell & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Trim(mstrChainNo) <> "<所有>" Then
            mstrCell = mstrCell & " And a.Chain_No='" & SqlText(Trim(mstrChainNo)) & "'"
        End If

        If (Trim(mstrUserName) <> "<所有>") Then
            mstrCell = mstrCell & " And a.User_Name='" & SqlText(Trim(mstrUserName)) & "'"
        End If

        If (mstrVIPType.Length > 0) Then
            mstrCell = mstrCell & " And b.VIP_Type='" & SqlText(mstrVIPType) & "'"
        End If

        If (Trim(ComboBox4.Text) <> "<所有>") Then
            mstrCell = mstrCell & " And a.PayMent_Type='" & SqlText(Trim(ComboBox4.Text)) & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            mlngTempVal = CLng(Val(TextBox1.Text))

            mstrCell = mstrCell & " And (a.Sub_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_No='" & SqlText(Trim(TextBox1.Text)) & "' Or b.VIP_Name LIKE '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.List_No=" & Trim(mlngTempVal.ToString) & ")"
        End If

        ' Sorting by user is required: the subtotal logic below assumes that all rows for one user
        ' come one after another.
        mstrCell = mstrCell & ") t Group By t.User_Name,t.PayMent_Type Order By t.User_Name ASC,t.PayMent_Type ASC"
        If (mds Is Nothing = False) Then
            mds.Clear()
        End If
        mds = GetDateSet(mstrCell, True)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                mlngRowCount = mds.Tables(0).Rows.Count
                If (mlngRowCount > 0) Then

                    mlngRowCount = mlngRowCount - 1

                    ' mstrUserNameTemp01 holds the user of the current group. mstrUserNameTemp02
                    ' holds the name still to be printed, and it is emptied after the group's
                    ' first row.
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("User_Name")) = False) Then
                        mstrUserNameTemp01 = Trim(mds.Tables(0).Rows(0).Item("User_Name"))
                    Else
                        mstrUserNameTemp01 = ""
                    End If
                    mstrUserNameTemp02 = mstrUserNameTemp01

                    For mlngTempSet = 0 To mlngRowCount
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("User_Name")) = False) Then
                            mstrUserNameTemp = Trim(mds.Tables(0).Rows(mlngTempSet).Item("User_Name"))
                        Else
                            mstrUserNameTemp = ""
                        End If

                        ' On a change of user the running subtotal is emitted and reset. For
                        ' example, rows (A,Cash,100), (A,Card,50) and (B,Cash,30) give: A Cash
                        ' 100, blank Card 50, subtotal 150, B Cash 30, subtotal 30, total 180.
                        If (mstrUserNameTemp <> mstrUserNameTemp01) Then
                            mlistItem = New ListViewItem
                            mlistItem.Text = "小计: "
                            mlistItem.SubItems.Add(" ")
                            mlistItem.SubItems.Add(Trim(mdblSumPayFor.ToString))
                            mlistItem.BackColor = Color.WhiteSmoke
                            mlistItem.UseItemStyleForSubItems = True
                            ListViewP.Items.Add(mlistItem)
                            mdblSumPayFor = 0

                            mstrUserNameTemp01 = mstrUserNameTemp
                            mstrUserNameTemp02 = mstrUserNameTemp01
                        End If
                        ' The cashier name appears only on the first row of each group, and later
                        ' rows in the group have an empty first cell.
                        mlistItem = New ListViewItem
                        mlistItem.Text = mstrUserNameTemp02
                        If (mstrUserNameTemp02.Length > 0) Then
                            mstrUserNameTemp02 = ""
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type")) = False) Then
                            mstrPayMentTypeTemp = Trim(mds.Tables(0).Rows(mlngTempSet).Item("PayMent_Type"))
                            mlistItem.SubItems.Add(mstrPayMentTypeTemp)
                        Else
                            mstrPayMentTypeTemp = ""
                            mlistItem.SubItems.Add(" ")
                        End If

                        ' Each sum is added both to the running subtotal and to the grand total in
                        ' mdblReturnVal. A null sum shows a blank cell and adds nothing.
                        If (IsDBNull(mds.Tables(0).Rows(mlngTempSet).Item("SumPayFor")) = False) Then
                            mdblTemp = mds.Tables(0).Rows(mlngTempSet).Item("SumPayFor")
                            mdblSumPayFor = mdblSumPayFor + mdblTemp
                            mdblReturnVal = mdblReturnVal + mdblTemp
                            mlistItem.SubItems.Add(Trim(mdblTemp.ToString))
                        Else
                            mdblTemp = 0
                            mlistItem.SubItems.Add(" ")
                        End If
                        ListViewP.Items.Add(mlistItem)
                    Next

                    ' The last group has no following user change to trigger its subtotal, so it
                    ' is added here, followed by the grand total.
                    mlistItem = New ListViewItem
                    mlistItem.Text = "小计: "
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(Trim(mdblSumPayFor.ToString))
                    mlistItem.BackColor = Color.WhiteSmoke
                    mlistItem.UseItemStyleForSubItems = True
                    ListViewP.Items.Add(mlistItem)

                    mlistItem = New ListViewItem
                    mlistItem.Text = "合计: "
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(Trim(mdblReturnVal.ToString))
                    mlistItem.BackColor = Color.Linen
                    mlistItem.UseItemStyleForSubItems = True
                    ListViewP.Items.Add(mlistItem)
                End If
            End If
            mds.Clear()
        End If

        ' The gift-amount row is always added, even when no paid-amount rows were found.
        mlistItem = New ListViewItem
        mlistItem.Text = "赠送金额: "
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(Trim(mdblSumPayFree.ToString))
        mlistItem.BackColor = Color.Linen
        mlistItem.UseItemStyleForSubItems = True
        ListViewP.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = " "
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")

        Exit Sub
GSCreateErr:
        ' The error path closes the wait indicator and shows the message. The list keeps any rows
        ' added so far.
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the summary into ListViewT for the POS print layout. It adds heading rows with the
    ''' filter values, the print time and the printing user, then a blank row, a column header row,
    ''' and then every ListViewP row. It must run after RefreshReport02 has filled ListViewP.
    ''' </summary>
    Private Sub RefreshPOSPrintView()

        On Error GoTo GSCreateErr
        Dim mlistItem As ListViewItem
        Dim mlngRows As Integer
        Dim mlngTempLine As Integer

        ListViewT.Items.Clear()

        mlistItem = New ListViewItem
        mlistItem.Text = "开始时间：" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "结束时间：" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "发生地：" & Trim(ComboBox1.Text)
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "会员类型：" & Trim(ComboBox3.Text)
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "收银员：" & Trim(ComboBox2.Text)
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = "打 印 人：" & Trim(main_ParamList.m_strUserName)
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        ListViewT.Items.Add(mlistItem)

        mlistItem = New ListViewItem
        mlistItem.Text = " "
        mlistItem.SubItems.Add(" ")
        mlistItem.SubItems.Add(" ")
        mlistItem.Tag = "--"
        ListViewT.Items.Add(mlistItem)

        ' The header row matches the three columns of ListViewP and uses LabelT1's font.
        mlistItem = New ListViewItem
        mlistItem.Text = "收银员"
        mlistItem.SubItems.Add("付款方式")
        mlistItem.SubItems.Add("金额")
        mlistItem.Font = LabelT1.Font
        mlistItem.UseItemStyleForSubItems = True
        ListViewT.Items.Add(mlistItem)

        ' Every row RefreshReport02 adds has a Text and two sub-items, so indexes 1 and 2 exist
        ' for each copied row. The Tag and Font are copied as well.
        mlngRows = ListViewP.Items.Count - 1
        For mlngTempLine = 0 To mlngRows
            mlistItem = New ListViewItem
            mlistItem.Text = ListViewP.Items(mlngTempLine).Text
            mlistItem.SubItems.Add(ListViewP.Items(mlngTempLine).SubItems(1).Text)
            mlistItem.SubItems.Add(ListViewP.Items(mlngTempLine).SubItems(2).Text)
            mlistItem.Tag = ListViewP.Items(mlngTempLine).Tag
            mlistItem.Font = ListViewP.Items(mlngTempLine).Font
            ListViewT.Items.Add(mlistItem)
        Next

        Exit Sub
' Errors are cleared without a message, so ListViewT may be only partly built.
GSCreateErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prints whichever list is visible: the summary through the POS print form, or the detail list
    ''' through the page print setup. Each dialog is modal and is disposed after it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If (ListViewP.Visible = True) Then

            Call RefreshPOSPrintView()
            Dim frmTemp As New frmPrintPos
            frmTemp.m_objListView = ListViewT
            frmTemp.m_strReportTitle = Me.Text
            frmTemp.ShowDialog()
            frmTemp.Dispose()
            frmTemp = Nothing
        Else
            Dim mdlg As New frmListViewPrintSet
            mdlg.m_objListView = ListView1

            mdlg.m_strReportTitle = "本店充值营业报告"
            ' The subtitle repeats the date range, operator and branch exactly as the combos show
            ' them, including the "number|name" form, and adds the print time.
            mdlg.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  操作员:" & Trim(ComboBox2.Text) & ",  分店:" & Trim(ComboBox1.Text) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")
            mdlg.m_blnPageVerTypeFlg = True
            mdlg.ShowDialog()
            mdlg.Dispose()
            mdlg = Nothing
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Rebuilds the visible report from the current filters and CheckBox1.
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Opens the receipt dialog for the selected detail row, filling it from the cells and Tags
    ''' that RefreshReport01 laid out. Spacer rows, breakdown rows and the total row are skipped.
    ''' </summary>
    Private Sub ShowPayForPrint()
        On Error GoTo GSCreateErr
        Dim mdlg As frmPayForPrint
        If (ListView1.Items.Count > 0) Then
            If (ListView1.SelectedItems.Count > 0) Then
                ' Breakdown and spacer rows have " " as their text, which trims to empty. The
                ' total row is matched by its label.
                If (Trim(ListView1.SelectedItems(0).Text) = "") Or (Trim(ListView1.SelectedItems(0).Text) = "合计:") Then
                    Exit Sub
                End If

                mdlg = New frmPayForPrint
                mdlg.m_blnCanSendSMSFlag = True
                ' Column 4 holds the date written as yyyy-MM-dd HH:mm:ss. If it cannot be parsed,
                ' the error handler exits quietly and no dialog opens.
                mdlg.m_datPayForDate = CDate(ListView1.SelectedItems(0).SubItems(4).Text)
                mdlg.m_strPayType = Trim(ListView1.SelectedItems(0).SubItems(7).Text)
                mdlg.m_strPayFor = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
                mdlg.m_strPayFree = Trim(ListView1.SelectedItems(0).SubItems(6).Text)
                mdlg.m_strVIPNo = Trim(ListView1.SelectedItems(0).Text)
                mdlg.m_strVIPName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                mdlg.m_strVIPSubNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
                mdlg.m_strVIPSubName = ""
                ' Column 9 is the member's own branch, not the branch where the trade took place.
                mdlg.m_strVIPChainNo = Trim(ListView1.SelectedItems(0).SubItems(9).Text)
                mdlg.m_strListNo = Trim(ListView1.SelectedItems(0).SubItems(2).Tag)

                mdlg.ShowDialog()
                mdlg.Dispose()
                mdlg = Nothing
            End If
        End If
        Exit Sub
GSCreateErr:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click only opens the receipt when the detail list has a usable row selected;
        ' ShowPayForPrint checks this.
        Call ShowPayForPrint()
    End Sub

    ''' <summary>
    ''' Only Enter runs the query, so the search uses the text as typed so far.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo GSCreateErr
        If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
            ' Passes the key event on as the click arguments. Button1_Click ignores both arguments
            ' and only calls RefreshReport.
            Call Button1_Click(sender, e)
        End If
        Exit Sub
GSCreateErr:
        Err.Clear()
    End Sub
End Class
