''' <summary>
''' Shows every consumption record of one order in ListViewT1, with a totals row, and lets the user
''' print the list or close the form. The caller fills the public order number and remarks fields
''' before the form loads. Load writes them into the two labels and calls RefreshConsumeList, which
''' queries TR_Consume_List for that order and builds one row per record. Button2 hands the same
''' ListView and header texts to frmListViewPrintSet for printing, and Escape or Button1 closes the
''' form.
''' </summary>
Public Class frmConsumeItemList

    ''单号
    Public m_strOrderNo As String
    ''说明
    Public m_strRemarks As String
    ''' <summary>
    ''' Cleared in Load just before it is appended after m_strRemarks in Label2.
    ''' </summary>
    Private m_strSelRemarks As String




    Private Sub frmConsumeItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Sends Escape to the close button's handler, which ignores its arguments, so passing the
        ' key event arguments through does no harm.
        If e.KeyCode = Windows.Forms.Keys.Escape Then Button1_Click(sender, e)
    End Sub

    Private Sub frmConsumeItemList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any error while filling the labels or loading the list is cleared without a message, and
        ' the form still opens.
        On Error GoTo errProc

        m_strSelRemarks = ""

        Label1.Text = "单号:" + Trim(m_strOrderNo)
        Label2.Text = "说明:" + m_strRemarks + m_strSelRemarks

        RefreshConsumeList()

        Exit Sub
errProc:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds ListViewT1 from the database and keeps the selected row position. Each record
    ''' becomes a row with the columns time, order, room, item name, item value, paid value, pay
    ''' type, state and remarks. Hidden values go into tags: the list number goes on the item, the
    ''' item type on sub-item 1, and the strike number on sub-item 2. One totals row follows the
    ''' data rows.
    ''' </summary>
    Private Sub RefreshConsumeList()

        On Error GoTo errProc

        Dim objItem As ListViewItem
        Dim iMaxRec As Integer
        Dim iRow As Integer
        Dim dDoubleValue As Double
        Dim dSumValue As Double
        Dim dPaySumValue As Double
        Dim dConsumeSumValue As Double
        Dim strStrikeListNo As String

        Dim iSelIndex As Integer
        Dim dDateTime As DateTime

        dSumValue = 0.0
        dConsumeSumValue = 0.0
        dPaySumValue = 0.0
        iSelIndex = 0

        ' The index is saved before Clear so the same position can be selected again afterwards;
        ' with nothing selected it stays 0 and the first row gets selected.
        If ListViewT1.SelectedItems.Count > 0 Then
            iSelIndex = ListViewT1.SelectedItems(0).Index
        End If

        ListViewT1.Items.Clear()


        strStrikeListNo = ""

        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Count,Item_Value,PayFor_Value,PayFor_Type,Item_State,Order_No,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"

        ' Single quotes in the order number are doubled so the value stays inside the SQL string
        ' literal, for example A'1 becomes A''1.
        sqlstr += ",StrikeListNo FROM TR_Consume_List WHERE Order_No='" + Replace(m_strOrderNo, "'", "''") + "'"


        ' Sorting on StrikeListNo first keeps rows that share a strike number next to each other,
        ' each group in time order.
        sqlstr += " ORDER BY StrikeListNo,TradeTime ASC"


        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                iMaxRec = mds.Tables(0).Rows.Count
                If iMaxRec > 0 Then
                    iMaxRec = iMaxRec - 1
                    For iRow = 0 To iMaxRec
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("TradeTime")) Then
                            dDateTime = mds.Tables(0).Rows(iRow).Item("TradeTime")
                            objItem.Text = dDateTime.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Order_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("Order_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Room_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("Room_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Item_Count")) Then
                            dDoubleValue = mds.Tables(0).Rows(iRow).Item("Item_Count")
                            dConsumeSumValue = dConsumeSumValue + dDoubleValue
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Item_Value")) Then
                            dDoubleValue = mds.Tables(0).Rows(iRow).Item("Item_Value")
                            dSumValue = dSumValue + dDoubleValue
                            objItem.SubItems.Add(Trim(dDoubleValue.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("PayFor_Value")) Then
                            dDoubleValue = mds.Tables(0).Rows(iRow).Item("PayFor_Value")
                            dPaySumValue = dPaySumValue + dDoubleValue
                            objItem.SubItems.Add(Trim(dDoubleValue.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("PayFor_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("PayFor_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Item_State")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("Item_State")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(iRow).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("ListNo")) Then
                            objItem.Tag = Trim(mds.Tables(0).Rows(iRow).Item("ListNo").ToString)
                        Else
                            ' "0" stands in for a missing list number so the tag is never DBNull.
                            objItem.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("Item_Type")) Then
                            objItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(iRow).Item("Item_Type"))
                        Else
                            objItem.SubItems(1).Tag = ""
                        End If


                        ''设置冲单号
                        If Not IsDBNull(mds.Tables(0).Rows(iRow).Item("StrikeListNo")) Then
                            strStrikeListNo = Trim(mds.Tables(0).Rows(iRow).Item("StrikeListNo").ToString)
                        Else
                            strStrikeListNo = ""
                        End If
                        objItem.SubItems(2).Tag = strStrikeListNo

                        ' Only a strike number longer than one character after trimming counts:
                        ' "12" paints the whole row dark khaki, while "" or "7" gets the cyan
                        ' cells.
                        If Trim(objItem.SubItems(2).Tag).Length > 1 Then
                            objItem.BackColor = Color.DarkKhaki
                            objItem.UseItemStyleForSubItems = True
                        Else
                            ' Sub-items 3 and 4 are the item name and item value columns.
                            objItem.SubItems(3).BackColor = Color.Cyan
                            objItem.SubItems(4).BackColor = Color.Cyan
                            ' Turning off the item-wide style is what lets the two cyan cells
                            ' show. With it on, sub-items would take the row's colour instead.
                            objItem.UseItemStyleForSubItems = False
                        End If


                        ListViewT1.Items.Add(objItem)
                    Next
                    ''''插入合计项'''''''''''''''''''''''
                    If ListViewT1.Items.Count > 0 Then
                        objItem = New ListViewItem
                        objItem.Text = "合计:"
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        ' The two sums land at positions 4 and 5, under the item value and paid
                        ' value columns. Three blanks before them and three after give the totals
                        ' row the same 8 sub-items as a data row.
                        objItem.SubItems.Add(Trim(dSumValue.ToString))
                        objItem.SubItems.Add(Trim(dPaySumValue.ToString))
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.BackColor = Color.Cyan
                        objItem.UseItemStyleForSubItems = True
                        ListViewT1.Items.Add(objItem)
                    End If

                End If
            End If
        End If

        ' The saved index may now be past the end if the list got shorter; in that case nothing is
        ' selected.
        If ListViewT1.Items.Count > iSelIndex Then
            ListViewT1.Items.Item(iSelIndex).Selected = True
        End If

        Exit Sub
' An error in the loop leaves the rows added so far and no totals row, and it is reported.
errProc:
        MsgBox(Err.Description)
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Shows the print settings dialog for the live ListView, using the form caption as the
        ' title and the order-number label as the subtitle. The dialog is disposed once it closes.
        Dim objForm As frmListViewPrintSet

        objForm = New frmListViewPrintSet
        objForm.m_objListView = Me.ListViewT1
        objForm.m_strReportTitle = Me.Text
        objForm.m_strReportSubTitle = Me.Label1.Text
        objForm.ShowDialog()
        objForm.Dispose()
        objForm = Nothing

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
