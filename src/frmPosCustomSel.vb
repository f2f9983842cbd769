''' <summary>
''' Lets the user pick a customer of the local chain from a searchable list and hands the choice
''' back through public fields. RefreshChain runs the query and fills ListView1; it runs on load, on
''' Enter in the search box and from Button3. Selecting a row fills the detail labels from fixed
''' sub-item positions that RefreshChain lays down, so both must change together. Confirming with
''' Button1 or a double-click copies the number, name and list number into the fields, sets
''' m_blnUpdateFlag and closes; cancelling with Button2 or Escape closes without touching them. A
''' caller can set m_strSelCustomNo before showing the form to have that row preselected.
''' </summary>
Public Class frmPosCustomSel
    ''' <summary>
    ''' Also read during refresh: when it is set before the form loads, the row with this number is
    ''' preselected.
    ''' </summary>
    Public m_strSelCustomNo As String       '选择的客户编号
    Public m_strSelCustomName As String     '选择的客户名称
    ''' <summary>
    ''' Taken from the selected row's Tag, which holds the trimmed List_No of that record.
    ''' </summary>
    Public m_strSelCustomListNo As String   '选择的客户唯一编号
    ''' <summary>
    ''' Set to True only by a confirmed selection; cancelling leaves whatever value the caller had
    ''' set.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '设置操作的标志

    '=========================================================
    '功能：刷新客户列表
    '------------------------------------
    Private Sub RefreshChain()
        ' Any runtime error jumps to Err_Handle, where it is cleared and the sub returns with the
        ' list filled only as far as it got.
        On Error GoTo Err_Handle

        Dim IRowNum As Integer
        Dim ItemX As ListViewItem
        Dim Lonloop As Long
        Dim LonTotal As Long

        ' Index of the row to select at the end; it stays 0 when no preset number matches, so the
        ' first row is selected by default.
        IRowNum = 0
        ' Cleared first so that each search replaces the earlier results instead of adding to
        ' them.
        ListView1.Items.Clear()

        '查询
        sqlstr = "SELECT Top 100 Custom_No,Custom_Name,Custom_TelNo,Custom_Remarks,List_No"
        sqlstr = sqlstr & ",Custom_Address,Custom_CarNo,Custom_CarColor,Custom_CarType"
        ' Results are limited to 100 rows of the local chain, ordered by customer number.
        sqlstr = sqlstr & " From Pos_Custom_Infor Where Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "'"
        If Trim(TextBox1.Text) <> "" Then   '说明输入了查询文字
            ' The search text matches anywhere in the number, name, address or plate, but only as
            ' a prefix of the ID number and phone. Single quotes are doubled before the text goes
            ' into the literal, so O'Neil becomes O''Neil.
            sqlstr = sqlstr & " And (Custom_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Custom_Name Like '%"
            sqlstr = sqlstr & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Custom_IDNo Like '"
            sqlstr = sqlstr & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Custom_TelNo Like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Custom_Address Like '%"
            sqlstr = sqlstr & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or Custom_CarNo Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If
        sqlstr = sqlstr & " Order By Custom_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then '说明返回了记录集
            If mds.Tables.Count > 0 Then
                LonTotal = mds.Tables(0).Rows.Count '总记录数
                If LonTotal > 0 Then    '说明存在记录
                    ' Turns the count into the last index, so 5 rows give a loop from 0 to 4.
                    LonTotal = LonTotal - 1
                    For Lonloop = 0 To LonTotal
                        ItemX = New ListViewItem
                        ' Sub-item order is fixed: 0 number, 1 name, 2 phone, 3 remarks, 4 plate,
                        ' 5 type, 6 colour, 7 address. ListView1_SelectedIndexChanged reads these
                        ' positions.
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_No")) Then
                            ItemX.Text = mds.Tables(0).Rows(Lonloop)("Custom_No").ToString
                        Else
                            ItemX.Text = " "    '一定要赋于空格，否则后面的子项不能赋值
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_Name")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_Name").ToString))
                        Else
                            ' A blank placeholder is still added for a null value so that later
                            ' columns keep their positions.
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_TelNo")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_TelNo").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_Remarks")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_Remarks").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_CarNo")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_CarNo").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_CarType")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_CarType").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_CarColor")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_CarColor").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Lonloop)("Custom_Address")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(Lonloop)("Custom_Address").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        ItemX.Tag = Trim(mds.Tables(0).Rows(Lonloop)("List_No").ToString)
                        ListView1.Items.Add(ItemX)
                        ' If several rows share the preset number, the last match wins, because
                        ' IRowNum is overwritten on each match.
                        If Trim(m_strSelCustomNo) <> "" Then    '说明指点了定位
                            If Trim(ItemX.Text) = Trim(m_strSelCustomNo) Then
                                IRowNum = ItemX.Index
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Guards against an empty list: with no rows, the count is not greater than 0 and nothing
        ' is selected. For example, a preset that matches the third row gives IRowNum 2.
        If ListView1.Items.Count > IRowNum Then
            ListView1.Items.Item(IRowNum).Selected = True
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    '=========================================================
    '功能：检查窗体按键动作
    '------------------------------------
    Private Sub frmPosCustomSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '取消
            ' Escape reuses the cancel handler, so the selection fields stay untouched.
            Button2_Click(sender, e)
        End If
    End Sub

    '=========================================================
    '功能：窗体加载
    '------------------------------------
    Private Sub frmPosCustomSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The search box is emptied before the first refresh, so the form opens with the
        ' unfiltered list.
        TextBox1.Text = ""
        RefreshChain()
    End Sub

    '=========================================================
    '功能：确定选择客户
    '------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Nothing is returned without a selected row; the message asks the user to pick one and
        ' the form stays open.
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要选择的客户信息！", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        m_strSelCustomNo = Trim(ListView1.SelectedItems.Item(0).Text)
        m_strSelCustomName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        m_strSelCustomListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
        ' The flag is set after the three fields, so a caller that sees True finds them filled.
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    '=========================================================
    '功能：取消，结束
    '------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '=========================================================
    '功能：双击选择客户
    '------------------------------------
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click takes the same path as Button1, including the empty-selection check.
        Button1_Click(sender, e)
    End Sub

    '=========================================================
    '功能：检查按键动作
    '------------------------------------
    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reruns the search with the current text, the same as Button3.
            RefreshChain()
        End If
    End Sub

    '=========================================================
    '功能：查询
    '------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RefreshChain()
    End Sub

    '========================================================================
    '功能：更新Label
    '------------------------------------------------------------------------
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Clicking empty space leaves no selection, so the labels are reset to their bare
        ' captions.
        If ListView1.SelectedItems.Count > 0 Then '说明选择了,否则是点空，赋空值
            LabelT1.Text = "客户名称: " & Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
            ' Indexes 4, 6 and 5 are the plate, colour and type sub-items in the order
            ' RefreshChain adds them.
            LabelT2.Text = "车牌号码: " & Trim(ListView1.SelectedItems.Item(0).SubItems(4).Text)
            LabelT3.Text = "车辆颜色: " & Trim(ListView1.SelectedItems.Item(0).SubItems(6).Text)
            LabelT4.Text = "品牌型号: " & Trim(ListView1.SelectedItems.Item(0).SubItems(5).Text)
            LabelT5.Text = "联系地址: " & Trim(ListView1.SelectedItems.Item(0).SubItems(7).Text)
            LabelT6.Text = "联系电话: " & Trim(ListView1.SelectedItems.Item(0).SubItems(2).Text)
        Else
            LabelT1.Text = "客户名称: "
            LabelT2.Text = "车牌号码: "
            LabelT3.Text = "车辆颜色: "
            LabelT4.Text = "品牌型号: "
            LabelT5.Text = "联系地址: "
            LabelT6.Text = "联系电话: "
        End If
    End Sub

End Class
