''' <summary>
''' Shows membership top-up plans from the VIP_PayForCase table in a ListView and lets the user add,
''' edit, delete and print them. On load, a one-shot timer calls RefreshItemList. That method
''' reloads every row through GetDateSet and sets the add, edit and delete buttons from the user's
''' permissions. Add and edit open frmVIPPayForCaseEdit modally with a new-record flag and a ListNo,
''' and reload the list only if the dialog sets m_blnUpdateFlag. Delete runs SQL keyed on the
''' selected row's ListNo, then reloads and logs the action. Each database step reuses the shared
''' sqlstr and mds variables.
''' </summary>
Public Class frmVIPPayForCase

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' A manual reload passes True, the same flag as the first timed load. Reloads after an
        ' edit or delete pass False.
        RefreshItemList(True)
    End Sub

    Private Sub frmVIPPayForCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)

        ' The first query runs from the timer tick after Load has returned, not inside Load.
        Timer1.Enabled = True

    End Sub

    Private Sub frmVIPPayForCase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Any sizing error is cleared and ignored, so resizing never shows a message.
        On Error GoTo L0

        ' GroupBox1 stretches to the right edge and GroupBox2 copies its width and fills the
        ' remaining height. The ListView sits 4 pixels narrower and 10 pixels shorter than
        ' GroupBox2.
        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The timer is disabled before loading, so the tick runs only once.
        Timer1.Enabled = False

        RefreshItemList(True)

    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the database and tries to keep the previous selection by index.
    ''' The flag is passed straight to GetDateSet.
    ''' </summary>
    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)

        On Error GoTo L0

        Dim curPrice As Double
        Dim intOldSelectIndex As Integer
        Dim tmpListItem As ListViewItem
        Dim lngI As Long
        Dim lngJ As Long
        Dim strCaseType As String

        ' With no selection, the index defaults to 0, so the first row is selected after reload.
        ' If row 5 was selected and a delete leaves 5 rows (indices 0 to 4), the check below fails
        ' and nothing is selected.
        intOldSelectIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intOldSelectIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The wait indicator is closed on both the normal path and in the error handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)

        ' Each permission key controls one button: Button1 adds, Button2 edits and Button3
        ' deletes. They are rechecked on every refresh.
        If GetUserLimits("men_bar527") = True Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If

        If GetUserLimits("men_bar528") = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If

        If GetUserLimits("men_bar529") = True Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If

        sqlstr = "SELECT ListNo,CaseName,CaseType,Remarks,CAPayVal,CAFreeRate,CBPayVal,CBSubVal,CBFreeVal " _
               & "FROM VIP_PayForCase " _
               & "ORDER BY CaseName ASC"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        ' If the dataset is missing or has no tables or rows, the list stays empty.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    ' lngI is reused as the last row index, so 3 rows loop with lngJ from 0 to 2.
                    lngI = lngI - 1
                    For lngJ = 0 To lngI

                        tmpListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CaseName")) Then
                            tmpListItem.Text = mds.Tables(0).Rows(CInt(lngJ))("CaseName").ToString
                        Else
                            tmpListItem.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("ListNo")) Then
                            ' Tag holds ListNo as text. A null ListNo becomes "0", which the
                            ' delete handler treats as no valid selection.
                            tmpListItem.Tag = mds.Tables(0).Rows(CInt(lngJ))("ListNo").ToString
                        Else
                            tmpListItem.Tag = "0"
                        End If

                        ' A null CaseType, or a value outside 0 to 3, keeps the first mode label.
                        strCaseType = "模式A"
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CaseType")) Then
                            Select Case mds.Tables(0).Rows(CInt(lngJ))("CaseType")
                                Case 0
                                    strCaseType = "模式A"
                                Case 1
                                    strCaseType = "模式B"
                                Case 2
                                    strCaseType = "模式C"
                                Case 3
                                    strCaseType = "模式D"
                            End Select
                        End If
                        ' Subitems are added in a fixed order: type, CAPayVal, CAFreeRate,
                        ' CBPayVal, CBSubVal, CBFreeVal, then Remarks. This order must match the
                        ' ListView's columns.
                        tmpListItem.SubItems.Add(strCaseType)

                        ' A null amount shows as 0.00. The "f2" format always gives two decimals,
                        ' so 12.5 becomes "12.50".
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CAPayVal")) Then
                            curPrice = mds.Tables(0).Rows(CInt(lngJ))("CAPayVal")
                        Else
                            curPrice = 0
                        End If
                        tmpListItem.SubItems.Add(curPrice.ToString("f2"))

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CAFreeRate")) Then
                            curPrice = mds.Tables(0).Rows(CInt(lngJ))("CAFreeRate")
                        Else
                            curPrice = 0
                        End If
                        tmpListItem.SubItems.Add(curPrice.ToString("f2"))

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CBPayVal")) Then
                            curPrice = mds.Tables(0).Rows(CInt(lngJ))("CBPayVal")
                        Else
                            curPrice = 0
                        End If
                        tmpListItem.SubItems.Add(curPrice.ToString("f2"))

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CBSubVal")) Then
                            curPrice = mds.Tables(0).Rows(CInt(lngJ))("CBSubVal")
                        Else
                            curPrice = 0
                        End If
                        tmpListItem.SubItems.Add(curPrice.ToString("f2"))

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("CBFreeVal")) Then
                            curPrice = mds.Tables(0).Rows(CInt(lngJ))("CBFreeVal")
                        Else
                            curPrice = 0
                        End If
                        tmpListItem.SubItems.Add(curPrice.ToString("f2"))

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("Remarks")) Then
                            tmpListItem.SubItems.Add(mds.Tables(0).Rows(CInt(lngJ))("Remarks"))
                        Else
                            tmpListItem.SubItems.Add("")
                        End If

                        ListView1.Items.Add(tmpListItem)
                    Next lngJ
                End If
            End If
            ' The dataset's rows are cleared once the list has been filled.
            mds.Clear()
        End If
        If ListView1.Items.Count > intOldSelectIndex Then
            ListView1.Items(intOldSelectIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On error, the list may hold only the rows added before the failure.
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim frmEdit As VipApp.frmVIPPayForCaseEdit

        frmEdit = New VipApp.frmVIPPayForCaseEdit
        With frmEdit
            ' A new plan is marked by the flag together with ListNo "0".
            .m_blnIsNewFlag = True
            .m_strListNo = "0"
            .ShowDialog()
            If .m_blnUpdateFlag = True Then
                Call RefreshItemList(False)
            End If
            .Dispose()
        End With
        frmEdit = Nothing

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim frmEdit As VipApp.frmVIPPayForCaseEdit

        ' Editing needs a selected row. Its Tag supplies the ListNo that the editor loads.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        frmEdit = New VipApp.frmVIPPayForCaseEdit
        With frmEdit
            .m_blnIsNewFlag = False
            .m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            .ShowDialog()
            If .m_blnUpdateFlag = True Then
                Call RefreshItemList(False)
            End If
            .Dispose()
        End With
        frmEdit = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error GoTo L0

        Dim strListNo As String
        Dim strCaseName As String

        If ListView1.SelectedItems.Count > 0 Then
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
            strCaseName = Trim(ListView1.SelectedItems(0).Text)
        Else
            MsgBox("请选择要删除的方案！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' An empty Tag and "0" are both rejected as no real plan.
        If strListNo = "" Then
            strListNo = "0"
        End If

        If strListNo = "0" Then
            MsgBox("请选择要删除的方案！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的方案吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' CLng turns the Tag into a number. A non-numeric Tag raises an error, which the
            ' handler at L0 reports.
            sqlstr = "Delete VIP_PayForCase Where ListNo=" & CLng(Trim(strListNo))
            ' The list is reloaded and the deletion logged with the plan name only when RunCommSql
            ' reports success.
            If RunCommSql(sqlstr, True, False) = True Then
                Call RefreshItemList(False)

                Call WriteUsedInform(False, "删除会员充值方案,方案名称:" & Trim(strCaseName))

            End If
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim frmSet As VipApp.frmListViewPrintSet

        frmSet = New VipApp.frmListViewPrintSet
        With frmSet
            ' The ListView control itself is handed to the print settings dialog. The subtitle
            ' carries the current time.
            .m_objListView = ListView1
            .m_strReportTitle = "会员充值方案"
            .m_strReportSubTitle = "打印时间:" & Now()
            .ShowDialog()
            .Dispose()
        End With
        frmSet = Nothing

    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking opens the editor only when the edit button has been enabled by
        ' permission.
        If Button2.Enabled = True Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
