''' <summary>
''' Lets the user search stock items and build a list of picked lines, each with a count, price and
''' amount. The search box and type list feed RefreshItemList, which fills ListView1 from Item_List
''' joined to Item_Type for the selected chain. Picking a row opens frmPosStockItemSel, and its
''' result becomes a ListView2 row; Button4 can edit that row and Button3 remove it, and
''' RefreshSumTotle recomputes the totals label after each change. When m_blnIsCTFlag is set, the
''' total count picked for one item number across all ListView2 rows may not exceed its stock. Every
''' query goes through the shared sqlstr and mds variables, which each method overwrites.
''' </summary>
Public Class frmPosItemSel
    ''' <summary>
    ''' The caller reads this after the form closes. Load clears it and only Button2 sets it, so
    ''' Escape, Button1 or the close box leave it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' The caller sets this before showing the form. When True, adding an item or raising a count
    ''' is checked against stock, and the change is refused with a warning if the item's total
    ''' picked count would exceed it.
    ''' </summary>
    Public m_blnIsCTFlag As Boolean

    ''' <summary>
    ''' True only while Load runs, so the TextChanged and SelectedIndexChanged events raised by
    ''' resetting TextBox1 and ComboBox1 do not query before InitBasic has filled the type list.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Holds the List_No of each type row at that row's position. ComboBox1 index k maps to element
    ''' k - 1 because index 0 is the all-types entry.
    ''' </summary>
    Private m_ItemArry(2) As String

    ''' <summary>
    ''' Escape acts as Button1 (close without confirming) and F1 acts as Button2 (confirm and
    ''' close), each only while that button is enabled.
    ''' </summary>
    Private Sub frmPosStockEditIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Button1.Enabled Then
                Call Me.Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button2.Enabled Then
                Call Me.Button2_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmPosItemSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        ' Set before clearing TextBox1 so that its TextChanged event does not trigger a refresh.
        Me.m_blnIsFristRefresh = True
        Me.TextBox1.Text = ""

        ' Types must load before the first list refresh, because the type filter reads m_ItemArry.
        ' The flag is cleared only after both steps, so the resets above cause no extra query.
        Call InitBasic()
        Call RefreshItemList(False)
        Me.m_blnIsFristRefresh = False
        Me.m_blnUpdateFlag = False
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' With exactly one match, Enter adds it at once: RefreshItemList selects the first row of
        ' a non-empty list, so Button0 finds a selection. Otherwise focus moves to the list for
        ' choosing.
        If e.KeyCode = Keys.Enter Then
            If Me.ListView1.Items.Count = 1 Then
                Call Me.Button0_Click(sender, e)
            Else
                Me.ListView1.Focus()
            End If
        ElseIf e.KeyCode = Keys.Down Then
            Me.ListView1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each edit of the search text reruns the full query.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Not Me.m_blnIsFristRefresh Then
            Call RefreshItemList(True)
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not Me.m_blnIsFristRefresh Then
            Call RefreshItemList(True)
        End If
    End Sub
    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        ' Adds nothing when no row is selected. Enter and double-click in ListView1, and Enter in
        ' TextBox1, all route here.
        If Me.ListView1.SelectedItems.Count > 0 Then
            Call AddSelItemToList(Me.ListView1.SelectedItems(0).Index)
        End If
    End Sub
    Private Sub InitBasic()
        On Error GoTo L0

        ' The list is rebuilt from scratch. Entry 0 is always the all-types entry, so real types
        ' start at index 1.
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("<所有类型>")

        ' Types are read for the local chain, with single quotes doubled so the chain number stays
        ' inside the string literal.
        sqlstr = "SELECT List_No,Type_Name FROM Item_Type Where Chain_No='" & Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Type_Name ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Long = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' ReDim(i) gives i + 1 elements, indices 0 to i. For 5 rows that is 0..5, so
                    ' index j lines up with the jth type row.
                    ReDim Me.m_ItemArry(i)
                    Dim j As Long
                    Dim p_strTemp As String
                    For j = 0 To i - 1
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Type_Name")) Then
                            p_strTemp = Trim(mds.Tables(0).Rows(j).Item("Type_Name"))
                            Me.ComboBox1.Items.Add(p_strTemp)
                            Me.m_ItemArry(j) = Trim(mds.Tables(0).Rows(j).Item("List_No").ToString)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Shows the all-types entry, which RefreshItemList treats as no type filter.
        Me.ComboBox1.Text = "<所有类型>"
        Exit Sub
' Any error jumps here and is cleared, keeping whatever entries were added before it.
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)
        On Error GoTo L0

        ' The selected position is kept, not the item. After the refresh the row at the same index
        ' is selected, or the first row if nothing was selected before. If row 4 was selected and
        ' the new list has 3 rows, nothing is selected.
        Dim p_intSelIndex As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            p_intSelIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()

        sqlstr = "SELECT a.Item_No,a.Item_Name,a.Item_Unite,a.StockPrice,a.Item_Lave,b.Type_Name,a.Item_Spell"
        ' Only items with StockFlag above zero, in types of the selected chain, are listed.
        sqlstr = sqlstr & " From Item_List a,Item_Type b Where a.Type_ListNo=b.List_No And a.StockFlag>0"
        sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"

        ' The key matches a prefix of Item_No or any part of Item_Name or Item_Spell. For key 12,
        ' item 1203 matches by number, and any name containing 12 matches too.
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim p_strKey As String = Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " And (a.Item_No Like '" & p_strKey & "%'"
            sqlstr = sqlstr & " Or a.Item_Name Like '%" & p_strKey & "%'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & p_strKey & "%')"
        End If
        ' A named type filters on its List_No, taken from m_ItemArry at SelectedIndex - 1. The
        ' all-types text or an empty box adds no filter.
        If Trim(Me.ComboBox1.Text) <> "" And Trim(Me.ComboBox1.Text) <> "<所有类型>" Then
            sqlstr = sqlstr & " And (a.Type_ListNo=" & Trim(Me.m_ItemArry(Me.ComboBox1.SelectedIndex - 1)) & ")"
        End If
        sqlstr = sqlstr & " Order By a.Item_No ASC"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Long = mds.Tables(0).Rows.Count
                If i > 0 Then
                    Dim itmX As ListViewItem
                    Dim j As Long
                    For j = 0 To i - 1
                        ' Columns are built in the order the rest of the form reads them: 0
                        ' Item_No, 1 name, 2 unit, 3 StockPrice, 4 Item_Lave, 5 Type_Name, 6
                        ' Item_Spell. Null text becomes a space and null numbers become 0.
                        itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_No")) Then
                            itmX.Text = mds.Tables(0).Rows(j).Item("Item_No")
                        Else
                            itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Unite")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Unite")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("StockPrice")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("StockPrice").ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Lave")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Lave").ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Type_Name")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Type_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Spell")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Spell")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        Me.ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView1.Items.Count > p_intSelIndex Then
            Me.ListView1.Items(p_intSelIndex).Selected = True
        End If
        Exit Sub
