''' <summary>
''' Lets the user pick one branch, or optionally an "all branches" row, from the branches returned
''' for the current user. The caller sets m_blnCanSelClear and m_strSelChainNo before showing the
''' form, and loading fills ListView1 and preselects the row whose Tag equals that number.
''' Confirming by button, F1 or double-click writes the chosen number and name back to the public
''' fields and sets m_blnUpdateFlag. Closing by Escape or Button3 leaves the flag False and
''' m_strSelChainNo as it was passed in. An empty returned number means the all-branches row was
''' chosen.
''' </summary>
Public Class frmChainListSel
    Public m_blnIsChainSel As Boolean = True                            'True-选择分店
    Public m_blnCanSelClear As Boolean = False                          'True:可以选择全部分店(返回空分店号);False:只能是分店
    Public m_strSelChainNo As String = ""                               '传入当前所选分店号,返回所选分店号(空为全部分店)
    Public m_strSelChainName As String = ""                             '返回所选分店名称
    Public m_blnUpdateFlag As Boolean                                   'True-用户确定了选择;False-用户关闭窗体

    ''' <summary>
    ''' Escape cancels and F1 confirms through the same handlers as the buttons.
    ''' </summary>
    Private Sub frmChainListSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainListSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call RefreshChainList()
        ' The flag is cleared after loading, so it is True only when Button2_Click completes.
        m_blnUpdateFlag = False
    End Sub

    '刷新当前用户可以查看的分店
    Private Sub RefreshChainList()
        On Error GoTo HanErr
        Dim itemA As ListViewItem
        Dim X As Long, i As Long

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        ListView1.Items.Clear()
        ' The all-branches row has an empty Tag, and Button2_Click returns that empty Tag as the
        ' branch number.
        If m_blnCanSelClear Then
            itemA = New ListViewItem("<所有>")
            itemA.SubItems.Add("全部分店")
            itemA.Tag = ""
            ListView1.Items.Add(itemA)
        End If

        ' Rows come from the table function given the current user number. They are ordered by
        ' number, and each row's Tag holds its number for the match below and for the returned
        ' value.
        sqlstr = "Select Chain_No,Chain_Name From dbo.TRF_AppGetChainFromUser(?) ORDER BY Chain_No ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strUserNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                X = mds.Tables(0).Rows.Count - 1
                For i = 0 To X
                    itemA = New ListViewItem(Trim(mds.Tables(0).Rows(i)("Chain_No").ToString))
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Chain_Name").ToString))
                    itemA.Tag = itemA.Text
                    ListView1.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If

        '定位传入的分店
        For Each itemA In ListView1.Items
            If Trim(itemA.Tag) = Trim(m_strSelChainNo) Then
                itemA.Selected = True
                itemA.EnsureVisible()
                Exit For
            End If
        Next
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
HanErr:     '出错处理
        ' On any error the wait panel is still closed and the error dropped, leaving the list as
        ' far as it was filled.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With no selection the click does nothing: the form stays open and the flag stays False.
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        m_strSelChainNo = Trim(ListView1.SelectedItems(0).Tag)
        ' An empty Tag returns an empty name as well, rather than the "全部分店" text shown in the
        ' row.
        If m_strSelChainNo = "" Then
            m_strSelChainName = ""
        Else
            m_strSelChainName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        End If
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row confirms it like Button2.
        Call Button2_Click(sender, e)
    End Sub
End Class
