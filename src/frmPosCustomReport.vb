Option Strict Off
Option Explicit On
''' <summary>
''' 一个营业客户的消费记录: 上方列出客户的账单(Bill_Main.Custom_ListNo), 选中账单时下方列出它的
''' 消费项目(Bill_Item)。由营业账单管理双击客户打开。
''' </summary>
Public Class frmPosCustomReport
    ''' <summary>
    ''' Used only in the title label. The query is keyed by m_strCustomListNo.
    ''' </summary>
    Public m_strCustomNo As String          '客户编号
    Public m_strCustomName As String        '客户名称
    ''' <summary>
    ''' Converted with CInt(Val(...)) before querying, so a non-numeric value becomes 0.
    ''' </summary>
    Public m_strCustomListNo As String      '客户唯一编号

    Private Sub frmPosCustomReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCustomReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' This label text is also reused as the print subtitle in Button2_Click.
        Label1.Text = "客户: " & Trim(m_strCustomNo) & "|" & Trim(m_strCustomName)
        Call RefreshReport()
    End Sub

    '刷新客户的账单
    Private Sub RefreshReport()
        ' Rebuilds the bill list for the customer, newest first by Made_Time, then appends a red
        ' total row. ListView2 is cleared too, so the item pane stays empty until a bill is
        ' selected again. Errors close the wait box and are swallowed without a message, which can
        ' leave the list partly filled.
        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long
        Dim l_fltCount As Double, l_fltValue As Double, l_fltRateVal As Double, l_fltFactPay As Double

        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ListView1.Items.Clear()
        ListView2.Items.Clear()

        sqlstr = "Select List_No,Bill_No,Made_Time,Reck_Time,Bill_State,Pos_Name,Item_Count,Item_Value,Item_RateVal,Item_FactPay,PrintTemp"
        sqlstr = sqlstr & " From Bill_Main Where Custom_ListNo=? Order By Made_Time DESC"
        mds = GetDateSet(sqlstr, New Object() {CInt(Val(m_strCustomListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    ' The row count is lowered by one to serve as the loop's upper bound and
                    ' raised again for the total label. With 3 bills the loop runs 0 to 2 and the
                    ' total reads "合计: 3份".
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        With mds.Tables(0).Rows(i)
                            l_litem = New ListViewItem
                            l_litem.Text = Trim(.Item("Bill_No").ToString)
                            l_litem.SubItems.Add(GetTimeText(.Item("Made_Time")))
                            ' The settle time is shown only for bills whose state is "已结". Other
                            ' bills get a blank column.
                            If Trim(.Item("Bill_State").ToString) = "已结" Then
                                l_litem.SubItems.Add(GetTimeText(.Item("Reck_Time")))
                            Else
                                l_litem.SubItems.Add(" ")
                            End If
                            l_litem.SubItems.Add(Trim(.Item("Bill_State").ToString))
                            l_litem.SubItems.Add(Trim(.Item("Pos_Name").ToString))
                            ' Val followed by ToString normalises the number text: a null or empty
                            ' value shows as 0, and "12.50" shows as 12.5.
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Count").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Value").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_RateVal").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_FactPay").ToString).ToString))
                            l_litem.SubItems.Add(Trim(.Item("PrintTemp").ToString))
                            ' Totals are summed with Val as well, so null amounts add 0.
                            l_fltCount = l_fltCount + Val(.Item("Item_Count").ToString)
                            l_fltValue = l_fltValue + Val(.Item("Item_Value").ToString)
                            l_fltRateVal = l_fltRateVal + Val(.Item("Item_RateVal").ToString)
                            l_fltFactPay = l_fltFactPay + Val(.Item("Item_FactPay").ToString)
                            ' The bill's List_No kept in the Tag is what
                            ' ListView1_SelectedIndexChanged uses to load the bill's items.
                            l_litem.Tag = Trim(.Item("List_No").ToString)
                        End With
                        ListView1.Items.Add(l_litem)
                    Next

                    ' The total row is added only when at least one bill exists. Its four blank
                    ' subitems push the sums under the count, value, rate and paid columns.
                    l_litem = New ListViewItem
                    l_litem.Text = "合计: " & Trim((l_lngCount + 1).ToString) & "份"
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add(Trim(l_fltCount.ToString))
                    l_litem.SubItems.Add(Trim(l_fltValue.ToString))
                    l_litem.SubItems.Add(Trim(l_fltRateVal.ToString))
                    l_litem.SubItems.Add(Trim(l_fltFactPay.ToString))
                    ' Tag "0" marks the total row, which the selection handler skips.
                    l_litem.Tag = "0"
                    l_litem.ForeColor = Color.Red
                    ListView1.Items.Add(l_litem)
                End If
            End If
            mds.Clear()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A DBNull gives a single space, like the other blank columns. A non-date value makes CDate
    ''' raise, and the caller's On Error handler deals with it.
    ''' </summary>
    Private Function GetTimeText(ByVal p_objValue As Object) As String
        If IsDBNull(p_objValue) Then
            GetTimeText = " "
        Else
            GetTimeText = CDate(p_objValue).ToString("yyyy-MM-dd HH:mm")
        End If
    End Function

    '选中账单的消费项目
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The event fires on both deselecting and selecting, so ListView2 is cleared first. When
        ' nothing is selected, or the total row is selected, the item pane stays empty.
        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long

        On Error GoTo L0
        ListView2.Items.Clear()
        If ListView1.SelectedItems.Count < 1 Then Exit Sub
        If Trim(CStr(ListView1.SelectedItems(0).Tag)) = "0" Then Exit Sub

        sqlstr = "Select Item_Name,Item_Unite,Item_Price,Item_Count,Item_Value,Item_TypeName From Bill_Item Where BListNo=?"
        sqlstr = sqlstr & " Order By Item_TypeName ASC,Item_Name ASC"
        ' Items are fetched where BListNo equals the bill's List_No taken from the Tag, sorted by
        ' type and then by name.
        mds = GetDateSet(sqlstr, New Object() {CInt(ListView1.SelectedItems(0).Tag)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        With mds.Tables(0).Rows(i)
                            l_litem = New ListViewItem
                            l_litem.Text = Trim(.Item("Item_Name").ToString)
                            l_litem.SubItems.Add(Trim(.Item("Item_Unite").ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Price").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Count").ToString).ToString))
                            l_litem.SubItems.Add(Trim(Val(.Item("Item_Value").ToString).ToString))
                            l_litem.SubItems.Add(Trim(.Item("Item_TypeName").ToString))
                        End With
                        ListView2.Items.Add(l_litem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '打印
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only ListView1 is printed, including its total row. The items shown in ListView2 are not
        ' part of the printout.
        Dim frm As New frmListViewPrintSet

        frm.m_objListView = ListView1
        frm.m_strReportTitle = "客户消费记录"
        frm.m_strReportSubTitle = Trim(Label1.Text) & ", 打印时间:" & Trim(Now.ToString)
        frm.m_blnPageVerTypeFlg = True
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
