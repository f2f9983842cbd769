''' <summary>
''' 销售区域设置: lists the Area_Infor areas; add and edit go through frmAreaEdit, which receives
''' the row's values from the list.
''' </summary>
Public Class frmArea

    Private Sub frmArea_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Esc goes through the close button's handler, the same as clicking it.
        If e.KeyCode = Keys.Escape Then
            Button4_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is selected yet, so the first load selects the first area, if there is one.
    ''' </summary>
    Private Sub frmArea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '设置窗体图标
        SetFormIcon(Me)
        '初始化列表
        Call RefreshItemList()
    End Sub

    ''' <summary>
    ''' Subitems: 1 name, 2 province, 3 region, 4 city, 5 level, 6 fee rate; the area number is the
    ''' text and the Tag.
    ''' </summary>
    Private Sub RefreshItemList()
        ' A failure anywhere jumps to the label, leaving the list filled only as far as it got and
        ' without the selection restored.
        On Error GoTo Err_RefreshItemList

        '记录当前选择行
        Dim m_iSelect As Integer = 0
        ' The position, not the area, is remembered, because Clear below drops the selection;
        ' after the reload the same index is selected again.
        If ListView2.SelectedItems.Count > 0 Then
            m_iSelect = ListView2.SelectedItems(0).Index
        End If
        Me.ListView2.Items.Clear()

        Dim litem As ListViewItem
        Dim iCount As Long
        Dim i As Long
        Dim strField As String

        sqlstr = "SELECT Area_No,Area_Name,Area_SF,Area_DQ,Area_CS,Item_Value,Area_Val FROM Area_Infor Order By Area_No"
        mds = GetDateSet(sqlstr, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        litem = New ListViewItem()
                        litem.Text = Trim(mds.Tables(0).Rows(i)("Area_No").ToString)
                        ' Edit and delete read the area number from the Tag; here it equals the
                        ' text, so a change to what the first column shows must keep the Tag as
                        ' the number.
                        litem.Tag = litem.Text
                        ' This order fixes the subitem positions 1 to 6 that Button2_Click reads,
                        ' so a new column belongs at the end.
                        For Each strField In New String() {"Area_Name", "Area_SF", "Area_DQ", "Area_CS", "Item_Value", "Area_Val"}
                            If IsDBNull(mds.Tables(0).Rows(i)(strField)) = False Then
                                litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)(strField).ToString))
                            Else
                                ' Nulls become empty subitems so every row has all six, and
                                ' SubItems(6) in Button2_Click exists for each row.
                                litem.SubItems.Add("")
                            End If
                        Next
                        litem.ImageIndex = 1
                        Me.ListView2.Items.Add(litem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Example: with five rows and index 3 selected, deleting that area leaves four rows and
        ' index 3, now the next area, is selected; deleting the last row (index 4) leaves four
        ' rows, so nothing is selected.
        If Me.ListView2.Items.Count > m_iSelect Then
            Me.ListView2.Items(m_iSelect).Selected = True
        End If
        Exit Sub
Err_RefreshItemList:
        Err.Clear()
    End Sub

    '添加销售区域
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m_frmEdit As frmAreaEdit
        m_frmEdit = New frmAreaEdit

        ' A new area starts with blank fields and a fee rate of "0"; the editor enables the number
        ' box only for new areas.
        m_frmEdit.m_blnNewFlag = True
        m_frmEdit.m_strAreaNo = ""
        m_frmEdit.m_strAreaName = ""
        m_frmEdit.m_strAreaSF = ""
        m_frmEdit.m_strAreaDQ = ""
        m_frmEdit.m_strAreaCS = ""
        m_frmEdit.m_strItemValue = ""
        m_frmEdit.m_strAreaVal = "0"

        m_frmEdit.ShowDialog()
        ' The list reloads only when the editor reports a save, so cancelling keeps the current
        ' rows and selection.
        If m_frmEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList()
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here after its fields have been read.
        m_frmEdit.Dispose()
        m_frmEdit = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim m_frmEdit As frmAreaEdit
        If Me.ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的销售区域！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        m_frmEdit = New frmAreaEdit
        m_frmEdit.m_blnNewFlag = False
        ' The values come from the displayed row, not from the database, so the editor starts from
        ' what the list last loaded.
        With Me.ListView2.SelectedItems.Item(0)
            m_frmEdit.m_strAreaNo = Trim(.Tag)                  '区域编号
            m_frmEdit.m_strAreaName = Trim(.SubItems(1).Text)   '区域名称
            m_frmEdit.m_strAreaSF = Trim(.SubItems(2).Text)     '省份
            m_frmEdit.m_strAreaDQ = Trim(.SubItems(3).Text)     '地区
            m_frmEdit.m_strAreaCS = Trim(.SubItems(4).Text)     '城市
            m_frmEdit.m_strItemValue = Trim(.SubItems(5).Text)  '所属级别
            m_frmEdit.m_strAreaVal = Trim(.SubItems(6).Text)    '管理费比例
        End With

        m_frmEdit.ShowDialog()
        If m_frmEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList()
        End If
        m_frmEdit.Dispose()
        m_frmEdit = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim m_strAreaNo As String
        Dim m_strOldText As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            ' Number and name are read before the delete because the refresh afterwards rebuilds
            ' the items, and the log line needs the old values.
            m_strAreaNo = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
            m_strOldText = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的销售区域！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的销售区域吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete Area_Infor Where Area_No=?"
        ' The list is refreshed and the log written only when the delete succeeds; a failed delete
        ' leaves the list as it was.
        If RunCommSql(sqlstr, New Object() {m_strAreaNo}, True, False) Then
            Call RefreshItemList()
            Call WriteUsedInform(False, "删除销售区域:" & m_strAreaNo & "|" & m_strOldText)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        ' Enter opens the editor for the selected area, like a double-click.
        If e.KeyValue = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If
    End Sub
End Class
