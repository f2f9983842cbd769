''' <summary>
''' Lets the user search registered members, tick some of them, and append them to a list view owned
''' by the calling form. On load, the form takes the chain filter from main_ParamList and fills the
''' type combo box from VIP_Type. It then runs RefreshVipInform, which joins VIP_Item with VIP_Main
''' and fills ListView2. TextChain.Tag carries the chain number filter between load, ButChain and
''' the query. The caller must set m_objListView before Button2 runs, because Button2 copies checked
''' rows into it and sets m_blnUpdateFlag so the caller can tell rows were taken.
''' </summary>
Public Class frmVipItemSelList
    ''' <summary>
    ''' Load resets this to False, and only Button2 sets it to True, just before closing, when at
    ''' least one row of ListView2 was checked.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Button2 reads its item count to number new rows, and JudgeBySubNo reads SubItems(2) of each
    ''' row as the member number.
    ''' </summary>
    Public m_objListView As ListView
    ''' <summary>
    ''' Escape goes through Button3 to close the form, and F1 goes through Button1 to rerun the
    ''' search.
    ''' </summary>
    Private Sub frmVipItemSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        End If
    End Sub
    Private Sub frmVipItemSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        ' The text shows "number|name" for the user, while the Tag holds only the number, which
        ' RefreshVipInform filters on.
        TextChain.Text = Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strLocalChainName)
        TextChain.Tag = Trim(main_ParamList.m_strLocalChainNo)

        ' The chain can only be changed when both flags are True, so otherwise the search stays
        ' tied to the local chain.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ButChain.Enabled = True
            Else
                ButChain.Enabled = False
            End If
        Else
            ButChain.Enabled = False
        End If

        Call InitBasic()

        ' The first load passes False as GetDateSet's second argument, while every later refresh
        ' passes True.
        Call RefreshVipInform(False)

        m_blnUpdateFlag = False
    End Sub
    Private Sub InitBasic()
        On Error GoTo L0

        Dim lngCount As Long, lngLoop As Long

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        '初始化类型
        ComboBox2.Items.Add("<所有>")
        ' Only ItemText is read from the result; the other columns are constants.
        sqlstr = " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The count becomes the last index, so 3 rows loop from 0 to 2.
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ItemText")) = False Then
                            ComboBox2.Items.Add(mds.Tables(0).Rows(lngLoop).Item("ItemText"))
                        End If
                    Next
                End If
            End If
            ' mds is a shared dataset, emptied here after use.
            mds.Clear()
        End If
        
        ' Starting on "<所有>" makes the first query ignore member type.
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On error the panel is closed and nothing is shown, so the combo box keeps whatever types were
' added before the failure.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshVipInform(ByVal p_blnKey As Boolean)
        ' Any error jumps to L0, which closes the wait panel and shows the error. The list can
        ' then be left partly filled.
        On Error GoTo L0


        Dim dtmLoop As DateTime
        Dim strChainNo As String
        Dim strVipType As String
        Dim strBirth As String, strBen As String
        Dim lngCount As Long, lngLoop As Long
        Dim lngRowIndex As Integer
        Dim lvwItem As ListViewItem

        ' The pickers are reduced to month-day text, so 3 May becomes "05-03" whatever year is
        ' picked.
        strBirth = Format(DateTimePicker1.Value.Month, "00") & "-" & Format(DateTimePicker1.Value.Day, "00")
        strBen = Format(DateTimePicker2.Value.Month, "00") & "-" & Format(DateTimePicker2.Value.Day, "00")
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)


        ' The list is reloaded, so the position of the selected row, not the row itself, is kept
        ' for reselection after the reload.
        lngRowIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            lngRowIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        '获取所指定会员信息
        strChainNo = Trim(TextChain.Tag)
        strVipType = Trim(ComboBox2.Text)
        ' "<所有>" stands for no type filter, so it becomes an empty string and the type clause is
        ' left out.
        If strVipType = "<所有>" Then
            strVipType = ""
        End If

        sqlstr = "Select a.Sub_No,a.Sub_Name,a.Sub_Sex,a.Sub_Borth,a.Sub_TelNo,b.VIP_Type,b.VIP_UsedSum,b.VIP_IntegVal,b.Chain_No"
        sqlstr = sqlstr & " From VIP_Item a,VIP_Main b Where a.VIP_No=b.VIP_No And a.Sub_State='在册' And b.VIP_State='在册'"
        If CheckBox1.Checked = True Then
            ' Style 120 gives "yyyy-mm-dd", and Right(...,5) keeps "mm-dd". The range is then
            ' compared as text, so "03-01" to "03-31" matches a birth on "03-15", and the start
            ' must not sort after the end.
            sqlstr &= " And (Right(convert(varchar(10),a.Sub_Borth,120),5) Between '" & strBirth & "' and '" & strBen & "')"
        End If

        ' An empty Tag, set when ButChain clears the choice, means members of every chain.
        If Trim(strChainNo).Length > 0 Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
        End If

        If strVipType.Length > 0 Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(strVipType), "'", "''") & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            ' One search text matches an exact VIP_No or Sub_No, any part of the name or
            ' SpellCode, or the start of the phone number. Single quotes are doubled in each
            ' place.
            sqlstr = sqlstr & " And (a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or a.Sub_Name Like '%" _
                     & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or a.SpellCode Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Sub_TelNo Like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If
        sqlstr = sqlstr & " Order By a.Sub_No ASC"

        mds = GetDateSet(sqlstr, p_blnKey)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ' The column order is Sub_No as text, then name, type, phone, birth, sex,
                        ' balance, points and chain. Button2 reads SubItems by these positions,
                        ' and a null value becomes " " so every row keeps the same number of
                        ' columns.
                        lvwItem = New ListViewItem
                        '会员编号
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_No")) = False Then
                            lvwItem.Text = Trim(mds.Tables(0).Rows(lngLoop).Item("Sub_No"))
                        Else
                            lvwItem.Text = " "
                        End If

                        '会员姓名
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_Name")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Sub_Name")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '会员类型
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '手机号
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_TelNo")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Sub_TelNo")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '生日
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_Borth")) = False Then
                            ' The birth date is shown as yyyy-MM-dd, independent of the machine's
                            ' date format.
                            dtmLoop = CDate(mds.Tables(0).Rows(lngLoop).Item("Sub_Borth"))
                            lvwItem.SubItems.Add(dtmLoop.ToString("yyyy-MM-dd"))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '性别
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_Sex")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Sub_Sex")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '余额
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_UsedSum")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_UsedSum").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '积分
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_IntegVal")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_IntegVal").ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        '会员所属门店
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        ListView2.Items.Add(lvwItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is reselected only if it still exists, so index 5 with 3 new rows
        ' leaves nothing selected.
        If ListView2.Items.Count > lngRowIndex Then
            ListView2.Items(lngRowIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("获取会员信息失败：" & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        Err.Clear()
    End Sub
    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo L0

        ' The dialog opens on the current chain with clearing allowed. Its results are used only
        ' when it sets its own m_blnUpdateFlag, so cancelling changes nothing.
        Dim frmTemp As New frmChainListSel
        frmTemp.m_blnIsChainSel = True
        frmTemp.m_blnCanSelClear = True
        frmTemp.m_strSelChainNo = Trim(TextChain.Tag)
        frmTemp.ShowDialog()
        If frmTemp.m_blnUpdateFlag = True Then
            ' An empty choice from the dialog means all chains, shown as "<所有>" with an empty Tag.
            If Trim(frmTemp.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(frmTemp.m_strSelChainNo) & "|" & Trim(frmTemp.m_strSelChainName)
                TextChain.Tag = Trim(frmTemp.m_strSelChainNo)
            End If

            ' The list is requeried at once, so it matches the new chain filter.
            Call RefreshVipInform(True)
        End If
        frmTemp.Dispose()
        frmTemp = Nothing

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshVipInform(True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checked rows turn blue, which marks what Button2 will copy.
    ''' </summary>
    Private Sub ListView2_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView2.ItemChecked
        If e.Item.Checked Then
            e.Item.ForeColor = Color.Blue
        Else
            e.Item.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' After a Yes answer, each checked row of ListView2 is copied into m_objListView unless its
    ''' member number is already there. The form then closes with m_blnUpdateFlag set.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0

        Dim blnFlag As Boolean
        Dim strSubName As String, strVipType As String, strSubBirth As String, strSubNo As String
        Dim lngLoop As Integer
        Dim lngCount As Integer
        Dim lngSell As Integer
        Dim lvwItem As ListViewItem

        ' Numbering continues from the target's size, so a target with 4 rows gets new rows
        ' numbered 5, 6 and so on.
        lngSell = m_objListView.Items.Count
        blnFlag = False

        lngCount = ListView2.Items.Count
        If lngCount > 0 Then
            If MsgBox("确实要添加当前选择的会员信息到短信发送列表吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                For lngLoop = 0 To lngCount - 1
                    If ListView2.Items(lngLoop).Checked = True Then
                        strSubNo = Trim(ListView2.Items(lngLoop).Text)
                        strSubName = Trim(ListView2.Items(lngLoop).SubItems(1).Text)
                        strVipType = Trim(ListView2.Items(lngLoop).SubItems(2).Text)
                        ' SubItems(3) of ListView2 holds the Sub_TelNo column filled by
                        ' RefreshVipInform, and that is the value copied here.
                        strSubBirth = Trim(ListView2.Items(lngLoop).SubItems(3).Text)
                        ' Duplicates are matched on the member number only, using the target's
                        ' SubItems(2).
                        If JudgeBySubNo(strSubNo) = False Then
                            lvwItem = New ListViewItem
                            lngSell = lngSell + 1
                            lvwItem.Text = Trim(lngSell.ToString)
                            lvwItem.SubItems.Add(strSubName)
                            lvwItem.SubItems.Add(strSubNo)
                            lvwItem.SubItems.Add(strSubBirth)
                            lvwItem.SubItems.Add(strVipType)
                            ' Every row added here gets Tag "0".
                            lvwItem.Tag = "0"
                            m_objListView.Items.Add(lvwItem)
                        End If
                        ' The flag is set for any checked row, even a duplicate that was skipped,
                        ' so the form can close without adding anything.
                        blnFlag = True
                    End If

                Next

                If blnFlag = True Then
                    m_blnUpdateFlag = True
                    Me.Close()
                Else
                    ' This message appears only when rows exist but none is checked.
                    MsgBox("没有选择的会员信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                End If
            End If
        Else
            MsgBox("没有选择的会员信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Scans m_objListView from the top and returns True on the first row whose trimmed SubItems(2)
    ''' equals the trimmed number. An empty list, or an error, leaves the False set at the start.
    ''' </summary>
    Private Function JudgeBySubNo(ByVal p_strSubNo As String) As Boolean
        On Error GoTo L0

        Dim strName As String
        Dim lngCount As Integer, lngLoop As Integer

        JudgeBySubNo = False

        strName = Trim(p_strSubNo)

        lngCount = m_objListView.Items.Count
        If lngCount > 0 Then
            For lngLoop = 0 To lngCount - 1
                If Trim(m_objListView.Items(lngLoop).SubItems(2).Text) = strName Then
                    JudgeBySubNo = True
                    Exit For
                End If
            Next
        End If
        Exit Function
L0:
        Err.Clear()

    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0

        Dim lngCount As Integer, lngLoop As Integer

        lngCount = ListView2.Items.Count

        If lngCount > 0 Then
            For lngLoop = 0 To lngCount - 1
                ' Checks every row; each change raises ItemChecked, which also recolours the row.
                ListView2.Items(lngLoop).Checked = True
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L0

        Dim lngCount As Integer, lngLoop As Integer

        lngCount = ListView2.Items.Count

        If lngCount > 0 Then
            For lngLoop = 0 To lngCount - 1
                ' Inverts the check mark of each row, so the selection flips in one pass.
                If ListView2.Items(lngLoop).Checked = True Then
                    ListView2.Items(lngLoop).Checked = False
                Else
                    ListView2.Items(lngLoop).Checked = True
                End If
            Next
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo L0

        ' The pickers are enabled only while the birthday filter is on. RefreshVipInform also
        ' reads them only when CheckBox1 is checked.
        If CheckBox1.Checked = True Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
