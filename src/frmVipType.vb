''' <summary>
''' Manages VIP membership types in a list: each type is read from the VIP_Type table, and the list
''' can be added to, edited, deleted from and printed. On Load, the Add, Edit and Delete buttons are
''' enabled by the user's limits and Timer1 is started, and its first tick runs RefreshVIPType once.
''' RefreshVIPType fills ListView1 with nine columns in a fixed order, and Button2_Click reads them
''' back by index, so the two must change together. After frmVipTypeEdit closes, the list is
''' reloaded only if that form has set m_blnUpdateFlag.
''' </summary>
Public Class frmVipType
    Dim m_strSelItemType As String

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()

    End Sub

    Private Sub frmVipType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape is routed through the Close button handler so both paths close the form the
            ' same way.
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmVipType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The list is not loaded here; Timer1_Tick loads it once after Load returns.
        Timer1.Enabled = True

        ' Each permission key controls one button: men_bar35 for Add, men_bar36 for Edit and
        ' men_bar37 for Delete. A button stays disabled unless GetUserLimits returns True.
        If GetUserLimits("men_bar35") = True Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
        If GetUserLimits("men_bar36") = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
        If GetUserLimits("men_bar37") = True Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If
    End Sub

    Private Sub frmVipType_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo errHand

        ' GroupBox1 fills the width to the right of its own Left. For example, a client width of
        ' 600 with Left 8 gives a width of 592, and ListView1 then becomes 588 wide.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left

        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = Me.GroupBox2.Width - 4
        ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
