''' <summary>
''' Shows the invoice records of one member account, named in m_strDefVipNo before the form loads,
''' and lets the user add, edit, delete and print them. RefreshInvoiceList rebuilds ListView2 from
''' VIP_Invoice_List on load, after the edit dialog reports a change and after a successful delete.
''' Each data row keeps its ListNo in Tag, and a last "合计:" row holds the sum of Inv_Val. The edit,
''' delete and double-click paths stop when that row is selected. The edit form is set up through
''' its public fields before ShowDialog, and its m_blnUpdateFlag decides whether the list reloads.
''' </summary>
Public Class frmVIPInvoiceList

    ''' <summary>
    ''' Account number set by the caller before the form is shown; it filters the query, is handed
    ''' to the edit dialog and appears in the print title.
    ''' </summary>
    Public m_strDefVipNo As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to Err, which clears it and leaves the handler without a
        ' message.
        On Error GoTo Err

        Dim P As New frmVIPInvoiceEdit
        P.m_blnIsNewFlag = True
        ' No row is involved when adding, so the new-record flag goes with a list number of "0".
        P.m_strDefListNo = "0"
        P.m_strVIPNo = m_strDefVipNo
        P.ShowDialog()
        ' The list reloads only when the dialog reports that it changed something, so a cancelled
        ' dialog costs no query.
        If P.m_blnUpdateFlag Then Call RefreshInvoiceList()
        P.Dispose() : P = Nothing
       Exit Sub
Err:
            Err.Clear()
    End Sub

   

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err
        If Me.ListView2.Items.Count <= 0 Then Exit Sub
        If Me.ListView2.SelectedItems.Count <= 0 Then Exit Sub
        ' The totals row has no Tag, so it carries no ListNo and cannot be edited.
        If Trim(Me.ListView2.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub

        Dim P As New frmVIPInvoiceEdit
        P.m_blnIsNewFlag = False
        ' Tag holds the ListNo that RefreshInvoiceList stored for this row.
        P.m_strDefListNo = Trim(ListView2.SelectedItems(0).Tag)
        P.m_strVIPNo = m_strDefVipNo
        P.ShowDialog()
        If P.m_blnUpdateFlag Then Call RefreshInvoiceList()
        P.Dispose() : P = Nothing
        Exit Sub
Err:
            Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Err
        If Me.ListView2.Items.Count <= 0 Then Exit Sub
        If Me.ListView2.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(Me.ListView2.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub

        Dim dblTradeVal As Double
        Dim douInvVal As Double, strlistno As String, strVipno As String, strInvName As String, strInvno As String

        strlistno = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
        ' Subitem indexes must match the column order built in RefreshInvoiceList: 3 VIP_No, 4
        ' Inv_Name, 5 Inv_No, 6 Inv_Val.
        strVipno = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(3).Text)
        strInvName = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(4).Text)
        strInvno = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(5).Text)
        ' The amount is read only for the log message below.
        dblTradeVal = main_ParamList.StringToDouble(Me.ListView2.SelectedItems.Item(0).SubItems(6).Text)
        If MsgBox("确实要删除当前选择的发票记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' ListNo is concatenated unquoted into the DELETE, so a non-numeric tag ends the
            ' handler before any SQL runs.
            If Not IsNumeric(strlistno) Then Exit Sub
            sqlstr = "DELETE FROM VIP_Invoice_List WHERE ListNo=" & strlistno
            If RunCommSql(sqlstr, True, False) Then
                ' The log entry is written only after the delete command reports success.
                Call WriteUsedInform(False, "删除开票记录:会员账户:" & strVipno & ",单位名称:" & strInvName & ",发票号:" & strInvno & ",开票金额:" & Trim(dblTradeVal.ToString))
                Call RefreshInvoiceList()
            End If
        End If
        Exit Sub
Err:
            Err.Clear()
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' A double-click goes through the edit handler, so the same selection and totals-row
        ' checks apply.
        Call Button4_Click(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim P As New frmListViewPrintSet
        ' The live ListView is passed, totals row included, so the printout shows the same rows as
        ' the screen.
        P.m_objListView = Me.ListView2
        P.m_strReportTitle = "会员账户：" & m_strDefVipNo & " 开票记录"
        P.ShowDialog()
        P.Dispose() : P = Nothing
    End Sub

    Private Sub frmVIPInvoiceList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call RefreshInvoiceList()
    End Sub

    Private Sub RefreshInvoiceList()
        On Error GoTo Err
        Dim i As Long, strLine As String, TempTime As Date, tmpItm As ListViewItem, dblTotVal As Double = 0

        Dim blnIsErr As Boolean, intSelectedIndex As Integer
        ' The selected position is remembered so the same index can be reselected after the
        ' reload; with no selection it defaults to the first row.
        intSelectedIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelectedIndex = Me.ListView2.SelectedItems.Item(0).Index
        End If
        Me.ListView2.Items.Clear()

        ' Single quotes are doubled so the account number stays inside the SQL string literal;
        ' newest ListNo comes first.
        sqlstr = "SELECT * FROM VIP_Invoice_List Where VIP_No='" & Replace(m_strDefVipNo, "'", "''") & "' Order By ListNo DESC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' Converts the row count to the last index, e.g. 3 rows give j = 0 to 2.
                    i = i - 1
                    For j As Long = 0 To i
                        tmpItm = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeTime")) Then
                            TempTime = CDate(mds.Tables(0).Rows(j).Item("TradeTime"))
                            tmpItm.Text = TempTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' A null column becomes a single space, so every item gets the same
                            ' eight columns and the subitem indexes used by Button5_Click stay
                            ' aligned.
                            tmpItm.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeMan")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("TradeMan")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Chain_No")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Chain_No")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("VIP_No")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("VIP_No")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Inv_Name")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Inv_Name")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Inv_No")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Inv_No")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Inv_Val")) Then
                            ' Only non-null amounts are summed, e.g. 100.5, null and 200 give a
                            ' total of 300.5.
                            dblTotVal = dblTotVal + mds.Tables(0).Rows(j).Item("Inv_Val")
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Inv_Val").ToString))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) Then
                            tmpItm.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Remarks")))
                        Else
                            tmpItm.SubItems.Add(" ")
                        End If
                        tmpItm.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Me.ListView2.Items.Add(tmpItm)
                    Next j
                End If

                ' The totals row is added whenever a table comes back, even with no rows, in which
                ' case it shows 0.
                tmpItm = New System.Windows.Forms.ListViewItem
                tmpItm.Text = "合计:"
                tmpItm.SubItems.Add(" ")
                tmpItm.SubItems.Add(" ")
                tmpItm.SubItems.Add(" ")
                tmpItm.SubItems.Add(" ")
                tmpItm.SubItems.Add(" ")
                ' The sum goes into column 6 so it sits under the Inv_Val values.
                tmpItm.SubItems.Add(Trim(dblTotVal.ToString))
                tmpItm.SubItems.Add(" ")
                tmpItm.UseItemStyleForSubItems = True
                tmpItm.BackColor = Color.WhiteSmoke
                Me.ListView2.Items.Add(tmpItm)
            End If
            ' mds is a shared dataset and is cleared once the list is built.
            mds.Clear()
        End If
        ' If the list shrank below the old position, nothing is selected, e.g. an old index of 4
        ' with only 3 items left.
        If Me.ListView2.Items.Count > intSelectedIndex Then
            Me.ListView2.Items(intSelectedIndex).Selected = True
        End If

        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
