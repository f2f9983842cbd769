''' <summary>
''' Shows the voucher types stored in TR_Vouchers_Type for one chosen chain and lets the user pick
''' one. Load fills the chain box from main_ParamList and fills the list. Picking another chain
''' through ButChain queries the list again. Button2 writes the selected row's ListNo into
''' m_strVTListNo, sets m_blnUpdateFlag to True and closes the form, so the caller should read both
''' fields after the form closes. Escape closes the form without setting the flag, and F1 reloads
''' the list.
''' </summary>
Public Class frmVoucherTypeList
    ''' <summary>
    ''' Load sets this back to False after its first fill, and only Button2 sets it to True, so
    ''' closing the form any other way leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                                   'True-窗体返回前更新界面了;False-用户关闭窗体，不更新界面
    ''' <summary>
    ''' This stays "0" unless Button2 accepts a row whose ListNo is not zero.
    ''' </summary>
    Public m_strVTListNo As String = "0"                                '保存所选的类型编号ListNo

    Private Sub frmVoucherTypeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' Button1_Click has no Handles clause, so in this code the F1 key is the only way it
            ' runs.
            Call Button1_Click(sender, e)
        End If
    End Sub
    Private Sub frmVoucherTypeList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextChain.Text = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The Tag holds only the chain number, which the query uses; the Text also shows the name.
        TextChain.Tag = Trim(main_ParamList.m_strSelChainNo)

        ' The chain button is enabled only when both flags are True; in every other case the list
        ' stays on the chain set at startup.
        If main_ParamList.m_blnIsAllChain Then                          '总部
            If main_ParamList.m_blnReportCanSelChain = True Then
                ButChain.Enabled = True
            Else
                ButChain.Enabled = False
            End If
        Else
            ButChain.Enabled = False
        End If

        Call RefreshVIPType()
        m_blnUpdateFlag = False
    End Sub
    Private Sub RefreshVIPType()
        '刷新窗体数据
        On Error GoTo HanErr
        Dim strChainNO As String
        Dim itemA As ListViewItem
        Dim X As Long, i As Long
        Dim m_lngSelIndex As Integer
        Dim strText As String
        Dim TimeA As DateTime, DoubleA As Double

        strChainNO = Trim(TextChain.Tag)                                '当前所选商场
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)

        ' The current row index is saved so that the same position is selected again after the
        ' reload; with no selection it is 0, so the first row gets selected.
        m_lngSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            m_lngSelIndex = ListView1.SelectedItems(0).Index            '保存若定位
        End If

        ListView1.Items.Clear()
        ' An empty Tag means all chains, so the query has no filter. Otherwise it returns that
        ' chain's rows plus the rows with an empty Chain_No, with any quote in the number doubled.
        If strChainNO = "" Then
            sqlstr = "SELECT * FROM TR_Vouchers_Type Order By Item_Type ASC"
        Else
            sqlstr = "SELECT * FROM TR_Vouchers_Type Where (Chain_No='" & Replace(Trim(strChainNO), "'", "''") & "' Or Chain_No='') Order By Item_Type ASC"
        End If
        mds = GetDateSet(sqlstr, True)                                  '取数据集
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                X = mds.Tables(0).Rows.Count
                If X > 0 Then
                    ' X becomes the last row index, because the For loop includes its upper bound.
                    X = X - 1
                    For i = 0 To X
                        itemA = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) Then
                            itemA.Text = mds.Tables(0).Rows(i)("Item_Type").ToString
                        Else
                            itemA.Text = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            DoubleA = mds.Tables(0).Rows(i)("Item_Value")
                            itemA.SubItems.Add(Trim(DoubleA.ToString))
                        Else
                            itemA.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Days")) Then
                            itemA.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Days").ToString))
                        Else
                            itemA.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) Then
                            strText = Trim(mds.Tables(0).Rows(i)("Chain_No"))
                        Else
                            strText = ""
                        End If
                        ' A NULL or blank Chain_No means the type applies to every chain, so it is
                        ' shown as 所有.
                        If Trim(strText) = "" Then                                          '所有
                            strText = "所有"
                        End If
                        itemA.SubItems.Add(strText)

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Time1")) Then
                            TimeA = mds.Tables(0).Rows(i)("Time1")
                        Else
                            ' A NULL time turns into midnight, so Time1 08:30 with a NULL Time2
                            ' shows as 08:30至00:00.
                            TimeA = "1900-01-01"
                        End If
                        strText = TimeA.ToString("HH:mm")

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Time2")) Then
                            TimeA = mds.Tables(0).Rows(i)("Time2")
                        Else
                            TimeA = "1900-01-01"
                        End If
                        strText = strText & "至" & TimeA.ToString("HH:mm")
                        itemA.SubItems.Add(strText)
                        ' Button2 reads the ListNo back from this Tag.
                        itemA.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)          '保存ListNo到Tag中

                        ListView1.Items.Add(itemA)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' This guard handles a shorter list: if row 5 was selected before and only 3 rows come
        ' back, nothing is selected.
        If ListView1.Items.Count > m_lngSelIndex Then
            ListView1.Items(m_lngSelIndex).Selected = True          '定位上一条记录
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' The wait indicator is closed and the error is discarded, so the list may keep only the rows
' added before the failure.
HanErr:     '出错处理
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo errProc
        Dim frmInput As New frmChainListSel
        frmInput.m_blnIsChainSel = True
        frmInput.m_blnCanSelClear = True
        ' The current chain is passed in so the picker opens on it.
        frmInput.m_strSelChainNo = Trim(TextChain.Tag)
        frmInput.ShowDialog()
        If frmInput.m_blnUpdateFlag Then
            ' A blank chain returned from the picker means all chains, and the empty Tag then
            ' makes the query unfiltered.
            If Trim(frmInput.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmInput.m_strSelChainNo) & "|" & Trim(frmInput.m_strSelChainName)
                TextChain.Tag = Trim(frmInput.m_strSelChainNo)
            End If
            Call RefreshVIPType()
        End If
        ' The picker is disposed whether or not the user confirmed a choice.
        Call frmInput.Dispose()
        frmInput = Nothing
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call RefreshVIPType()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc
        Dim strTypeNo As String

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        strTypeNo = Trim(ListView1.SelectedItems(0).Tag)                        '获取类型编号ListNo

        ' A blank Tag becomes "0", which the next line treats as no selection, so the form stays
        ' open.
        If Trim(strTypeNo) = "" Then strTypeNo = "0"                            '如果NULL,则置为0
        ' The string is compared with the number 0 through implicit conversion; if that conversion
        ' fails, errProc discards the error and the form stays open.
        If strTypeNo = 0 Then Exit Sub                                          '未选择记录
        m_strVTListNo = strTypeNo
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
errProc:                        '出错处理
        Err.Clear()
    End Sub
End Class