errHand:
        ' Any sizing error is cleared and ignored, so the sizes set before the failing line stay
        ' in place.
        Err.Clear()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer before refreshing makes this tick the only one, so the list loads
        ' exactly once per Load.
        Timer1.Enabled = False

        Call RefreshVIPType()
    End Sub

    ''' <summary>
    ''' Reloads every type sorted by name and tries to keep the previously selected row index.
    ''' Columns are 0 name, 1 price, 2 rate, 3 all-chain mark, 4 touch mark, 5 default mark, 6
    ''' remarks, 7 balance and 8 pay-for case. On any error the wait indicator is closed and the
    ''' message is shown.
    ''' </summary>
    Private Sub RefreshVIPType()
        On Error GoTo errHand

        Dim dblPrice As Double
        Dim lngMax As Long
        Dim lngMin As Long
        Dim lngRecord As Long
        Dim aListItem As ListViewItem
        Dim iiTemp As Integer

        m_strSelItemType = ""

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        iiTemp = 0
        ' The selection is remembered by position, not by name, because the list is cleared and
        ' rebuilt. If nothing was selected, index 0 is used, so the first row is selected after
        ' the reload.
        If ListView1.SelectedItems.Count > 0 Then
            iiTemp = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        sqlstr = "SELECT * FROM VIP_Type"
        sqlstr += " Order By Type_Name ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    ' This turns the row count into the last index for the inclusive For loop.
                    ' Five rows give 0 To 4.
                    lngMax -= 1
                    For lngRecord = 0 To lngMax
                        aListItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_Name")) Then
                            aListItem.Text = ""
                        Else
                            aListItem.Text = mds.Tables(0).Rows(lngRecord).Item("Type_Name").ToString
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_Price")) Then
                            aListItem.SubItems.Add("0")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Type_Price").ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_IntegRate")) Then
                            aListItem.SubItems.Add("0")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Type_IntegRate").ToString))
                        End If

                        ' Any value above zero shows "√", while zero, a negative value or NULL
                        ' shows "X". Button2_Click treats anything other than "X" as True.
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_All")) = False Then
                            If mds.Tables(0).Rows(lngRecord).Item("Type_All") > 0 Then
                                aListItem.SubItems.Add("√")
                            Else
                                aListItem.SubItems.Add("X")
                            End If
                        Else
                            aListItem.SubItems.Add("X")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_Touch")) = False Then
                            If mds.Tables(0).Rows(lngRecord).Item("Type_Touch") > 0 Then
                                aListItem.SubItems.Add("√")
                            Else
                                aListItem.SubItems.Add("X")
                            End If
                        Else
                            aListItem.SubItems.Add("X")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("IsDefType")) = False Then
                            If mds.Tables(0).Rows(lngRecord).Item("IsDefType") > 0 Then
                                aListItem.SubItems.Add("√")
                            Else
                                aListItem.SubItems.Add("X")
                            End If
                        Else
                            aListItem.SubItems.Add("X")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_Remarks")) Then
                            ' A NULL remark is stored as a single space. Button2_Click trims it,
                            ' so the edit form receives an empty string.
                            aListItem.SubItems.Add(" ")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Type_Remarks").ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("BalanceValue")) Then
                            aListItem.SubItems.Add("0")
                        Else
                            ' The balance passes through a Double, so its text follows
                            ' Double.ToString formatting rather than the database's own text.
                            dblPrice = mds.Tables(0).Rows(lngRecord).Item("BalanceValue")
                            aListItem.SubItems.Add(Trim(dblPrice.ToString))
                        End If

                        ' The Tag of the price subitem holds the default flag as "1" or "0".
                        ' Button2_Click reads this Tag, not the default column at index 5, to set
                        ' m_blnIsDefault.
                        aListItem.SubItems(1).Tag = "0"
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("IsDefType")) = False Then
                            If mds.Tables(0).Rows(lngRecord).Item("IsDefType") > 0 Then
                                aListItem.SubItems(1).Tag = "1"
                            End If
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("PayForCase")) = False Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("PayForCase")))
                        Else
                            aListItem.SubItems.Add("")
                        End If

                        ListView1.Items.Add(aListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The old index is reselected only if it still exists. For example, if row 3 was selected
        ' and a delete leaves three rows (0 to 2), no row is selected.
        If ListView1.Items.Count > iiTemp Then
            ListView1.Items.Item(iiTemp).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
errHand:
        ' The wait indicator is closed here as well, so it does not stay on screen after a failed
        ' query.
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmEdit As frmVipTypeEdit

        frmEdit = New frmVipTypeEdit
        ' These are the defaults for a new type: zero price and balance, all-chain and touch
        ' allowed, not default, and empty text fields.
        frmEdit.m_strItemPrice = 0
        frmEdit.m_blnNewFlag = True
        frmEdit.m_strItemTemp = ""
        frmEdit.m_strItemType = ""
        frmEdit.m_strItemRate = ""
        frmEdit.m_blnAllChainFlg = True
        frmEdit.m_blnCanTouchVIP = True
        frmEdit.m_strItemBanlceVal = "0"
        frmEdit.m_blnIsDefault = False
        frmEdit.m_strPayForCase = ""

        frmEdit.ShowDialog()
        ' m_blnUpdateFlag is read before Dispose because the dialog's fields are only useful until
        ' then. The list is reloaded only when the edit form reports a change.
        If frmEdit.m_blnUpdateFlag = True Then
            RefreshVIPType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim frmEdit As frmVipTypeEdit

        frmEdit = New frmVipTypeEdit
        frmEdit.m_blnNewFlag = False
        ' Each value is copied from a fixed column index that RefreshVIPType filled. Reordering
        ' those columns changes which field lands in the edit form.
        frmEdit.m_strItemType = Trim(ListView1.SelectedItems.Item(0).Text)
        frmEdit.m_strItemPrice = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        frmEdit.m_strItemRate = Trim(ListView1.SelectedItems.Item(0).SubItems(2).Text)
        ' Only the literal "X" means False, which matches how RefreshVIPType writes the marks.
        If Trim(ListView1.SelectedItems(0).SubItems(3).Text) = "X" Then
            frmEdit.m_blnAllChainFlg = False
        Else
            frmEdit.m_blnAllChainFlg = True
        End If
        If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "X" Then
            frmEdit.m_blnCanTouchVIP = False
        Else
            frmEdit.m_blnCanTouchVIP = True
        End If
        frmEdit.m_strItemTemp = Trim(ListView1.SelectedItems.Item(0).SubItems(6).Text)
        frmEdit.m_strItemBanlceVal = Trim(ListView1.SelectedItems.Item(0).SubItems(7).Text)
        If Trim(ListView1.SelectedItems(0).SubItems(1).Tag) = "1" Then
            frmEdit.m_blnIsDefault = True
        Else
            frmEdit.m_blnIsDefault = False
        End If
        frmEdit.m_strPayForCase = Trim(ListView1.SelectedItems.Item(0).SubItems(8).Text)

        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            RefreshVIPType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errHand
        Dim strType As String

        ' A missing selection and a selection whose name trims to empty are rejected with the same
        ' prompt.
        If ListView1.SelectedItems.Count > 0 Then
            strType = Trim(ListView1.SelectedItems.Item(0).Text)
        Else
            MsgBox("请选择要删除的会员类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(strType) = "" Then
            MsgBox("请选择要删除的会员类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的会员类型吗？" & Chr(13) & Chr(13) & "一旦删除,该类型相关的信息将自动删除,请谨慎使用！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Single quotes in the name are doubled so that a name containing an apostrophe stays
        ' inside the SQL string literal.
        sqlstr = "Delete VIP_Type Where Type_Name='" & Replace(Trim(strType), "'", "''") & "'"
        ' The list is reloaded and the deletion is logged only when RunCommSql reports success.
        ' The name is logged after the row is removed from the list.
        If RunCommSql(sqlstr, True, False) = True Then
            RefreshVIPType()
            WriteUsedInform(False, "删除会员类型:" & Trim(strType))
        End If
        Exit Sub
errHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click editing follows the same permission as the Edit button, because it is
        ' ignored while Button2 is disabled.
        If Button2.Enabled = True Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmPrint As frmListViewPrintSet

        frmPrint = New frmListViewPrintSet
        ' The print dialog receives ListView1 itself, so it prints the rows and columns currently
        ' displayed. The subtitle adds the current time, converted by Now() to text.
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = "会员类型信息"
        frmPrint.m_strReportSubTitle = "打印时间:" & Now()
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

End Class
