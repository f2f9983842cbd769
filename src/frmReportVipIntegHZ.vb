' A WinForms report that sums each VIP member's point adjustments over a date range, with filters
' for consumption point, the member's home chain, VIP type and member or sub-card number. Load
' sets the date range and the combo state, fills the lookup lists through InitBasic, and may run
' RefreshReport once. After that, the buttons, the Enter key in TextBox1 and the chain picker all
' run RefreshReport again. InitBasic and RefreshReport both reuse the shared sqlstr and mds
' variables. ListView2 and submds serve as a second grid keyed by sub-card number, with its own
' lookup helper.
Imports DevComponents
Public Class frmReportVipIntegHZ
    ''' <summary>
    ''' Holds the result of RefreshReportBuf; the form releases it when it closes.
    ''' </summary>
    Private submds As New System.Data.DataSet
    Private Sub frmReportVipIntegHZ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error while releasing the data set is cleared so that closing the form is never
        ' blocked.
        On Error GoTo ErrorHandler
        submds.Clear()
        submds.Dispose()
        submds = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmReportVipIntegHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        ' The range runs from midnight today to 23.9999 hours later, which is 86399.64 seconds, so
        ' the end shows as 23:59:59 of the same day.
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

        ' The consumption-point combo is enabled only when both chain flags are true; InitBasic
        ' checks this Enabled state, so it must be set before InitBasic is called.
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

        ' The report loads automatically only for data source type 0; for other types the user
        ' must press Button1.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' The fixed offsets (7, 27, 4, 10) leave room for the form borders and group-box frames, and
    ''' the list grows with the form.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportVipIntegHZ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with "No|Name" consumption points and ComboBox2 with VIP type names, each
    ''' list headed by the "&lt;所有&gt;" entry, then preselects the current chain.
    ''' </summary>
    Private Sub InitBasic()
        Dim I, J As Long
        Dim strItemsType As String
        Dim strTemp As String

        On Error GoTo ErrorHandler
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' The current chain is always added, even when the combo is disabled, so the default
        ' selection below matches an existing item.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        sqlstr = ""
        ' Other chains are queried only when the user may choose a chain; the trailing UNION joins
        ' the chain rows to the VIP-type query.
        If ComboBox1.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
        End If
        sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        ' IdTemp puts chain rows (1) before type rows (2), but the Select Case below routes each
        ' row by Basic_Type, so the order only affects how the combos are filled.
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                I = mds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For J = 0 To I
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Basic_Type")) = False Then
                            strItemsType = Trim(mds.Tables(0).Rows(J).Item("Basic_Type"))
                        Else
                            strItemsType = ""
                        End If
                        Select Case strItemsType
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(J).Item("ItemNo")) = False Then
                                    ' A chain item is built as "No|Name", for example "001|Main";
                                    ' RefreshReport later splits it back at the first "|".
                                    strTemp = Trim(mds.Tables(0).Rows(J).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) = False Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                            Case "会员类型"
                                If IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) = False Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Both combos are reset to the default chain and to "<所有>" after the lists are rebuilt.
        ComboBox1.Text = strTemp
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait indicator is still closed and the error is discarded, so the combos may be
' left partly filled.
ErrorHandler:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the current filters: one row per member and sub-card with nine
    ''' columns, followed by a red total row.
    ''' </summary>
    Private Sub RefreshReport()
        Dim I, J As Long
        Dim itmX As System.Windows.Forms.ListViewItem
        Dim strChainNo As String
        Dim strVipSubNo As String
        Dim dblSumInteg As Double
        Dim dblVIPIntegVal As Double
        Dim intSelectedIndex As Integer

        On Error GoTo ErrorHandler
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        dblSumInteg = 0
        dblVIPIntegVal = 0
        intSelectedIndex = 0
        ' The selected row index is kept so the same position can be reselected after the list is
        ' rebuilt.
        If ListView1.SelectedItems.Count > 0 Then
            intSelectedIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        strChainNo = Trim(ComboBox1.Text)
        ' Turns "001|Main" into "001"; text without a "|" becomes an empty string, which is not
        ' "<所有>", so the filter below then compares Chain_No with ''.
        If strChainNo <> "<所有>" Then
            I = InStr(strChainNo, "|")
            If I > 0 Then
                strChainNo = Mid(strChainNo, 1, I - 1)
            Else
                strChainNo = ""
            End If
        End If
        ' TextChain holds either "<所有>" or "No|Name" as set by ButChain_Click, and is parsed the
        ' same way as ComboBox1.
        strVipSubNo = Trim(TextChain.Text)
        If strVipSubNo <> "<所有>" Then
            I = InStr(strVipSubNo, "|")
            If I > 0 Then
                strVipSubNo = Mid(strVipSubNo, 1, I - 1)
            Else
                strVipSubNo = ""
            End If
        End If

        sqlstr = "Select c.Chain_No,d.Chain_Name,b.VIP_No,b.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_IDNo,b.Sub_Sex,c.VIP_IntegVal,Sum(a.Integ_Val )As SumIntegVal"
        sqlstr = sqlstr & " From VIP_Consume_List a,Vip_Item b,Vip_Main c,Chain_Infor d"
        ' Only consumption lines with a non-zero point value are summed, so members with no
        ' adjustments in the range do not appear.
        sqlstr = sqlstr & " Where(a.Vip_No = b.Vip_No And b.Vip_No = c.VIP_No) And c.Chain_No=d.Chain_No And a.Integ_Val<>0"
        ' Both picker values are sent as "yyyy-MM-dd HH:mm:ss" strings with inclusive bounds, so
        ' the default range covers the whole day up to 23:59:59.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' a.Chain_No filters where the points were booked, while b.Chain_No below filters the
        ' member's own chain; both filters can apply together.
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If
        If Trim(strVipSubNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strVipSubNo), "'", "''") & "'"
        End If
        ' A blank type is treated the same as "<所有>".
        If Trim(ComboBox2.Text) <> "<所有>" And Trim(ComboBox2.Text) <> "" Then
            sqlstr = sqlstr & " And c.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            ' One search box matches either the main VIP number or the sub-card number.
            sqlstr = sqlstr & " And (b.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or b.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If

        sqlstr = sqlstr & " Group By c.Chain_No,d.Chain_Name,b.VIP_No,b.Sub_No,b.Sub_Name,c.VIP_Type,c.VIP_IntegVal,b.Sub_IDNo,b.Sub_Sex"
        ' When CheckBox1 is checked, members with the highest point balance come first, and the
        ' chain, type and sub-card order only breaks ties.
        If CheckBox1.Checked = True Then
            sqlstr = sqlstr & " Order By c.VIP_IntegVal DESC,c.Chain_No,c.VIP_Type,b.Sub_No ASC"
        Else
            sqlstr = sqlstr & " Order By c.Chain_No,c.VIP_Type,b.Sub_No ASC"
        End If

        mds = GetDateSet(sqlstr, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                I = mds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For J = 0 To I
                        itmX = New System.Windows.Forms.ListViewItem()
                        ' Null cells become " " rather than empty text, so every row keeps exactly
                        ' nine columns in the same order as the total row.
                        If IsDBNull(mds.Tables(0).Rows(J).Item("VIP_No")) = False Then
                            itmX.Text = Trim(mds.Tables(0).Rows(J).Item("VIP_No"))
                        Else
                            itmX.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Sub_No")) = False Then
                            strVipSubNo = Trim(mds.Tables(0).Rows(J).Item("Sub_No"))
                            itmX.SubItems.Add(strVipSubNo)
                        Else
                            strVipSubNo = ""
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Sub_Name")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Sub_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("VIP_Type")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("VIP_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Sub_IDNo")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Sub_IDNo")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Sub_Sex")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Sub_Sex")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("SumIntegVal")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("SumIntegVal").ToString))
                            ' Only non-null sums are added to the total, so a null shows as "0"
                            ' and adds nothing.
                            dblSumInteg = dblSumInteg + mds.Tables(0).Rows(J).Item("SumIntegVal")
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("VIP_IntegVal")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("VIP_IntegVal").ToString))
                            dblVIPIntegVal = dblVIPIntegVal + mds.Tables(0).Rows(J).Item("VIP_IntegVal")
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(J).Item("Chain_No")) = False Then
                            strChainNo = mds.Tables(0).Rows(J).Item("Chain_No").ToString
                        Else
                            strChainNo = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(J).Item("Chain_Name")) = False Then
                            strChainNo = strChainNo & "|" & mds.Tables(0).Rows(J).Item("Chain_Name").ToString
                        Else
                            strChainNo = strChainNo & "|"
                        End If
                        itmX.SubItems.Add(strChainNo)

                        ListView1.Items.Add(itmX)
                    Next

                    ' The total row is added only when the query returned rows, so an empty result
                    ' leaves the list empty with no total.
                    itmX = New System.Windows.Forms.ListViewItem()
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    ' The totals sit under the seventh and eighth columns, the period sum and the
                    ' balance, matching the row layout above.
                    itmX.SubItems.Add(Trim(dblSumInteg.ToString))
                    itmX.SubItems.Add(Trim(dblVIPIntegVal.ToString))
                    itmX.SubItems.Add(" ")

                    itmX.ForeColor = Color.Red
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If
        ' If the new list is shorter than the saved index, for example index 5 with 3 items,
        ' nothing is selected.
        If ListView1.Items.Count > intSelectedIndex Then
            ListView1.Items(intSelectedIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors close the wait indicator and are discarded, so the list may hold only the rows added
' before the failure.
ErrorHandler:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passes the live ListView and a subtitle built from the current control text to the print
        ' dialog; the subtitle shows the filters as they are now, not as they were at the last
        ' refresh.
        Dim objPForm As New frmListViewPrintSet

        objPForm.m_objListView = ListView1
        objPForm.m_strReportTitle = "会员积分调整汇总表"
        objPForm.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & _
                                        DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & _
                                         Trim(ComboBox2.Text) & ",  消费点:" & Trim(ComboBox1.Text)
        objPForm.ShowDialog()
        objPForm.Dispose()
        objPForm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Returns the second column of the first ListView2 item whose text matches the sub-card
    ''' number, or " " when none is found or an error occurs.
    ''' </summary>
    Private Function GetVIPSumIntegVal(ByVal p_strVipSubNo As String) As String
        Dim itmX As System.Windows.Forms.ListViewItem

        On Error GoTo ErrorHandler
        GetVIPSumIntegVal = " "
        ' FindItemWithText does a case-insensitive prefix match on item text only, starting at
        ' index 0.
        itmX = ListView2.FindItemWithText(p_strVipSubNo, False, 0)
        If itmX Is Nothing = True Then Exit Function
        Return itmX.SubItems(1).Text
ErrorHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Loads ListView2 with sub-card number and point sum pairs from the given SQL; the result
    ''' columns must be named Sub_No and SumIntegVal.
    ''' </summary>
    Private Sub RefreshReportBuf(ByVal p_strSql As String)
        Dim I, J As Long
        Dim itmX As System.Windows.Forms.ListViewItem

        On Error GoTo ErrorHandler
        ListView2.Items.Clear()
        submds = GetDateSet(p_strSql, True)
        If submds Is Nothing = False Then
            If submds.Tables.Count > 0 Then
                I = submds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For J = 0 To I
                        itmX = New System.Windows.Forms.ListViewItem()
                        If IsDBNull(submds.Tables(0).Rows(J).Item("Sub_No")) = False Then
                            itmX.Text = Trim(submds.Tables(0).Rows(J).Item("Sub_No"))
                        Else
                            itmX.Text = " "
                        End If
                        If IsDBNull(submds.Tables(0).Rows(J).Item("SumIntegVal")) = False Then
                            itmX.SubItems.Add(Trim(submds.Tables(0).Rows(J).Item("SumIntegVal").ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        ListView2.Items.Add(itmX)
                    Next
                End If
            End If
            submds.Clear()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the chain picker with clearing allowed, and refreshes the report only when the picker
    ''' reports a change.
    ''' </summary>
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo ErrorHandler
        Dim objForm As New frmChainListSel

        objForm.m_blnIsChainSel = True
        objForm.m_blnCanSelClear = True
        ' Tag holds the bare chain number of the current selection, so the picker can mark it;
        ' Text holds the "No|Name" form for display and parsing.
        objForm.m_strSelChainNo = Trim(TextChain.Tag)
        objForm.ShowDialog()

        If objForm.m_blnUpdateFlag = True Then
            ' An empty choice means "all chains": the text is set to the "<所有>" entry, which
            ' RefreshReport treats as no member-chain filter.
            If Trim(objForm.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(objForm.m_strSelChainNo) & "|" & Trim(objForm.m_strSelChainName)
                TextChain.Tag = Trim(objForm.m_strSelChainNo)
            End If
            Call RefreshReport()
        End If
        objForm.Dispose()
        objForm = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
