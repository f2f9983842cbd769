''' <summary>
''' Lists the Pmbasic_Inform records of one basic-data type, filtered by branch, and opens
''' frmSellerEdit to add or change them or deletes them directly. Load fills the branch combo box
''' through InitBasic and then fills the list through RefreshItemList. That method and Button1_Click
''' both turn the combo text into a branch number by cutting it at the first "|". The
''' m_blnIsFristRef flag makes the combo's change handler do nothing until Load finishes, so the
''' list is loaded once at startup. Add, edit and delete reload the list only when their action
''' reports success.
''' </summary>
Public Class frmSeller
    ''' <summary>
    ''' Must be set before the form loads, because Load reads it for the caption, the Basic_Type
    ''' filter and the type given to new records; when it is empty, the list stays empty and Add
    ''' refuses.
    ''' </summary>
    Public m_strBasicType As String         '所属基础数据类型
    ''' <summary>
    ''' True only while Load runs, so that changes InitBasic makes to ComboBox3 do not trigger a
    ''' second reload.
    ''' </summary>
    Private m_blnIsFristRef As Boolean      '是否第一次引用

    Private Sub frmSeller_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form through the same handler as the close button.
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub frmSeller_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '设置窗体图标
        SetFormIcon(Me)
        ' Set before InitBasic, because assigning ComboBox3.Text there can raise
        ' SelectedIndexChanged and reload the list before Load does.
        m_blnIsFristRef = True
        Me.Text = Trim(m_strBasicType) & "设置"

        Call InitBasic()
        '初始化列表
        Call RefreshItemList(m_strBasicType)
        ' Without the all-chain setting the combo box is locked on the current branch, which
        ' InitBasic has already selected.
        If main_ParamList.m_blnIsAllChain Then
            Me.ComboBox3.Enabled = True
        Else
            Me.ComboBox3.Enabled = False
        End If
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' Builds the combo items in this order: "&lt;所有&gt;", the current branch, then every other
    ''' branch from Chain_Infor. Each item after the first has the form "number|name". Any error is
    ''' cleared and ignored, so the items added before the failure stay in the list.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo Err_InitBasic

        '初始分店下拉列表
        Me.ComboBox3.Items.Clear()
        Me.ComboBox3.Items.Add("<所有>")

        '当前分店信息
        Dim m_strChainInfor As String

        ' For example, branch number 001 and name A give "001|A".
        m_strChainInfor = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Items.Add(m_strChainInfor)

        Dim iCount As Long
        Dim i As Long

        Dim m_strBasic_Type As String

        Dim m_strChainTemp As String

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is left out here because it was already added above. Single quotes
        ' are doubled so the number stays inside the SQL literal.
        sqlstr = sqlstr & " Where Chain_No" & "<>" & Chr(39) & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & Chr(39)
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    ' Turns the row count into the last row index for the inclusive For loop; with
                    ' zero rows the loop is skipped.
                    iCount = iCount - 1
                    For i = 0 To iCount
                        If IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) = False Then
                            m_strBasic_Type = Trim(mds.Tables(0).Rows(i)("Basic_Type"))
                        Else
                            m_strBasic_Type = ""
                        End If

                        ' The query sets Basic_Type to this constant, so every row reaches this
                        ' case. A null ItemNo or ItemText leaves that side of the "|" empty.
                        Select Case m_strBasic_Type
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) = False Then
                                    m_strChainTemp = Trim(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                Else
                                    m_strChainTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i)("ItemText")) = False Then
                                    m_strChainTemp = m_strChainTemp & "|" & Trim(mds.Tables(0).Rows(i)("ItemText").ToString)
                                Else
                                    m_strChainTemp = m_strChainTemp & "|"
                                End If
                                Me.ComboBox3.Items.Add(m_strChainTemp)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        '选择当前登录分店
        m_strChainInfor = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The text equals the second item, so the current branch is shown first.
        Me.ComboBox3.Text = m_strChainInfor

        Exit Sub
