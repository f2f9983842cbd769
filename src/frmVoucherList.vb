''' <summary>
''' 电子券管理: 第一页维护电子券类型(TR_Vouchers_Type),第二页为发给会员的电子券(TR_Vouchers_List)。
''' 顶部按钮作用于当前页,选择列表行时其内容填入下方的编辑栏。
''' </summary>
Public Class frmVoucherList
    ''' <summary>
    ''' True from Load until the first timer tick finishes. This stops ComboBox3 from triggering a
    ''' refresh while InitBasic is still filling it.
    ''' </summary>
    Private m_blnIsFristRef As Boolean      '是否第一次引用

    ''' <summary>
    ''' Escape closes the form through Button5.
    ''' </summary>
    Private Sub frmVoucherList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only sets the control defaults and starts Timer1. Branch lists and both tables are loaded on
    ''' the first tick.
    ''' </summary>
    Private Sub frmVoucherList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_blnIsFristRef = True
        ' Only the time of day in these pickers is used. The fixed date matches how
        ' SaveVoucherType builds Time1 and Time2.
        DateTimePickerA1.Value = CDate("1900-01-01 00:00:00")
        DateTimePickerA2.Value = CDate("1900-01-01 23:59:00")
        DateTimePickerB1.Value = Today
        ' The item index doubles as the Used_Flag value: 0 means unused and 1 means used, as
        ' Button2 writes it.
        ComboBoxB2.Items.Add("未使用")
        ComboBoxB2.Items.Add("已使用")
        ComboBoxB2.SelectedIndex = 0
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The second page's list and group box copy their size from the first page's controls, so both
    ''' tabs share one layout. Layout errors are ignored.
    ''' </summary>
    Private Sub frmVoucherList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo L0

        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        TabControl1.Width = ClientSize.Width - TabControl1.Left
        TabControl1.Height = ClientSize.Height - TabControl1.Top
        GroupBox3.Top = TabPage1.ClientSize.Height - GroupBox3.Height
        GroupBox3.Width = TabPage1.ClientSize.Width
        ListView1.Width = TabPage1.ClientSize.Width
        ListView1.Height = GroupBox3.Top
        GroupBox4.Top = GroupBox3.Top
        GroupBox4.Width = GroupBox3.Width
        ListView2.Width = ListView1.Width
        ListView2.Height = ListView1.Height

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The timer is disabled first, so the load runs only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        Call InitBasic()
        Call RefreshVoucherType()
        Call RefreshVoucherList()
        ' From here on, changing the branch filter reloads both lists.
        m_blnIsFristRef = False
    End Sub

    '初始化分店列表
    Private Sub InitBasic()
        ' On error the wait message is still closed, and the combos keep whatever was added.
        On Error GoTo L0

        Dim i As Long
        Dim strText As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Both branch combos hold "<所有>" first, then "No|Name" entries, which GetChainNo reads
        ' back.
        ComboBox3.Items.Clear()
        ComboBoxA1.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        ComboBoxA1.Items.Add("<所有>")
        sqlstr = "Select Chain_No,Chain_Name From Chain_Infor Order By Chain_No"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    strText = Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_Name").ToString)
                    ComboBox3.Items.Add(strText)
                    ComboBoxA1.Items.Add(strText)
                Next
            End If
            mds.Clear()
        End If
        ' Preselects the current branch as the filter. The edit combo starts at "<所有>".
        strText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Text = strText
        ComboBoxA1.Text = "<所有>"
        '只有总部并可选分店时才能查看其它分店
        If main_ParamList.m_blnIsAllChain And main_ParamList.m_blnReportCanSelChain Then
            ComboBox3.Enabled = True
        Else
            ComboBox3.Enabled = False
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '取"No|Name"中的编号,"<所有>"返回""
    Private Function GetChainNo(ByVal p_strText As String) As String
        ' Returns the trimmed text before the first "|", e.g. "A01|Main" gives "A01". "<所有>", or
        ' text with no "|", gives "". The same call takes the type number out of ComboBoxB1's
        ' "ListNo|Name|Value" items, e.g. "12|Gift|50" gives "12".
        Dim ID As Integer
        ID = InStr(p_strText, "|")
        If Trim(p_strText) = "<所有>" Or ID <= 0 Then Return ""
        Return Trim(Mid(p_strText, 1, ID - 1))
    End Function

    '刷新电子券类型
    Private Sub RefreshVoucherType()
        ' Reloads the type list and the issue combo from TR_Vouchers_Type for the current branch
        ' filter.
        On Error GoTo L0

        Dim strChainNo As String
        Dim itemA As ListViewItem
        Dim i As Long
        Dim intSelIndex As Integer
        Dim strText As String
        Dim TimeA As DateTime

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        ' The selection is remembered by row position, not by key, so after an insert or delete a
        ' different row may end up selected.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ComboBoxB1.Items.Clear()

        ' With a branch chosen, its own types are shown together with the shared ones, whose
        ' Chain_No is empty or null. With "<所有>" every type is shown.
        strChainNo = GetChainNo(ComboBox3.Text)
        If strChainNo = "" Then
            sqlstr = "SELECT * FROM TR_Vouchers_Type Order By Item_Type ASC"
            mds = GetDateSet(sqlstr, True)
        Else
            sqlstr = "SELECT * FROM TR_Vouchers_Type Where (Chain_No=? Or Chain_No='' Or Chain_No Is Null) Order By Item_Type ASC"
            mds = GetDateSet(sqlstr, New Object() {strChainNo}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itemA = New ListViewItem
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Item_Type")) Then
                        itemA.Text = Trim(mds.Tables(0).Rows(CInt(i))("Item_Type").ToString)
                    Else
                        itemA.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Item_Value")) Then
                        itemA.SubItems.Add(Trim(CDbl(mds.Tables(0).Rows(CInt(i))("Item_Value")).ToString))
                    Else
                        itemA.SubItems.Add("0")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Item_Days")) Then
                        itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Item_Days").ToString))
                    Else
                        itemA.SubItems.Add("0")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Chain_No")) Then
                        ' An empty Chain_No is shown as "所有". ListView1_SelectedIndexChanged maps
                        ' that text back to "<所有>".
                        strText = Trim(mds.Tables(0).Rows(CInt(i))("Chain_No"))
                    Else
                        strText = ""
                    End If
                    If strText = "" Then strText = "所有"
                    itemA.SubItems.Add(strText)

                    ' A null time is read as midnight. The column reads "HH:mm至HH:mm", e.g.
                    ' "08:00至22:30", which is parsed back on selection.
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Time1")) Then
                        TimeA = mds.Tables(0).Rows(CInt(i))("Time1")
                    Else
                        TimeA = "1900-01-01"
                    End If
                    strText = TimeA.ToString("HH:mm")
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Time2")) Then
                        TimeA = mds.Tables(0).Rows(CInt(i))("Time2")
                    Else
                        TimeA = "1900-01-01"
                    End If
                    strText = strText & "至" & TimeA.ToString("HH:mm")
                    itemA.SubItems.Add(strText)
                    ' Tag holds the ListNo key used for edit, delete, the in-use check and the
                    ' lookup of valid days.
                    itemA.Tag = Trim(mds.Tables(0).Rows(CInt(i))("ListNo").ToString)
                    ListView1.Items.Add(itemA)

                    '发放电子券时可选的类型:编号|名称|面额
                    ComboBoxB1.Items.Add(itemA.Tag & "|" & itemA.Text & "|" & itemA.SubItems(1).Text)
                Next
            End If
            mds.Clear()
        End If
        ' Reselecting raises SelectedIndexChanged, which fills the edit fields below from that
        ' row.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新会员电子券
    Private Sub RefreshVoucherList()
        ' Reloads the issued vouchers. Member name and type details come from joins.
        On Error GoTo L0

        Dim strChainNo As String
        Dim itemA As ListViewItem
        Dim i As Long
        Dim intSelIndex As Integer

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0)
        intSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intSelIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        ' Left joins keep vouchers whose member or type row is missing. Those columns then show as
        ' empty text and the value as 0.
        sqlstr = "Select a.ListNo,a.Sub_No,b.Sub_Name,c.Item_Type,c.Item_Value,a.Give_Time,a.End_Time,a.Used_Flag,a.Chain_No,a.User_Name,a.Remarks"
        sqlstr = sqlstr & " From TR_Vouchers_List a Left Join VIP_Item b On a.Sub_No=b.Sub_No Left Join TR_Vouchers_Type c On a.VTListNo=c.ListNo"
        strChainNo = GetChainNo(ComboBox3.Text)
        If strChainNo = "" Then
            sqlstr = sqlstr & " Order By a.ListNo DESC"
            mds = GetDateSet(sqlstr, True)
        Else
            ' Unlike the type list, only vouchers issued by the chosen branch are shown; there is
            ' no shared case here.
            sqlstr = sqlstr & " Where a.Chain_No=? Order By a.ListNo DESC"
            mds = GetDateSet(sqlstr, New Object() {strChainNo}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itemA = New ListViewItem
                    itemA.Text = Trim(mds.Tables(0).Rows(CInt(i))("ListNo").ToString)
                    itemA.Tag = itemA.Text
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Item_Type").ToString))
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Item_Value")) Then
                        itemA.SubItems.Add(Trim(CDbl(mds.Tables(0).Rows(CInt(i))("Item_Value")).ToString))
                    Else
                        itemA.SubItems.Add("0")
                    End If
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Sub_No").ToString))
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Sub_Name").ToString))
                    ' Sub-item order is number, type, value, member no, member name, given,
                    ' expires, status, branch, user, remarks. ListView2_SelectedIndexChanged reads
                    ' positions 3, 6, 7 and 10.
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Give_Time")) Then
                        itemA.SubItems.Add(Format(mds.Tables(0).Rows(CInt(i))("Give_Time"), "yyyy-MM-dd HH:mm"))
                    Else
                        ' A blank space fails IsDate on selection, so the expiry picker is left
                        ' unchanged.
                        itemA.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("End_Time")) Then
                        itemA.SubItems.Add(Format(mds.Tables(0).Rows(CInt(i))("End_Time"), "yyyy-MM-dd"))
                    Else
                        itemA.SubItems.Add(" ")
                    End If
                    ' Status defaults to unused and is switched at position 7 when Used_Flag is
                    ' above 0.
                    itemA.SubItems.Add("未使用")
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Used_Flag")) Then
                        If mds.Tables(0).Rows(CInt(i))("Used_Flag") > 0 Then
                            itemA.SubItems(7).Text = "已使用"
                        End If
                    End If
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Chain_No").ToString))
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("User_Name").ToString))
                    itemA.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Remarks").ToString))
                    ListView2.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > intSelIndex Then
            ListView2.Items(intSelIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '保存电子券类型:新建或修改p_strListNo
    Private Function SaveVoucherType(ByVal p_blnNewFlag As Boolean, ByVal p_strListNo As String) As Boolean
        ' Saves the edit fields as a new type, or over p_strListNo, after checking the name, value
        ' and name clashes. Callers log and refresh only when it returns True.
        On Error GoTo L0

        Dim strName As String
        Dim strChainNo As String
        Dim dblValue As Double
        Dim lngDays As Long
        Dim datTime1 As Date, datTime2 As Date

        SaveVoucherType = False
        strName = Trim(TextBoxA1.Text)
        dblValue = main_ParamList.StringToDouble(TextBoxA2.Text)
        ' Text that does not convert becomes the value StringToLong returns. A negative count of
        ' days is not rejected here.
        lngDays = main_ParamList.StringToLong(TextBoxA3.Text)
        ' "<所有>" gives "", which is stored as the Chain_No of a shared type.
        strChainNo = GetChainNo(ComboBoxA1.Text)
        ' Keeps only hour and minute on the fixed date 1900-01-01, with seconds 0, e.g. 08:30
        ' becomes 1900-01-01 08:30:00.
        datTime1 = CDate("1900-01-01 " & DateTimePickerA1.Value.ToString("HH:mm") & ":00")
        datTime2 = CDate("1900-01-01 " & DateTimePickerA2.Value.ToString("HH:mm") & ":00")

        If strName = "" Then
            MsgBox("请输入电子券名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If dblValue <= 0 Then
            MsgBox("请输入电子券面额！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        '同一分店中名称不能重复
        sqlstr = "Select ListNo From TR_Vouchers_Type Where Item_Type=? And Chain_No=? And ListNo<>?"
        ' A name clashes only with a type of the same name and the same Chain_No, leaving out the
        ' row itself. A new type passes "0".
        mds = GetDateSet(sqlstr, New Object() {strName, strChainNo, CLng(p_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在电子券 " & strName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        If p_blnNewFlag Then
            sqlstr = "Insert Into TR_Vouchers_Type(Item_Type,Item_Value,Item_Days,Chain_No,Time1,Time2) Values(?,?,?,?,?,?)"
            SaveVoucherType = RunCommSql(sqlstr, New Object() {strName, dblValue, lngDays, strChainNo, datTime1, datTime2}, True, False)
        Else
            sqlstr = "Update TR_Vouchers_Type Set Item_Type=?,Item_Value=?,Item_Days=?,Chain_No=?,Time1=?,Time2=? Where ListNo=?"
            SaveVoucherType = RunCommSql(sqlstr, New Object() {strName, dblValue, lngDays, strChainNo, datTime1, datTime2, CLng(p_strListNo)}, True, False)
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    '发放电子券
    Private Function GiveVoucher() As Boolean
        ' Checks the member, type and count, then inserts one TR_Vouchers_List row per voucher.
        On Error GoTo L0

        Dim strSubNo As String
        Dim strVTListNo As String
        Dim lngCount As Long
        Dim i As Long

        GiveVoucher = False
        strSubNo = Trim(TextBoxB1.Text)
        ' Takes the type's ListNo from the "ListNo|Name|Value" item.
        strVTListNo = GetChainNo(ComboBoxB1.Text)
        lngCount = main_ParamList.StringToLong(TextBoxB2.Text)

        If strSubNo = "" Then
            MsgBox("请输入会员号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strVTListNo = "" Then
            MsgBox("请选择电子券类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If lngCount <= 0 Then
            MsgBox("请输入电子券数量！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' The member must exist in VIP_Item. The return variable serves as the found flag until it
        ' is reset below.
        sqlstr = "Select Sub_No From VIP_Item Where Sub_No=?"
        mds = GetDateSet(sqlstr, New Object() {strSubNo}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    GiveVoucher = True
                End If
            End If
            mds.Clear()
        End If
        If GiveVoucher = False Then
            MsgBox("会员号 " & strSubNo & " 不存在！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        GiveVoucher = False
        ' The database sets Give_Time. End_Time is the picker's date, and the branch and user are
        ' the logged-in ones, not the list filter.
        sqlstr = "Insert Into TR_Vouchers_List(VTListNo,Sub_No,Give_Time,End_Time,Used_Flag,Chain_No,User_Name,Remarks) Values(?,?,GetDate(),?,0,?,?,?)"
        ' A count of 3 runs three inserts. The first failed insert ends the loop and returns
        ' False.
        For i = 1 To lngCount
            If RunCommSql(sqlstr, New Object() {CLng(strVTListNo), strSubNo, DateTimePickerB1.Value.Date, Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strUserName), Trim(TextBoxB3.Text)}, True, False) = False Then
                Exit Function
            End If
        Next
        Call WriteUsedInform(False, "发放电子券:会员号:" & strSubNo & ",类型:" & Trim(ComboBoxB1.Text) & ",数量:" & Trim(lngCount.ToString))
        GiveVoucher = True
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call RefreshVoucherType()
        Call RefreshVoucherList()
    End Sub

    '添加
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Page 0 adds a voucher type; any other page issues vouchers to a member.
        If TabControl1.SelectedIndex = 0 Then
            ' "0" is the ListNo passed for a new type, used only by the clash check.
            If SaveVoucherType(True, "0") Then
                Call WriteUsedInform(False, "添加电子券类型:" & Trim(TextBoxA1.Text))
                Call RefreshVoucherType()
            End If
        Else
            If GiveVoucher() Then
                Call RefreshVoucherList()
            End If
        End If
    End Sub

    '编辑
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        If TabControl1.SelectedIndex = 0 Then
            If ListView1.SelectedItems.Count <= 0 Then
                MsgBox("请选择要编辑的电子券类型！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' The selected row supplies only the key; every saved value comes from the edit
            ' fields.
            If SaveVoucherType(False, Trim(ListView1.SelectedItems(0).Tag)) Then
                Call WriteUsedInform(False, "修改电子券类型:" & Trim(TextBoxA1.Text))
                Call RefreshVoucherType()
            End If
        Else
            If ListView2.SelectedItems.Count <= 0 Then
                MsgBox("请选择要编辑的电子券！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Editing an issued voucher changes only its expiry date, used flag and remarks. The
            ' used flag is the ComboBoxB2 index.
            sqlstr = "Update TR_Vouchers_List Set End_Time=?,Used_Flag=?,Remarks=? Where ListNo=?"
            If RunCommSql(sqlstr, New Object() {DateTimePickerB1.Value.Date, ComboBoxB2.SelectedIndex, Trim(TextBoxB3.Text), CLng(ListView2.SelectedItems(0).Tag)}, True, False) Then
                Call RefreshVoucherList()
            End If
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '删除
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0

        Dim strListNo As String
        Dim strName As String

        If TabControl1.SelectedIndex = 0 Then
            If ListView1.SelectedItems.Count <= 0 Then
                MsgBox("请选择要删除的电子券类型！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
            strName = Trim(ListView1.SelectedItems(0).Text)

            '已用于充值方案或已发放的类型不能删除
            sqlstr = "Select VTListNo From VIP_PayForCaseItemSub Where VTListNo=? Union Select VTListNo From TR_Vouchers_List Where VTListNo=?"
            ' A type is kept while any recharge plan item or issued voucher refers to it. A row
            ' from either table blocks the delete.
            mds = GetDateSet(sqlstr, New Object() {CLng(strListNo), CLng(strListNo)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("电子券 " & strName & " 已用于充值方案或已发放给会员,不能删除！", MsgBoxStyle.Exclamation, "提示")
                        Exit Sub
                    End If
                End If
                mds.Clear()
            End If

            ' Asks for confirmation only after the in-use check passes.
            If MsgBox("确实要删除选择的电子券类型吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
            sqlstr = "Delete TR_Vouchers_Type Where ListNo=?"
            If RunCommSql(sqlstr, New Object() {CLng(strListNo)}, True, False) Then
                Call RefreshVoucherType()
                Call WriteUsedInform(False, "删除电子券类型:" & strName)
            End If
        Else
            If ListView2.SelectedItems.Count <= 0 Then
                MsgBox("请选择要删除的电子券！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
            ' The type name and member number are read from sub-item positions 1 and 3 for the log
            ' entry.
            strName = Trim(ListView2.SelectedItems(0).SubItems(1).Text) & ",会员号:" & Trim(ListView2.SelectedItems(0).SubItems(3).Text)

            If MsgBox("确实要删除选择的电子券吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
            sqlstr = "Delete TR_Vouchers_List Where ListNo=?"
            If RunCommSql(sqlstr, New Object() {CLng(strListNo)}, True, False) Then
                Call RefreshVoucherList()
                Call WriteUsedInform(False, "删除会员电子券:" & strListNo & "," & strName)
            End If
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '打印当前页的列表
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Prints the list on the current page, with the branch filter and print time as subtitle.
        Dim frmSet As New frmListViewPrintSet
        If TabControl1.SelectedIndex = 0 Then
            frmSet.m_objListView = ListView1
            frmSet.m_strReportTitle = "电子券类型信息"
        Else
            frmSet.m_objListView = ListView2
            frmSet.m_strReportTitle = "会员电子券信息"
        End If
        frmSet.m_strReportSubTitle = "分店:" & Trim(ComboBox3.Text) & ",  打印时间:" & Now()
        frmSet.ShowDialog()
        frmSet.Dispose()
        frmSet = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Ignored while the timer's first load is filling the combo.
        If m_blnIsFristRef Then Exit Sub
        Call RefreshVoucherType()
        Call RefreshVoucherList()
    End Sub

    ''' <summary>
    ''' Copies the selected type into the edit fields, so Button2 saves changes over it.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        On Error GoTo L0
        Dim intPos As Integer
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        With ListView1.SelectedItems(0)
            TextBoxA1.Text = Trim(.Text)
            TextBoxA2.Text = Trim(.SubItems(1).Text)
            TextBoxA3.Text = Trim(.SubItems(2).Text)
            ' Falls back to "<所有>" and picks the combo item whose number equals the branch column.
            ' "<所有>" gives "", and that match is excluded, so "所有" rows stay on "<所有>".
            ComboBoxA1.Text = "<所有>"
            For Each strItem As String In ComboBoxA1.Items
                If GetChainNo(strItem) = Trim(.SubItems(3).Text) And GetChainNo(strItem) <> "" Then
                    ComboBoxA1.Text = strItem
                End If
            Next
            ' Splits the time column at "至", e.g. "08:00至22:30" gives position 6, then "08:00" and
            ' "22:30". A bad value raises an error, which is cleared, leaving the pickers as they
            ' were.
            intPos = InStr(.SubItems(4).Text, "至")
            DateTimePickerA1.Value = CDate("1900-01-01 " & Mid(.SubItems(4).Text, 1, intPos - 1))
            DateTimePickerA2.Value = CDate("1900-01-01 " & Mid(.SubItems(4).Text, intPos + 1))
        End With
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        On Error GoTo L0
        If ListView2.SelectedItems.Count <= 0 Then Exit Sub
        With ListView2.SelectedItems(0)
            TextBoxB1.Text = Trim(.SubItems(3).Text)
            ' The expiry is copied only when it parses as a date; the blank shown for a null
            ' expiry is skipped.
            If IsDate(.SubItems(6).Text) Then DateTimePickerB1.Value = CDate(.SubItems(6).Text)
            If Trim(.SubItems(7).Text) = "已使用" Then
                ComboBoxB2.SelectedIndex = 1
            Else
                ComboBoxB2.SelectedIndex = 0
            End If
            TextBoxB3.Text = Trim(.SubItems(10).Text)
        End With
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '选择类型后按其有效天数给出有效期
    Private Sub ComboBoxB1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxB1.SelectedIndexChanged
        ' Choosing a type sets the expiry to today plus its valid days, e.g. 30 days gives today +
        ' 30. A type with 0 days leaves the picker unchanged.
        On Error GoTo L0
        Dim strListNo As String
        strListNo = GetChainNo(ComboBoxB1.Text)
        For Each itemA As ListViewItem In ListView1.Items
            If Trim(itemA.Tag) = strListNo And main_ParamList.StringToLong(itemA.SubItems(2).Text) > 0 Then
                DateTimePickerB1.Value = Today.AddDays(main_ParamList.StringToLong(itemA.SubItems(2).Text))
            End If
        Next
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
