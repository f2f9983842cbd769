''' <summary>
''' Manages the list of points-redemption items: it loads every row of VIP_Ingegral_Item into
''' ListView1 and lets the user add, edit, delete and print those items. RefreshChain is the one
''' loader; Load runs it once through Timer1, and add, edit and delete run it again after a change
''' succeeds. Each row keeps its List_No in the item's Tag, and that Tag is the key that edit and
''' delete use. The editor form is filled through its m_ fields, shown modally, and then checked
''' through m_blnUpdateFlag to decide whether to reload. Edit reads ListView1 columns by fixed
''' position, so it relies on the column order that RefreshChain builds.
''' </summary>
Public Class frmIntegralItem

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frmIntegralItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the close button's handler, so both paths close the form the
            ' same way.
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmIntegralItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Load only enables the timer; the actual data load happens on the first tick, after Load
        ' has returned.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the tick fires once; if it stayed on, the list would
        ' reload on every interval.
        Timer1.Enabled = False

        '刷新数据
        RefreshChain()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '打印
        Dim objRevenueRea As New frmListViewPrintSet
        ' The print form receives the list control itself, so it prints the rows exactly as they
        ' are shown now.
        objRevenueRea.m_objListView = ListView1
        objRevenueRea.m_strReportTitle = "积分兑换项目管理"
        objRevenueRea.m_strReportSubTitle = "打印时间:" & Now()
        objRevenueRea.ShowDialog()
        objRevenueRea.Dispose()
        objRevenueRea = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database and then reselects a row by its position, not by
    ''' List_No. Any runtime error jumps to L0, which hides the wait indicator and clears the error
    ''' without a message, so the list can be left partly filled.
    ''' </summary>
    Private Sub RefreshChain()
        On Error GoTo L0
        '刷新列表

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        'listview1中的上次选择的行号
        Dim selectedindex As Integer = 0
        ' If nothing is selected the index stays 0, so after the reload the first row is selected.
        If ListView1.SelectedItems.Count > 0 Then
            selectedindex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        '更新数据库
        sqlstr = "SELECT * FROM VIP_Ingegral_Item Order By InteItemName ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            '连接数据库
            If mds.Tables.Count > 0 Then
                Dim nIndex As Long = mds.Tables(0).Rows.Count
                Dim nCount As Long
                Dim objListItem As ListViewItem
                If nIndex > 0 Then
                    ' The loop bound becomes the last row index and the loop includes it; with 5
                    ' rows it runs nCount from 0 to 4.
                    nIndex -= 1
                    For nCount = 0 To nIndex
                        objListItem = New ListViewItem
                        ' Columns are built in a fixed order: name as the text, then subitems 1
                        ' value, 2 room type, 3 check days, 4 remarks and 5 chain number. A null
                        ' value shows as "0", and any other null field shows as a single space.
                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("InteItemName")) Then
                            objListItem.Text = mds.Tables(0).Rows(nCount).Item("InteItemName").ToString()
                        Else
                            objListItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("InteItemValue")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(nCount).Item("InteItemValue").ToString()))
                        Else
                            objListItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("RoomType")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(nCount).Item("RoomType").ToString()))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("CheckDays")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(nCount).Item("CheckDays").ToString()))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("Remarks")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(nCount).Item("Remarks").ToString()))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(nCount).Item("Chain_No")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(nCount).Item("Chain_No").ToString()))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        ' List_No has no DBNull check and goes into Tag as the row key that edit
                        ' and delete use.
                        objListItem.Tag = Trim(mds.Tables(0).Rows(nCount).Item("List_No").ToString())
                        ListView1.Items.Add(objListItem)
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' Reselects the same position, which may now hold a different item because rows are sorted
        ' by name. For example, if row 3 was selected and the list now has only 2 rows, nothing is
        ' selected.
        If ListView1.Items.Count > selectedindex Then
            ListView1.Items(selectedindex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub

L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '添加
        Dim wfrmOneItemEdit As New frmIntegralItemEdit
        wfrmOneItemEdit.m_blnNewFlag = True
        wfrmOneItemEdit.m_strItemName = ""
        wfrmOneItemEdit.m_strItemValue = "0"
        wfrmOneItemEdit.m_strListNo = "0"
        wfrmOneItemEdit.m_strRemarks = ""
        wfrmOneItemEdit.ShowDialog()
        ' The list reloads only when the editor reports that it saved something.
        If wfrmOneItemEdit.m_blnUpdateFlag = True Then
            '对列表进行刷新
            RefreshChain()
        End If
        wfrmOneItemEdit.Dispose()
        wfrmOneItemEdit = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '修改
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim wfrmOneItemEdit As New frmIntegralItemEdit
        wfrmOneItemEdit.m_blnNewFlag = False
        wfrmOneItemEdit.m_strItemName = Trim(ListView1.SelectedItems(0).Text)
        wfrmOneItemEdit.m_strItemValue = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        wfrmOneItemEdit.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        wfrmOneItemEdit.m_strRoomType = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        ' Check days are read from subitem 3, which holds a single space when the field was null.
        wfrmOneItemEdit.m_intCheckDays = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(3).Text)

        wfrmOneItemEdit.m_strRemarks = Trim(ListView1.SelectedItems(0).SubItems(4).Text)
        wfrmOneItemEdit.m_strChainNo = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
        wfrmOneItemEdit.ShowDialog()
        If wfrmOneItemEdit.m_blnUpdateFlag Then

            '对列表进行刷新
            RefreshChain()
        End If
        wfrmOneItemEdit.Dispose()
        wfrmOneItemEdit = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        '删除一个项目
        Dim strItemName As String
        Dim strListNo As String

        If ListView1.SelectedItems.Count > 0 Then
            strItemName = Trim(ListView1.SelectedItems(0).Text)
            strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' A name loaded from a null field shows as a space, so after trimming it equals "" and is
        ' refused here.
        If Trim(strItemName) = "" Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If


        sqlstr = "Delete VIP_Ingegral_Item Where List_No=" & Trim(strListNo)
        ' The reload and the usage log entry happen only when RunCommSql returns True. Errors
        ' raised along the way reach L0 and are shown as a message box.
        If RunCommSql(sqlstr, True, False) = True Then
            '重新刷新列表
            RefreshChain()

            WriteUsedInform(False, "删除积分兑换项目:" & strItemName)
        End If

        Exit Sub
L0:

        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        '修改一个项目信息
        If Button2.Enabled = True Then
            Button2_Click(sender, e)
        End If
    End Sub

End Class