Err_InitBasic:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from the records of the given type. Each item's Text is Item_Value and
    ''' its Tag is List_No, or "0" when List_No is null. Sub-item 1 holds Item_Temp, and its Tag
    ''' holds the type. Button2_Click and Button3_Click read these values back.
    ''' </summary>
    Private Sub RefreshItemList(ByVal p_strItemType As String)
        On Error GoTo Err_RefreshItemList

        '记录当前选择行
        Dim m_iSelect As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            m_iSelect = ListView2.SelectedItems(0).Index
        End If

        Me.ListView2.Items.Clear()

        ' An empty type leaves the list cleared and runs no query.
        If Trim(p_strItemType) = "" Then Exit Sub

        Dim litem As ListViewItem
        Dim iCount As Long
        Dim i As Long
        Dim m_strChainTemp As String
        Dim ID As Integer

        ' "<所有>", or text without "|", gives an empty filter that lists every branch; "001|A"
        ' gives "001".
        m_strChainTemp = Trim(ComboBox3.Text)
        If Trim(m_strChainTemp) = "<所有>" Then
            m_strChainTemp = ""
        Else
            ID = InStr(m_strChainTemp, "|")
            If ID > 0 Then
                m_strChainTemp = Mid$(m_strChainTemp, 1, ID - 1)
            Else
                m_strChainTemp = ""
            End If
        End If

        sqlstr = "SELECT * FROM Pmbasic_Inform Where Basic_Type=" & Chr(39) & Replace(Trim(p_strItemType), "'", "''") & Chr(39)
        If Trim(m_strChainTemp) <> "<所有>" And m_strChainTemp <> "" Then
            sqlstr = sqlstr & " And Item_Temp=" & Chr(39) & Replace(Trim(m_strChainTemp), "'", "''") & Chr(39)
        End If
        mds = GetDateSet(sqlstr, True)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        litem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) = False Then
                            litem.Text = mds.Tables(0).Rows(i)("Item_Value").ToString
                        Else
                            litem.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("List_No")) = False Then
                            litem.Tag = mds.Tables(0).Rows(i)("List_No").ToString
                        Else
                            litem.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Temp")) = False Then
                            litem.SubItems.Add(mds.Tables(0).Rows(i)("Item_Temp").ToString)
                        Else
                            litem.SubItems.Add("")
                        End If
                        ' Button2_Click passes this Tag to the editor as the record's type.
                        litem.SubItems(1).Tag = Trim(p_strItemType)
                        litem.ImageIndex = 1
                        Me.ListView2.Items.Add(litem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' For example, if row 3 was selected and 5 rows come back, row 3 is selected again; if
        ' only 2 come back, nothing is selected.
        If Me.ListView2.Items.Count > m_iSelect Then
            Me.ListView2.Items(m_iSelect).Selected = True
        End If

        Exit Sub
Err_RefreshItemList:
        ' Any failure is cleared silently, and the list keeps whatever items were added before it.
        Err.Clear()
    End Sub

    '添加一类基础数据
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A new record needs both a type and one specific branch. The branch number becomes the
        ' record's Item_Temp, and List_No starts at "0".
        Dim m_frmItemMagEdit As frmSellerEdit
        m_frmItemMagEdit = New frmSellerEdit

        If Trim(m_strBasicType) = "" Then
            MsgBox("没有选择项目类型,不能添加项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim m_strChainTemp As String
        Dim ID As Integer
        m_strChainTemp = Trim(ComboBox3.Text)
        If Trim(m_strChainTemp) = "<所有>" Then
            m_strChainTemp = ""
        Else
            ID = InStr(m_strChainTemp, "|")
            If ID > 0 Then
                m_strChainTemp = Mid$(m_strChainTemp, 1, ID - 1)
            Else
                m_strChainTemp = ""
            End If
        End If

        ' Both "<所有>" and a branch text without "|" end up empty here, so adding requires one
        ' chosen branch.
        If Trim(m_strChainTemp) = "" Or m_strChainTemp = "<所有>" Then
            MsgBox("请选择要添加销售员的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        m_frmItemMagEdit.m_blnNewFlag = True
        m_frmItemMagEdit.m_strItemType = Me.m_strBasicType
        m_frmItemMagEdit.m_strItemText = ""
        m_frmItemMagEdit.m_strItemTemp = m_strChainTemp
        m_frmItemMagEdit.m_strListNo = "0"

        ' ShowDialog blocks until the editor closes, and the list reloads only if the editor sets
        ' m_blnUpdateFlag.
        m_frmItemMagEdit.ShowDialog()
        If m_frmItemMagEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList(Me.m_strBasicType)
        End If

        ' Disposed explicitly, because a form shown with ShowDialog is not disposed when it
        ' closes.
        m_frmItemMagEdit.Dispose()
        m_frmItemMagEdit = Nothing
    End Sub

    ''' <summary>
    ''' Double-click and Enter on the list also come here. The selected row's Tag, text and sub-item
    ''' are passed back to the editor, and List_No identifies the record to change.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim m_frmItemMagEdit As frmSellerEdit
        Dim m_strListNo As String
        If Me.ListView2.SelectedItems.Count > 0 Then
            ' Reads the List_No that RefreshItemList stored in the Tag; "0" is passed on when the
            ' column was null.
            m_strListNo = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
        Else
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(m_strListNo) = "" Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        m_frmItemMagEdit = New frmSellerEdit

        m_frmItemMagEdit.m_blnNewFlag = False
        m_frmItemMagEdit.m_strItemType = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Tag)      '基础数据类型
        m_frmItemMagEdit.m_strItemText = Trim(Me.ListView2.SelectedItems.Item(0).Text)      '显示名称
        m_frmItemMagEdit.m_strItemTemp = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Text)      '所属分店
        m_frmItemMagEdit.m_strListNo = m_strListNo      '流水号

        m_frmItemMagEdit.ShowDialog()
        If m_frmItemMagEdit.m_blnUpdateFlag = True Then
            Call RefreshItemList(Me.m_strBasicType)
        End If

        m_frmItemMagEdit.Dispose()
        m_frmItemMagEdit = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim m_strListNo As String
        Dim m_strOldText As String
        Dim m_strOldClassNo As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            ' The text and branch are captured before the reload so they can still be written to
            ' the log afterwards.
            m_strListNo = Trim(Me.ListView2.SelectedItems.Item(0).Tag)
            m_strOldText = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(0).Text)
            m_strOldClassNo = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' List_No goes into the SQL without quotes, so only numeric values get past this check.
        If Trim(m_strListNo) = "" Or Not IsNumeric(Trim(m_strListNo)) Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete Pmbasic_Inform Where List_No=" & Trim(m_strListNo)
        ' The list is reloaded and the deletion logged, with type, value and branch number, only
        ' when RunCommSql returns True.
        If RunCommSql(sqlstr, True, False) Then
            Call RefreshItemList(Me.m_strBasicType)
            Call WriteUsedInform(False, "删除销售员:" & m_strBasicType & ":" & m_strOldText & ",分店号:" & m_strOldClassNo)
        End If
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyValue = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Ignored during Load; after that, every branch change reloads the list for that branch.
        If m_blnIsFristRef = True Then Exit Sub
        Call RefreshItemList(Me.m_strBasicType)
    End Sub
End Class
