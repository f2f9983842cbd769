''' <summary>
''' Manages SMS templates in a list that can be filtered by type, with buttons to add, edit, delete,
''' print and refresh them. Load fills the type filter and arms Timer1, whose first tick runs the
''' first query once Load has returned. RefreshItemList is the single reload path: it queries
''' Web_SMS_Modul, rebuilds ListView1 and reselects the row at the old index. The add and edit
''' buttons open frmSMSModulEdit modally and reload only when that dialog sets m_blnUpdateFlag. A
''' successful delete reloads the list and writes a usage log entry. Every list row keeps its ListNo
''' in Tag, and the edit, delete and print paths all read the list columns built here.
''' </summary>
Public Class frmSMSModulList

    Private Sub frmSMSModulList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the close button, so both ways of leaving the form share one path.
        If e.KeyCode = Keys.Escape Then
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmSMSModulList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        '列表在Timer1中刷新
        Timer1.Enabled = True

        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("会员短信")
        ComboBox1.Items.Add("客房短信")
        ComboBox1.Items.Add("住房短信")
        ComboBox1.Items.Add("部门预订")
        ComboBox1.Text = "<所有>"
    End Sub

    Private Sub frmSMSModulList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error while resizing is discarded and the controls keep their previous sizes.
        On Error GoTo L0

        ' The group boxes stretch to the right and bottom edges of the client area, and the list
        ' keeps a small margin inside GroupBox2.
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
        ' Turning the timer off first makes it fire once, and from then on the filter combo
        ' refreshes the list directly.
        Timer1.Enabled = False
        RefreshItemList(True)
    End Sub

    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)
        On Error GoTo L0

        Dim intOldSelectIndex As Integer
        Dim tmpListItem As ListViewItem
        Dim lngI As Long
        Dim lngJ As Long
        Dim strType As String

        ' The selection is remembered by row position, not by ListNo. If index 5 was selected and
        ' the reload returns 5 rows (indices 0 to 4), the check near the end fails and no row is
        ' selected.
        intOldSelectIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intOldSelectIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)

        ' "<所有>" loads every type. Any other filter text is passed as the Item_Type parameter, so
        ' text typed into the combo that matches no type gives an empty list.
        strType = Trim(ComboBox1.Text)
        If strType = "<所有>" Then
            sqlstr = "SELECT ListNo,Item_Name,Item_Type,Item_Temp,EnabledFlag FROM Web_SMS_Modul ORDER BY Item_Type ASC,Item_Name ASC"
            mds = GetDateSet(sqlstr, p_blnKeyFlag)
        Else
            sqlstr = "SELECT ListNo,Item_Name,Item_Type,Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Type=? ORDER BY Item_Type ASC,Item_Name ASC"
            mds = GetDateSet(sqlstr, New Object() {strType}, p_blnKeyFlag)
        End If
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngJ = 0 To lngI
                        tmpListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("Item_Name")) Then
                            tmpListItem.Text = mds.Tables(0).Rows(CInt(lngJ))("Item_Name").ToString
                        Else
                            tmpListItem.Text = ""
                        End If
                        ' Tag holds ListNo as a string, and the edit and delete handlers use it as
                        ' the record key.
                        tmpListItem.Tag = mds.Tables(0).Rows(CInt(lngJ))("ListNo").ToString

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("Item_Type")) Then
                            ' Column 1 is the trimmed type, and Button2_Click passes it to the
                            ' editor.
                            tmpListItem.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(lngJ))("Item_Type").ToString))
                        Else
                            tmpListItem.SubItems.Add("")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("EnabledFlag")) Then
                            ' The enabled column shows √ only when EnabledFlag is greater than
                            ' zero. A zero, a negative value or DBNull shows X.
                            If mds.Tables(0).Rows(CInt(lngJ))("EnabledFlag") > 0 Then
                                tmpListItem.SubItems.Add("√")
                            Else
                                tmpListItem.SubItems.Add("X")
                            End If
                        Else
                            tmpListItem.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(lngJ))("Item_Temp")) Then
                            tmpListItem.SubItems.Add(mds.Tables(0).Rows(CInt(lngJ))("Item_Temp").ToString)
                        Else
                            tmpListItem.SubItems.Add("")
                        End If

                        ListView1.Items.Add(tmpListItem)
                    Next lngJ
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > intOldSelectIndex Then
            ListView1.Items(intOldSelectIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On any failure the wait overlay is still closed, and the list keeps whatever rows were added
' before the error.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        RefreshItemList(True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmEdit As frmSMSModulEdit

        frmEdit = New frmSMSModulEdit
        With frmEdit
            .m_blnNewFlag = True
            ' A new template is opened with ListNo "0" and no type, and m_blnNewFlag tells the
            ' editor to insert instead of update.
            .m_strListNo = "0"
            .m_strItemType = ""
            .ShowDialog()
            If .m_blnUpdateFlag = True Then
                ' False is passed here, whereas the timer, the refresh button and the filter pass
                ' True to GetDateSet.
                Call RefreshItemList(False)
            End If
            .Dispose()
        End With
        frmEdit = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmEdit As frmSMSModulEdit

        ' Editing needs a selected row. A double-click on empty space reaches this check and shows
        ' the prompt.
        If ListView1.SelectedItems.Count <= 0 Then
            MsgBox("请选择要编辑的模板！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        frmEdit = New frmSMSModulEdit
        With frmEdit
            .m_blnNewFlag = False
            .m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            .m_strItemType = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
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
        Dim strItemName As String

        If ListView1.SelectedItems.Count > 0 Then
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
            strItemName = Trim(ListView1.SelectedItems(0).Text)
        Else
            MsgBox("请选择要删除的模板！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的模板吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Delete Web_SMS_Modul Where ListNo=?"
            ' CLng raises an error on a non-numeric Tag, which lands in L0 and is shown as a
            ' message. The list is reloaded and the log entry is written only when RunCommSql
            ' returns True.
            If RunCommSql(sqlstr, New Object() {CLng(strListNo)}, True, False) = True Then
                Call RefreshItemList(False)
                Call WriteUsedInform(False, "删除短信模板:" & strItemName)
            End If
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmSet As frmListViewPrintSet

        frmSet = New frmListViewPrintSet
        With frmSet
            ' The print dialog gets the live ListView1, so it prints the rows and columns
            ' currently shown with the current filter, stamped with the present time.
            .m_objListView = ListView1
            .m_strReportTitle = "短信模板信息"
            .m_strReportSubTitle = "打印时间:" & Now()
            .ShowDialog()
            .Dispose()
        End With
        frmSet = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button2_Click(sender, e)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' This skips the change event raised while Load sets the default filter, before the
        ' timer's first refresh.
        If Timer1.Enabled = True Then Exit Sub
        RefreshItemList(True)
    End Sub
End Class
