' A report form that lists member point adjustments from consume records with a nonzero Integ_Val
' inside a date range, and adds a red totals row at the end. The load handler sets the default
' range and decides whether ComboBox1 is enabled. It then calls InitBasic to fill the branch and
' member-type lists, and runs RefreshReport at once only for data source type 0. After that,
' Button1, Enter in TextBox1 and a confirmed pick from ButChain rerun RefreshReport. Filters are
' carried as "No|Name" strings, and only the part before "|" reaches the query. Both query methods
' share the module-level sqlstr and mds.
Option Strict Off
Option Explicit On

Public Class frmReportVipIntegList

    Private Sub frmReportVipIntegList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23:59:59.64 of today, so the end bound formats as
        ' "23:59:59" and the default range covers the whole day.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' ComboBox1 is enabled only when both chain flags are true; this must run before
        ' InitBasic, because InitBasic loads other branches only into an enabled combo.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        Call InitBasic()

        ' For any other data source type the list stays empty until the user asks for a refresh.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If

    End Sub

    Private Sub ReSizeForm()
        ' Sizes follow the form with fixed pixel margins, and GroupBox2 keeps its Top, so only its
        ' height grows; ListView1 fills GroupBox2 minus a small border.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub


    Private Sub frmReportVipIntegList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        Dim i As Long
        Dim k As Long
        Dim strTemp As String
        Dim strBasicNo As String

        ' Any error jumps to L0, which closes the wait indicator and swallows the error, so the
        ' combos may be left only partly filled.
        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' The current branch is always the second entry, right after "<所有>", in the same "No|Name"
        ' form the query rows produce.
        strBasicNo = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)

        ComboBox1.Items.Add(strBasicNo)

        sqlstr = ""
        ' Other branches are queried only when the user may pick one; the Where excludes the
        ' current branch so it is not listed twice, and the UNION joins this part to the
        ' member-type part.
        If ComboBox1.Enabled Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If

        '传回各个表中的基础码......第一段,会员类型
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"


        ' IdTemp 1 puts branch rows before type rows, but each row is still routed by its
        ' Basic_Type text.
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For k = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Basic_Type")) Then
                            strTemp = Trim(mds.Tables(0).Rows(k).Item("Basic_Type"))
                        Else
                            strTemp = ""
                        End If
                        Select Case strTemp
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemNo")) Then
                                    ' Builds "No|Name" so RefreshReport can cut the number at the
                                    ' first "|"; a null name still leaves a trailing "|".
                                    strBasicNo = Trim(mds.Tables(0).Rows(k).Item("ItemNo").ToString)
                                Else
                                    strBasicNo = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemText")) Then
                                    strBasicNo = strBasicNo & "|" & Trim(mds.Tables(0).Rows(k).Item("ItemText").ToString)
                                Else
                                    strBasicNo = strBasicNo & "|"
                                End If

                                ComboBox1.Items.Add(strBasicNo)

                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemText")) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(k).Item("ItemText").ToString)
                                End If

                        End Select

                    Next k
                End If

            End If
            ' Empties the shared dataset so its rows do not linger until the next query.
            mds.Clear()
        End If

        ' The default branch filter is the current branch, not "<所有>", while the member type
        ' defaults to all.
        strBasicNo = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strBasicNo

        ComboBox2.Text = "<所有>"

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    Private Sub RefreshReport()
        Dim objItem As ListViewItem
        Dim dtmTemp1 As Date
        Dim i As Long, k As Long

        Dim dblSumIntegQty As Double
        Dim intPreSelIndex As Integer
        Dim strSelChain As String, strSelVipChain As String


        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        dblSumIntegQty = 0

        ' Keeps the selected row index so the same position can be selected again after reloading;
        ' with no selection it is 0.
        intPreSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intPreSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' "<所有>" passes through unchanged and means no filter; "001|Main" becomes "001"; text
        ' without "|" becomes an empty string, which still adds a filter on an empty branch
        ' number.
        strSelChain = Trim(ComboBox1.Text)
        If strSelChain <> "<所有>" Then
            i = InStr(strSelChain, "|")
            If i > 0 Then
                strSelChain = Mid(strSelChain, 1, i - 1)
            Else
                strSelChain = ""
            End If
        End If

        ' TextChain is parsed the same way but filters on the member's home branch (b.Chain_No)
        ' rather than the branch where the record occurred.
        strSelVipChain = Trim(TextChain.Text)
        If strSelVipChain <> "<所有>" Then
            i = InStr(strSelVipChain, "|")
            If i > 0 Then
                strSelVipChain = Mid(strSelVipChain, 1, i - 1)
            Else
                strSelVipChain = ""
            End If
        End If

        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,"
        sqlstr = sqlstr & "a.Score_Val,a.Score_Cash,a.Score_Other,a.Integ_Val,a.LiftSum_Val,a.Remarks,a.OrderNo,"
        sqlstr = sqlstr & "a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"

        ' The comma joins act as inner joins, so records whose member or branch has no matching
        ' row are left out.
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No And a.Integ_Val<>0"

        ' Both bounds are inclusive and sent as "yyyy-MM-dd HH:mm:ss" text, so the seconds of the
        ' end picker matter.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Trim(strSelChain) <> "<所有>" Then
            ' Each user value has single quotes doubled before it is placed inside quotes in the
            ' SQL text.
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strSelChain), "'", "''") & "'"
        End If
        If Trim(strSelVipChain) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strSelVipChain), "'", "''") & "'"
        End If

        ' A blank member type is treated like "<所有>".
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' The entered number matches either the main member number or the sub number.
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If

        sqlstr = sqlstr & " Order By a.Trade_Date ASC"

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For k = 0 To i
                        ' Each row gets twelve columns in a fixed order: date, VIP_No, Sub_No,
                        ' VIP_Type, "Chain_No|Chain_Name", Take_Place, Score_Item, Integ_Val,
                        ' User_Name, OrderNo, VIPChainNo, Remarks; nulls become " " so later
                        ' columns stay aligned.
                        objItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Trade_Date")) Then
                            dtmTemp1 = CDate(mds.Tables(0).Rows(k).Item("Trade_Date"))
                            objItem.Text = dtmTemp1.ToString("yyyy-MM-dd HH:mm")
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("VIP_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("VIP_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("VIP_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("VIP_Type").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Chain_No")) Then
                            ' strSelChain is reused here because the filter text has already been
                            ' placed in sqlstr.
                            strSelChain = mds.Tables(0).Rows(k).Item("Chain_No").ToString
                        Else
                            strSelChain = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Chain_Name")) Then
                            strSelChain = strSelChain & "|" & mds.Tables(0).Rows(k).Item("Chain_Name").ToString
                        Else
                            strSelChain = strSelChain & "|"
                        End If
                        objItem.SubItems.Add(strSelChain)
                        '发生点
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Take_Place")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Take_Place").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Score_Item")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Score_Item").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Integ_Val")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Integ_Val").ToString))

                            ' Option Strict Off lets the Object value be added to the Double; with
                            ' adjustments 10 and -5 the total is 5. A null value shows "0" and
                            ' adds nothing.
                            dblSumIntegQty = dblSumIntegQty + mds.Tables(0).Rows(k).Item("Integ_Val")
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("User_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("User_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("OrderNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("OrderNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("VIPChainNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("VIPChainNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Remarks").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(objItem)

                    Next k

                    ' The totals row is added only when at least one record came back; six blank
                    ' subitems put the sum in the Integ_Val column, and four more blanks pad it to
                    ' twelve columns.
                    objItem = New ListViewItem()
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblSumIntegQty.ToString))
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.ForeColor = System.Drawing.Color.Red
                    ListView1.Items.Add(objItem)

                End If
            End If
            mds.Clear()
        End If

        ' The old index is selected again only if the new list is long enough, so with the default
        ' 0 the first row is selected whenever the list is not empty.
        If ListView1.Items.Count > intPreSelIndex Then
            ListView1.Items(intPreSelIndex).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub

L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print form is given a reference to ListView1 and a subtitle built from the date
        ' range, member type and ComboBox1 text, and is disposed once the modal dialog closes.
        Dim objfrmPrintSet As New frmListViewPrintSet()

        objfrmPrintSet.m_objListView = Me.ListView1
        objfrmPrintSet.m_strReportTitle = "会员积分调整明细表"

        objfrmPrintSet.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                 "至" & _
                                 DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                 ",  会员类型:" & Trim(ComboBox2.Text) & _
                                 ",  消费点:" & Trim(ComboBox1.Text)



        Call objfrmPrintSet.ShowDialog()
        Call objfrmPrintSet.Dispose()
        objfrmPrintSet = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the query straight away, so a number can be looked up without clicking
        ' Button1.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        Dim frmChainSel As frmChainListSel

        On Error GoTo L0

        frmChainSel = New frmChainListSel()

        frmChainSel.m_blnIsChainSel = True
        frmChainSel.m_blnCanSelClear = True
        ' The number kept in Tag is passed as the preselected branch, because TextChain.Text holds
        ' the "No|Name" display form.
        frmChainSel.m_strSelChainNo = Trim(CStr(TextChain.Tag))

        Call frmChainSel.ShowDialog()
        ' Nothing changes and no refresh runs unless the selection form reports an update.
        If frmChainSel.m_blnUpdateFlag Then
            '不管分店和类型均返回:分店号|分店名

            If Trim(frmChainSel.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmChainSel.m_strSelChainNo) & "|" & Trim(frmChainSel.m_strSelChainName)
                TextChain.Tag = Trim(frmChainSel.m_strSelChainNo)
            End If
            Call RefreshReport()

        End If

        Call frmChainSel.Dispose()
        frmChainSel = Nothing

        Exit Sub

L0:
        ' Errors are cleared silently, so a failure in the selection dialog leaves the filter and
        ' the list as they were.
        Err.Clear()
    End Sub

End Class