' On error the list keeps whatever rows were added before it.
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens frmPosStockItemSel for the row selected in ListView1 and, if the dialog reports an
    ''' update, appends a ListView2 row. The row used is read from SelectedItems, not from the
    ''' argument.
    ''' </summary>
    Private Sub AddSelItemToList(ByVal p_intSelIndex As Integer)
        On Error GoTo L0

        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim p_blnOKFlag As Boolean
            Dim p_sngCurrCount As Double
            Dim p_sngCurrPrice As Double
            Dim p_sngCurrLine As Double
            Dim p_sngDBCount As Double

            Dim p_frmPosStockItemSel As New frmPosStockItemSel
            ' Stock on hand as shown in column 4 at the last refresh. Val reads the leading number
            ' and gives 0 for text that does not start with one.
            p_sngDBCount = Val(Me.ListView1.SelectedItems(0).SubItems(4).Text)

            ' The dialog starts at count 1 with the list price. m_blnModifyFlag False marks a new
            ' pick rather than an edit.
            p_frmPosStockItemSel.m_fltItemCount = 1.0
            p_frmPosStockItemSel.m_strItemNo = Trim(Me.ListView1.SelectedItems(0).Text)
            p_frmPosStockItemSel.m_strItemName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
            p_frmPosStockItemSel.m_strItemUnite = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
            p_frmPosStockItemSel.m_strItemPrice = Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text)
            p_frmPosStockItemSel.m_blnItemFlag = True
            p_frmPosStockItemSel.m_blnModifyFlag = False
            p_frmPosStockItemSel.ShowDialog()

            If p_frmPosStockItemSel.m_blnUpdateFlag Then
                p_sngCurrCount = p_frmPosStockItemSel.m_fltItemCount
                ' The price comes back as a string and is converted to Double. Text that cannot
                ' convert raises an error, and the method ends quietly through L0.
                p_sngCurrPrice = p_frmPosStockItemSel.m_strItemPrice
                ' The amount uses the full price and is rounded to 2 places. The price column
                ' keeps the full price. Count 3 at 2.5 gives 7.50.
                p_sngCurrLine = System.Math.Round(p_sngCurrCount * p_sngCurrPrice, 2)

                p_blnOKFlag = True
                ' The same item may already sit in several ListView2 rows, so their counts are
                ' summed. With stock 10 and 7 already picked, a new count of 4 gives 11 > 10 and
                ' is refused; a count of 3 gives exactly 10 and is allowed.
                If Me.m_blnIsCTFlag Then
                    Dim p_sngHaveSelCount As Double
                    p_sngHaveSelCount = GetHaveSelItemCount(Trim(Me.ListView1.SelectedItems(0).Text))
                    If p_sngCurrCount + p_sngHaveSelCount > p_sngDBCount Then
                        MsgBox("对不起,库存数不足,不能退货！" & vbCrLf & "已选数量:" & Trim(p_sngHaveSelCount.ToString) & vbCrLf & _
                        "本次数量:" & Trim(p_sngCurrCount.ToString), MsgBoxStyle.Exclamation, "提示")
                        p_blnOKFlag = False
                    End If
                End If

                If p_blnOKFlag Then
                    ' Each pick becomes a new row, even for an item already picked. Columns are 0
                    ' number, 1 name, 2 unit, 3 price, 4 count, 5 amount as F2 text, 6 type name,
                    ' 7 spell.
                    Dim itmX As New ListViewItem
                    itmX.Text = Trim(Me.ListView1.SelectedItems(0).Text)
                    itmX.SubItems.Add(Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text))
                    itmX.SubItems.Add(Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text()))
                    itmX.SubItems.Add(Trim(p_sngCurrPrice.ToString))
                    itmX.SubItems.Add(Trim(p_sngCurrCount.ToString))
                    itmX.SubItems.Add(Trim(p_sngCurrLine.ToString("F2")))
                    itmX.SubItems.Add(Me.ListView1.SelectedItems(0).SubItems(5).Text)
                    itmX.SubItems.Add(Me.ListView1.SelectedItems(0).SubItems(6).Text)
                    Me.ListView2.Items.Add(itmX)

                    ' Totals are recomputed from all ListView2 rows rather than adjusted.
                    Call RefreshSumTotle()
                End If
            End If
            ' The dialog is disposed only after its results have been read.
            p_frmPosStockItemSel.Dispose()
            p_frmPosStockItemSel = Nothing
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sums column 4 (count) and column 5 (amount) over every ListView2 row using Val. The amount
    ''' total prints without fixed decimals, so 7.50 plus 2.25 shows as 9.75, and 7.50 alone shows
    ''' as 7.5.
    ''' </summary>
    Private Sub RefreshSumTotle()
        On Error GoTo L0

        Dim p_sumCount As Double = 0
        Dim p_sumLine As Double = 0

        ' Written first so that an empty list, or an error mid-loop, leaves the label at zeros.
        Me.Label9.Text = "合计=> 数量:0    金额:0"
        Dim i As Integer = Me.ListView2.Items.Count
        If i > 0 Then
            Dim j As Integer
            For j = 0 To i - 1
                p_sumCount += Val(Me.ListView2.Items(j).SubItems(4).Text)
                p_sumLine += Val(Me.ListView2.Items(j).SubItems(5).Text)
            Next
        End If
        Me.Label9.Text = "合计=> 数量:" & Trim(p_sumCount.ToString) & "    金额:" & Trim(p_sumLine.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only this path sets the confirm flag before closing.
        Me.m_blnUpdateFlag = True
        Me.Close()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Me.Button0_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Up on the first row returns focus to the search box and Right moves to ListView2, pairing
    ''' with the Down key in TextBox1.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Me.Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.Up Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                If Me.ListView1.SelectedItems(0).Index = 0 Then
                    Me.TextBox1.Focus()
                End If
            End If

        ElseIf e.KeyCode = Keys.Right Then
            Me.ListView2.Focus()

        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0

        If Me.ListView2.Items.Count > 0 Then
            If Me.ListView2.SelectedItems.Count > 0 Then
                ' Only the first selected row is removed, and only after a Yes answer.
                If MsgBox("确实要删除 " & Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text) & " 的已选信息吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    Me.ListView2.SelectedItems(0).Remove()
                    Call RefreshSumTotle()
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Edits the selected pick in place. The dialog starts from the displayed text, so the price it
    ''' sees is the value from column 3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        If Me.ListView2.Items.Count > 0 Then
            If Me.ListView2.SelectedItems.Count > 0 Then
                ' The index is saved so the row can be updated by position after the modal dialog
                ' returns.
                Dim p_intSelIndex As Integer = Me.ListView2.SelectedItems(0).Index
                Dim p_frmPosStockItemSel As New frmPosStockItemSel

                Dim p_sngCurrCount As Double
                Dim p_sngCurrPrice As Double
                Dim p_sngCurrLine As Double

                p_frmPosStockItemSel.m_strItemNo = Trim(Me.ListView2.SelectedItems(0).Text)
                p_frmPosStockItemSel.m_strItemName = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
                p_frmPosStockItemSel.m_strItemUnite = Trim(Me.ListView2.SelectedItems(0).SubItems(2).Text)
                p_frmPosStockItemSel.m_strItemPrice = Trim(Me.ListView2.SelectedItems(0).SubItems(3).Text)
                ' The count text is converted implicitly to the dialog's count field.
                p_frmPosStockItemSel.m_fltItemCount = Trim(Me.ListView2.SelectedItems(0).SubItems(4).Text)
                p_frmPosStockItemSel.m_blnItemFlag = True
                p_frmPosStockItemSel.m_blnModifyFlag = True
                p_frmPosStockItemSel.ShowDialog()

                If p_frmPosStockItemSel.m_blnUpdateFlag Then
                    p_sngCurrCount = p_frmPosStockItemSel.m_fltItemCount
                    p_sngCurrPrice = p_frmPosStockItemSel.m_strItemPrice
                    p_sngCurrLine = System.Math.Round(p_sngCurrCount * p_sngCurrPrice, 2)

                    Dim p_blnOKFlag As Boolean = True
                    ' Lowering or keeping a count is always accepted. Raising it is checked
                    ' against stock read fresh from the database, plus this item's other rows.
                    ' With stock 10, this row at 3 and another at 4: other = 7 - 3 = 4, so a count
                    ' of 6 gives 10 and passes, while 7 gives 11 and is refused.
                    If Me.m_blnIsCTFlag Then
                        Dim p_strEditNo As String = Trim(Me.ListView2.Items(p_intSelIndex).Text)
                        Dim p_sngOldCount As Double = Val(Me.ListView2.Items(p_intSelIndex).SubItems(4).Text)
                        If p_sngCurrCount > p_sngOldCount Then
                            Dim p_sngOtherCount As Double = GetHaveSelItemCount(p_strEditNo) - p_sngOldCount
                            If p_sngCurrCount + p_sngOtherCount > GetItemLaveCount(p_strEditNo) Then
                                MsgBox("对不起,库存数不足,不能退货！" & vbCrLf & "已选数量:" & Trim(p_sngOtherCount.ToString) & vbCrLf & _
                                "本次数量:" & Trim(p_sngCurrCount.ToString), MsgBoxStyle.Exclamation, "提示")
                                p_blnOKFlag = False
                            End If
                        End If
                    End If

                    If p_blnOKFlag Then
                        ' The row keeps its number, name, unit, type and spell; only price, count
                        ' and amount change.
                        Me.ListView2.Items(p_intSelIndex).SubItems(3).Text = Trim(p_sngCurrPrice.ToString)
                        Me.ListView2.Items(p_intSelIndex).SubItems(4).Text = Trim(p_sngCurrCount.ToString)
                        Me.ListView2.Items(p_intSelIndex).SubItems(5).Text = Trim(p_sngCurrLine.ToString("F2"))
                        Call RefreshSumTotle()
                    End If
                End If
                p_frmPosStockItemSel.Dispose()
                p_frmPosStockItemSel = Nothing
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Double-click edits only while Button4 is enabled.
        If Me.Button4.Enabled Then
            Call Me.Button4_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Sums column 4 of every ListView2 row whose Item_No text equals the argument exactly, spaces
    ''' included. Rows store trimmed numbers, so callers pass trimmed text. On error, L0 falls
    ''' through and the function returns 0.
    ''' </summary>
    Private Function GetHaveSelItemCount(ByVal p_strItemNo As String) As Double
        On Error GoTo L0

        Dim p_sngTotle As Double = 0
        Dim p_lngCount As Integer

        p_lngCount = Me.ListView2.Items.Count
        If p_lngCount > 0 Then
            Dim i As Integer
            For i = 0 To p_lngCount - 1
                If Me.ListView2.Items(i).Text = p_strItemNo Then
                    p_sngTotle = p_sngTotle + Val(Me.ListView2.Items(i).SubItems(4).Text)
                End If
            Next
        End If
        Return p_sngTotle
L0:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Reads Item_Lave for the item in the selected chain with a parameterized query. It returns 0
    ''' when there is no row, the value is null, or an error occurs, so the stock check then refuses
    ''' any raised count.
    ''' </summary>
    Private Function GetItemLaveCount(ByVal p_strItemNo As String) As Double
        On Error GoTo L0

        Dim p_sngLave As Double = 0
        sqlstr = "SELECT a.Item_Lave From Item_List a,Item_Type b Where a.Type_ListNo=b.List_No And b.Chain_No=? And a.Item_No=?"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), p_strItemNo}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Lave")) Then
                        p_sngLave = Val(mds.Tables(0).Rows(0).Item("Item_Lave").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return p_sngLave
L0:
        Err.Clear()
    End Function

End Class
