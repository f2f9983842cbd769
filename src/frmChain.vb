''' <summary>
''' 分店信息设置: lists the Chain_Infor branches; add and edit go through frmChainEdit, which
''' receives the row's values from the list.
''' </summary>
Public Class frmChain

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 closes the form; Escape reaches it through KeyDown.
        Me.Close()
    End Sub

    Private Sub frmChain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmChain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' The list is filled on Timer1's first tick rather than inside Load, so Load returns
        ' before the query runs.
        Timer1.Enabled = True
    End Sub

    Private Sub frmChain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo errHand
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = Me.GroupBox2.Width - 4
        ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so the refresh runs only once.
        Timer1.Enabled = False
        Call RefreshChain()
    End Sub

    ''' <summary>
    ''' Subitems: 1 name, 2 level, 3 type, 4 area "No|Name" (number in Tag), 5 stock, 6 customer,
    ''' 7 web; Button2_Click reads them by these indexes.
    ''' </summary>
    Private Sub RefreshChain()
        ' On any error, the wait indicator is closed and the list keeps whatever rows were already
        ' added.
        On Error GoTo errHand
        Dim lngMax As Long
        Dim lngRecord As Long
        Dim aListItem As ListViewItem
        Dim iiTemp As Integer
        Dim strTemp As String

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selection is restored by position after the reload, the same way as in the item
        ' list.
        iiTemp = 0
        If ListView1.SelectedItems.Count > 0 Then
            iiTemp = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        sqlstr = "Select a.Chain_No,a.Chain_Name,a.Chain_Type,a.Type_Name,a.Area_No,b.Area_Name,a.StockFlag,a.CustomFlg,a.Web_Enabled"
        ' The Left Join keeps branches whose Area_No has no match in Area_Infor. Their null
        ' Area_Name turns into an empty string, so area 3 would show as "3|".
        sqlstr += " From Chain_Infor a Left Join Area_Infor b On a.Area_No=b.Area_No"
        sqlstr += " Order By a.Chain_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngMax = mds.Tables(0).Rows.Count
                If lngMax > 0 Then
                    lngMax -= 1
                    For lngRecord = 0 To lngMax
                        aListItem = New ListViewItem
                        ' Chain_No is read without a null check and becomes the row text that edit
                        ' and delete use as the key.
                        aListItem.Text = Trim(mds.Tables(0).Rows(lngRecord).Item("Chain_No").ToString)
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Chain_Name")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Chain_Name").ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Chain_Type")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Chain_Type").ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Type_Name")) Then
                            aListItem.SubItems.Add("")
                        Else
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord).Item("Type_Name").ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRecord).Item("Area_No")) Then
                            aListItem.SubItems.Add("")
                            ' The bare area number goes into the subitem's Tag, so Button2_Click
                            ' can hand it to the editor without splitting the "No|Name" text.
                            aListItem.SubItems(4).Tag = ""
                        Else
                            strTemp = Trim(mds.Tables(0).Rows(lngRecord).Item("Area_No").ToString)
                            If strTemp <> "" Then
                                aListItem.SubItems.Add(strTemp & "|" & Trim(mds.Tables(0).Rows(lngRecord).Item("Area_Name").ToString))
                            Else
                                aListItem.SubItems.Add("")
                            End If
                            aListItem.SubItems(4).Tag = strTemp
                        End If
                        ' strTemp is reused here to hold each flag column's name. The three marks
                        ' become SubItems 5, 6 and 7 in this order.
                        For Each strTemp In New String() {"StockFlag", "CustomFlg", "Web_Enabled"}
                            ' A value above zero shows "√"; zero or null shows "X".
                            If IsDBNull(mds.Tables(0).Rows(lngRecord).Item(strTemp)) = False AndAlso mds.Tables(0).Rows(lngRecord).Item(strTemp) > 0 Then
                                aListItem.SubItems.Add("√")
                            Else
                                aListItem.SubItems.Add("X")
                            End If
                        Next
                        ListView1.Items.Add(aListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > iiTemp Then
            ListView1.Items.Item(iiTemp).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
errHand:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Add mode starts the editor with blank text fields and all three flags off.
        Dim frmEdit As frmChainEdit

        frmEdit = New frmChainEdit
        frmEdit.m_blnNewFlag = True
        frmEdit.m_strChainNo = ""
        frmEdit.m_strChainName = ""
        frmEdit.m_strChainType = ""
        frmEdit.m_strTypeName = ""
        frmEdit.m_strAreaNo = ""
        frmEdit.m_blnStockFlag = False
        frmEdit.m_blnCustomFlg = False
        frmEdit.m_blnWebEnabled = False
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            RefreshChain()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim frmEdit As frmChainEdit

        frmEdit = New frmChainEdit
        frmEdit.m_blnNewFlag = False
        ' The editor receives values from the displayed row, not from a fresh query, so it shows
        ' the data as of the last refresh.
        frmEdit.m_strChainNo = Trim(ListView1.SelectedItems.Item(0).Text)
        frmEdit.m_strChainName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        frmEdit.m_strChainType = Trim(ListView1.SelectedItems.Item(0).SubItems(2).Text)
        frmEdit.m_strTypeName = Trim(ListView1.SelectedItems.Item(0).SubItems(3).Text)
        frmEdit.m_strAreaNo = Trim(ListView1.SelectedItems.Item(0).SubItems(4).Tag)
        ' Any mark other than "X" counts as set. This mirrors RefreshChain, which writes only "√"
        ' or "X".
        frmEdit.m_blnStockFlag = (Trim(ListView1.SelectedItems(0).SubItems(5).Text) <> "X")
        frmEdit.m_blnCustomFlg = (Trim(ListView1.SelectedItems(0).SubItems(6).Text) <> "X")
        frmEdit.m_blnWebEnabled = (Trim(ListView1.SelectedItems(0).SubItems(7).Text) <> "X")
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            RefreshChain()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errHand
        Dim strChainNo As String

        If ListView1.SelectedItems.Count > 0 Then
            ' The branch is identified by the trimmed Chain_No shown as the row text.
            strChainNo = Trim(ListView1.SelectedItems.Item(0).Text)
        Else
            MsgBox("请选择要删除的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除分店 " & strChainNo & " 的信息吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete Chain_Infor Where Chain_No=?"
        ' The list reloads and the usage log is written only when the delete returns True.
        If RunCommSql(sqlstr, New Object() {strChainNo}, True, False) = True Then
            RefreshChain()
            WriteUsedInform(False, "删除分店信息:分店号:" & strChainNo)
        End If
        Exit Sub
errHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button2_Click(sender, e)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmPrint As frmListViewPrintSet

        frmPrint = New frmListViewPrintSet
        ' The print dialog receives ListView1 itself. The subtitle takes the time from Now when
        ' the button is clicked.
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = "分店信息"
        frmPrint.m_strReportSubTitle = "打印时间:" & Now()
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

End Class
