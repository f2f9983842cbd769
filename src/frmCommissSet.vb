''' <summary>
''' Lists commission settings from Commiss_Type and lets the user filter them by member type and
''' branch, and add, edit or delete entries. Load only starts Timer1; its tick fills the two filter
''' combos through InitBasic and then the first RefreshItemList. Both combos and the add, edit and
''' delete handlers share the "|"-joined branch text and the column order that RefreshItemList
''' writes. Add and edit hand values to frmCommissSetEdit as a modal dialog, and the list is
''' reloaded only when that dialog sets m_blnUpdateFlag. Every data routine uses On Error GoTo, so a
''' failure closes the wait indicator and is otherwise silent, except in delete.
''' </summary>
Public Class frmCommissSet
    ''' <summary>
    ''' True from Load until the first timer tick finishes, so combo selection events raised while
    ''' the filters are filled don't start their own list refresh.
    ''' </summary>
    Private m_blnFristRefresh As Boolean

    Private Sub frmCommissSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_blnFristRefresh = True
        ' Loading runs on the timer tick, after Load has returned, not inside Load itself.
        Timer1.Enabled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form through the same path as Button4.
    ''' </summary>
    Private Sub frmCommissSet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button4_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with member type names and ComboBox2 with "branch number|branch name"
    ''' entries from one UNION query, each list headed by the "&lt;所有&gt;" entry, which stands for
    ''' no filter.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrExit

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取配置参数信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' Both sources share one column shape, and the Basic_Type literal tells the loop below
        ' which combo a row belongs to; UNION also drops duplicate rows.
        sqlstr = "Select 1 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Union"
        sqlstr = sqlstr & " Select 2 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"

        mds = GetDateSet(sqlstr, True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Long
                Dim iCount As Long

                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    Dim strType As String
                    Dim strText As String
                    For i = 0 To iCount
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) Then
                            strType = Trim(mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        ' A row whose Basic_Type is null becomes "", matches no case, and is
                        ' skipped.
                        Select Case strType
                            ' Branch text is number, "|", name, e.g. "001|Main"; a null part
                            ' leaves its side empty, e.g. "|Main". RefreshItemList and
                            ' Button1_Click split on the first "|".
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                                    strText = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    strText = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    strText = strText & "|" & Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strText = strText & "|"
                                End If
                                ComboBox2.Items.Add(strText)
                            ' Member types with a null name are left out, not added as blanks.
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    ComboBox1.Items.Add(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                End If
                        End Select
                    Next i
                End If
            End If
            ' mds is shared beyond this method and is emptied once its rows have been read.
            mds.Clear()
        End If

        ' Both filters start on "<所有>", so the first refresh shows every row.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub

' Any error leaves the combos as far as they were filled and is cleared without a message.
ErrExit:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs once: the timer disables itself before loading, so a slow load can't start a second
    ''' tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        Call InitBasic()
        UcWaiterFor1.CloseWaitFor()
        ' The first list load is done here, because selection events are still suppressed while
        ' m_blnFristRefresh is True.
        Call RefreshItemList(False)
        m_blnFristRefresh = False
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from Commiss_Type, filtered by the two combos, and keeps the selected row
    ''' index where possible. p_blnKeyFlag is only passed on to GetDateSet; callers pass False from
    ''' the timer and after an edit, and True after a filter change or delete.
    ''' </summary>
    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)
        On Error GoTo ErrExit

        Dim objItem As ListViewItem
        Dim i As Long
        Dim iCount As Long
        Dim strChainName As String
        Dim strVIPType As String
        Dim iIndex As Integer = 0
        Dim iLen As Long

        ' Only the row position is kept, not the record, so after a reload the same index may
        ' point to a different entry.
        If ListView2.SelectedItems.Count > 0 Then iIndex = ListView2.SelectedItems(0).Index

        ListView2.Items.Clear()

        strVIPType = Trim(ComboBox1.Text)
        strChainName = Trim(ComboBox2.Text)

        ' "<所有>" means no branch filter. Otherwise the branch number is the text before the first
        ' "|": for "001|Main", InStr gives 4 and Mid takes 3 characters, giving "001". Text with
        ' no "|" also drops the branch filter.
        If Trim(strChainName) = "<所有>" Then
            strChainName = ""
        Else
            iLen = InStr(strChainName, "|")
            If iLen > 0 Then
                strChainName = Mid(strChainName, 1, CInt(iLen - 1))
            Else
                strChainName = ""
            End If
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)

        sqlstr = "SELECT * FROM Commiss_Type"

        ' The member type goes in the WHERE clause first when set, so the branch condition is
        ' joined with And or starts its own Where. Single quotes are doubled inside both literals.
        If Trim(strVIPType) <> "<所有>" Then
            sqlstr = sqlstr & " Where Type_Name='" & Replace(Trim(strVIPType), "'", "''") & "'"
            If Trim(strChainName) <> "" Then
                sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strChainName), "'", "''") & "'"
            End If
        Else
            If Trim(strChainName) <> "" Then
                sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(strChainName), "'", "''") & "'"
            End If
        End If

        mds = GetDateSet(sqlstr, p_blnKeyFlag)


        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1

                    ' Column order is fixed: item text is Chain_No, then SubItems 1 to 7 are
                    ' Chain_Name, Type_Name, SaleVal, UserVal, CardVal, SitedVal and Remarks.
                    ' Button2_Click reads these indexes directly.
                    For i = 0 To iCount
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            objItem.Text = mds.Tables(0).Rows(i).Item("Chain_No").ToString
                        Else
                            objItem.Text = " "
                        End If

                        ' The Tag holds List_No, the key Button3_Click deletes by; a null List_No
                        ' becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("List_No")) Then
                            objItem.Tag = mds.Tables(0).Rows(i).Item("List_No").ToString
                        Else
                            objItem.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Chain_Name").ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Type_Name")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Type_Name").ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Null values show as "0", and null text shows as a single space; edit
                        ' trims these, so a blank reaches the dialog as "".
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SaleVal")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("SaleVal").ToString)
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("UserVal")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("UserVal").ToString)
                        Else
                            objItem.SubItems.Add("0")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CardVal")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("CardVal").ToString)
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SitedVal")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("SitedVal").ToString)
                        Else
                            objItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Remarks").ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(objItem)
                    Next i

                End If

            End If

            mds.Clear()

        End If

        ' Restores the earlier index only if it still exists. For example, if row 5 was selected
        ' and the reload returns 5 rows (indexes 0 to 4), nothing is selected.
        If ListView2.Items.Count > iIndex Then
            ListView2.Items(iIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub

' On error the list may be partly filled; the error is cleared silently.
ErrExit:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Opens the edit dialog in new mode, filled in from the current filters; "&lt;所有&gt;" in
    ''' either combo leaves that field empty. For "001|Main", the branch number is "001" and the
    ''' name is "Main".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrExit

        Dim frmItem As frmCommissSetEdit
        Dim strVIPType As String
        Dim strChainName As String
        Dim strChainNo As String
        Dim iLen As Integer

        strVIPType = Trim(ComboBox1.Text)
        If strVIPType = "<所有>" Then strVIPType = ""

        strChainName = Trim(ComboBox2.Text)
        If strChainName <> "<所有>" Then
            iLen = InStr(strChainName, "|")
            If iLen > 0 Then
                strChainNo = Mid(strChainName, 1, iLen - 1)
                strChainName = Mid(strChainName, iLen + 1)
            Else
                strChainNo = ""
                strChainName = ""
            End If
        Else
            strChainNo = ""
            strChainName = ""
        End If

        frmItem = New frmCommissSetEdit
        frmItem.m_blnNewFlag = True
        frmItem.m_strChainNo = strChainNo
        frmItem.m_strChainName = strChainName
        frmItem.m_strVIPType = strVIPType
        frmItem.m_strSaleVal = "0"
        frmItem.m_strUserVal = "0"
        frmItem.m_strCardVal = "0"
        frmItem.m_strSitedVal = "0"
        frmItem.m_strRemarks = ""
        frmItem.ShowDialog()

        ' The dialog reports whether anything was saved, and the list is reloaded only then. The
        ' dialog is disposed afterwards, because ShowDialog does not dispose it.
        If frmItem.m_blnUpdateFlag Then
            Call RefreshItemList(False)
        End If
        frmItem.Dispose()
        frmItem = Nothing

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the dialog in edit mode with values from the selected row. Double-clicking a row also
    ''' runs this when Button2 is enabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrExit

        Dim frmItem As frmCommissSetEdit
        Dim strVIPType As String
        Dim strChainName As String
        Dim strChainNo As String

        If ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        strChainNo = Trim(ListView2.SelectedItems(0).Text)
        strChainName = Trim(ListView2.SelectedItems(0).SubItems(1).Text)
        strVIPType = Trim(ListView2.SelectedItems(0).SubItems(2).Text)

        frmItem = New frmCommissSetEdit
        frmItem.m_blnNewFlag = False
        frmItem.m_strChainNo = strChainNo
        frmItem.m_strChainName = strChainName
        frmItem.m_strVIPType = strVIPType
        ' SubItem indexes must match the column order built in RefreshItemList: 3 Sale, 4 User, 5
        ' Card, 6 Sited, 7 Remarks.
        frmItem.m_strSaleVal = Trim(ListView2.SelectedItems(0).SubItems(3).Text)
        frmItem.m_strUserVal = Trim(ListView2.SelectedItems(0).SubItems(4).Text)
        frmItem.m_strRemarks = Trim(ListView2.SelectedItems(0).SubItems(7).Text)
        frmItem.m_strCardVal = Trim(ListView2.SelectedItems(0).SubItems(5).Text)
        frmItem.m_strSitedVal = Trim(ListView2.SelectedItems(0).SubItems(6).Text)
        frmItem.ShowDialog()

        If frmItem.m_blnUpdateFlag Then
            Call RefreshItemList(False)
        End If
        frmItem.Dispose()
        frmItem = Nothing

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected Commiss_Type row by the List_No stored in its Tag, after confirmation.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrExit

        Dim strListNo As String
        Dim strTypeName As String

        If ListView2.SelectedItems.Count > 0 Then
            strListNo = Trim(CStr(ListView2.SelectedItems(0).Tag))
            strTypeName = Trim(ListView2.SelectedItems(0).SubItems(2).Text)
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The list number is joined into the statement without quotes, so it must be numeric.
        If Trim(strListNo) = "" OrElse Not IsNumeric(Trim(strListNo)) Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        sqlstr = "Delete Commiss_Type Where List_No=" & Trim(strListNo)

        ' The list is reloaded and the action logged only when RunCommSql reports success.
        If RunCommSql(sqlstr, True, False) Then
            Call RefreshItemList(True)
            Call WriteUsedInform(False, "删除销售提成项目:分店" & Trim(strListNo) & ",类型:" & Trim(strTypeName))
        End If

        Exit Sub

' Unlike the other handlers, a delete failure is shown to the user.
ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub


    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If Button2.Enabled Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Any selection change after startup reloads the list with the new filter; both combos share
    ''' this rule.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not m_blnFristRefresh Then Call RefreshItemList(True)
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Not m_blnFristRefresh Then Call RefreshItemList(True)
    End Sub
End Class
