Option Explicit On

''' <summary>
''' Lets the user compose one SMS text, optionally from a template, for the members listed in
''' ListView1. Each member with a phone number gets a row inserted into Web_SMS_Item. ListView2
''' shows the items submitted on the picked date for the current branch, and LabelA shows the
''' remaining message count.
''' </summary>
Public Class frmReportSMSSendDoc

    Private Sub frmReportSMSSendDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button5_Click(sender, e)
        End If
    End Sub

    Private Sub frmReportSMSSendDoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTimePicker1.Value = Today
        TextBox1.Text = ""

        ' Timer1 runs InitBasic and RefreshReport on its first tick after Load, not inside Load
        ' itself.
        Timer1.Enabled = True
    End Sub

    Private Sub frmReportSMSSendDoc_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error raised while resizing is discarded, and the remaining size changes are
        ' skipped.
        On Error GoTo L0

        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        GroupBox3.Width = ClientSize.Width - GroupBox3.Left
        TextBox1.Width = GroupBox3.Width - 16
        GroupBox4.Width = GroupBox1.Width
        GroupBox4.Height = ClientSize.Height - GroupBox4.Top
        ListView2.Width = GroupBox4.Width - 4
        ListView2.Height = GroupBox4.Height - 10

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off first so the initial load runs only once.
        Timer1.Enabled = False

        Call InitBasic()
        Call RefreshReport()
    End Sub

    '初始化会员短信模板
    Private Sub InitBasic()
        ' Lists only enabled templates whose Item_Type is "会员短信". They are sorted by name and
        ' placed after "<无>" at index 0.
        On Error GoTo ErrorHandle

        Dim i As Long

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<无>")
        sqlstr = "Select Item_Name From Web_SMS_Modul Where Item_Type=? And EnabledFlag>0 Order By Item_Name"
        mds = GetDateSet(sqlstr, New Object() {"会员短信"}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("Item_Name")) Then
                        ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("Item_Name").ToString))
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' Selecting index 0 raises SelectedIndexChanged. That handler returns at once for index 0,
        ' so TextBox1 keeps its text.
        ComboBox1.SelectedIndex = 0

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshSMSCount()
        Dim intTemp As Integer

        On Error GoTo ErrorHandle
        ' The label shows 0 first, so it stays at 0 if the query fails or returns no row or a null
        ' value.
        intTemp = 0
        LabelA.Text = "剩余条数：" & Trim(intTemp.ToString)

        sqlstr = "Select SMS_LeaveCount From VIP_Config WHERE ListNo=1"
        ' Reads the remaining count from the single VIP_Config row with ListNo = 1, using the
        ' overload with no parameter array.
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_LeaveCount")) Then
                        intTemp = CInt(mds.Tables(0).Rows(0).Item("SMS_LeaveCount"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        LabelA.Text = "剩余条数：" & Trim(intTemp.ToString)

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    '刷新当日提交的短信
    Private Sub RefreshReport()
        Dim i As Long
        Dim lisVar As System.Windows.Forms.ListViewItem
        Dim strA As String

        On Error GoTo ErrorHandle
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ListView2.Items.Clear()

        ' The time range is half-open: from 00:00 of the picked day up to, but not including,
        ' 00:00 of the next day. Only the current branch is included, newest ListNo first.
        sqlstr = "Select * From Web_SMS_Item Where TradeTime>=? And TradeTime<? And Chain_No=? Order By ListNo DESC"
        mds = GetDateSet(sqlstr, New Object() {DateTimePicker1.Value.Date, DateTimePicker1.Value.Date.AddDays(1), Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    lisVar = New System.Windows.Forms.ListViewItem
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("TradeTime")) Then
                        lisVar.Text = Format(mds.Tables(0).Rows(CInt(i)).Item("TradeTime"), "yyyy-MM-dd HH:mm:ss")
                    Else
                        lisVar.Text = " "
                    End If
                    ' The state column starts as "未发" and becomes "已发" only when SMS_State is
                    ' greater than 0. A null state stays "未发".
                    lisVar.SubItems.Add("未发")
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_State")) Then
                        If mds.Tables(0).Rows(CInt(i)).Item("SMS_State") > 0 Then
                            lisVar.SubItems(1).Text = "已发"
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_TelNo")) Then
                        lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("SMS_TelNo").ToString))
                    Else
                        lisVar.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_TextLen")) Then
                        lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("SMS_TextLen").ToString))
                    Else
                        lisVar.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_Count")) Then
                        lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("SMS_Count").ToString))
                    Else
                        lisVar.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_Text")) Then
                        lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("SMS_Text").ToString))
                    Else
                        lisVar.SubItems.Add(" ")
                    End If
                    strA = ""
                    ' Unlike the received list, a null member number with a name present gives
                    ' "|Name" here.
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("VIP_SubNo")) Then
                        strA = Trim(mds.Tables(0).Rows(CInt(i)).Item("VIP_SubNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("VIP_SubName")) Then
                        strA = strA & "|" & Trim(mds.Tables(0).Rows(CInt(i)).Item("VIP_SubName"))
                    End If
                    lisVar.SubItems.Add(strA)
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SMS_Result")) Then
                        lisVar.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("SMS_Result").ToString))
                    Else
                        lisVar.SubItems.Add(" ")
                    End If
                    lisVar.Tag = Trim(mds.Tables(0).Rows(CInt(i)).Item("ListNo").ToString)
                    ' Rows still marked "未发" get a NavajoWhite background.
                    If lisVar.SubItems(1).Text = "未发" Then
                        lisVar.BackColor = System.Drawing.Color.NavajoWhite
                    End If
                    ListView2.Items.Add(lisVar)
                Next
            End If
            mds.Clear()
        End If

        ' The remaining count is refreshed after the list so both reflect the same moment.
        Call RefreshSMSCount()

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '选择会员
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmSel As New frmVipItemSelList
        ' The selection form gets ListView1 itself. The code in this class later reads its columns
        ' as SubItems(1) name, (2) member number, (3) phone and (4) member type.
        frmSel.m_objListView = ListView1
        frmSel.ShowDialog()
        frmSel.Dispose()
        frmSel = Nothing
    End Sub

    '移除所选会员
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer

        If ListView1.SelectedItems.Count <= 0 Then
            MsgBox("请选择要移除的会员！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Removes items from the last selected index to the first, so the indexes still to be
        ' visited stay valid. The Text column is then renumbered from 1.
        For i = ListView1.SelectedItems.Count - 1 To 0 Step -1
            ListView1.Items.Remove(ListView1.SelectedItems(i))
        Next
        '重新编号
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Text = Trim((i + 1).ToString)
        Next
    End Sub

    '提交短信到发送列表
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0

        Dim strText As String
        Dim strSMS As String
        Dim strTelNo As String
        Dim intLen As Integer
        Dim intCount As Integer
        Dim intSend As Integer
        Dim i As Integer

        strText = Trim(TextBox1.Text)
        ' Checks run in order: members present, text present, SMS enabled, then user confirmation.
        ' Nothing is written until all of them pass.
        If ListView1.Items.Count <= 0 Then
            MsgBox("请先选择要发送短信的会员！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If strText = "" Then
            MsgBox("请输入短信内容！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        If main_ParamList.m_blnSMS_UseFlg = False Then
            MsgBox("系统没有启用短信功能,请在系统信息中设置！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If MsgBox("确实要向列表中的 " & Trim(ListView1.Items.Count.ToString) & " 位会员发送短信吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSend = 0
        ' Walks backward so that RemoveAt(i) shifts only items that have already been visited.
        For i = ListView1.Items.Count - 1 To 0 Step -1
            strTelNo = Trim(ListView1.Items(i).SubItems(3).Text)
            If strTelNo <> "" Then
                ' Placeholders are filled for this member first, and then the suffix is added. The
                ' stored length and count therefore include the suffix.
                strSMS = GetSMSText(strText, ListView1.Items(i)) & Trim(main_ParamList.m_strSMS_Suffix)
                intLen = Len(strSMS)
                '每70字计一条
                intCount = (intLen + 69) \ 70
                sqlstr = "Insert Into Web_SMS_Item(TradeTime,Chain_No,SMS_TelNo,SMS_Text,SMS_TextLen,SMS_Count,SMS_State,VIP_SubNo,VIP_SubName,SMS_AcconutNo,Remarks)"
                ' The row is stored with SMS_State 0 (unsent) and the database's current time. The
                ' account number is looked up from VIP_Item by member number, so the member number
                ' is bound twice.
                sqlstr = sqlstr & " Values(GetDate(),?,?,?,?,?,0,?,?,(Select VIP_No From VIP_Item Where Sub_No=?),?)"
                ' Only a successful insert counts the member and removes it from the list. Failed
                ' rows stay for another try.
                If RunCommSql(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo), strTelNo, strSMS, intLen, intCount, _
                                                    Trim(ListView1.Items(i).SubItems(2).Text), Trim(ListView1.Items(i).SubItems(1).Text), _
                                                    Trim(ListView1.Items(i).SubItems(2).Text), "短信发送管理"}, False, False) Then
                    intSend = intSend + 1
                    ListView1.Items.RemoveAt(i)
                End If
            End If
        Next
        UcWaiterFor1.CloseWaitFor()

        If intSend > 0 Then
            ' A usage log entry is written only when at least one item was submitted.
            Call WriteUsedInform(False, "提交会员短信:" & Trim(intSend.ToString) & "条")
        End If
        '未能提交(如没有手机号)的会员留在列表中
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Text = Trim((i + 1).ToString)
        Next
        Call RefreshReport()

        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        ' After an error, rows already inserted are gone from the list, but renumbering and the
        ' refresh are skipped.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '替换模板中列表可提供的会员信息
    Private Function GetSMSText(ByVal p_strText As String, ByVal p_objItem As ListViewItem) As String
        Dim strSubNo As String
        strSubNo = Trim(p_objItem.SubItems(2).Text)
        p_strText = p_strText.Replace("[%会员名称%]", Trim(p_objItem.SubItems(1).Text))
        p_strText = p_strText.Replace("[%会员号%]", strSubNo)
        p_strText = p_strText.Replace("[%会员类型%]", Trim(p_objItem.SubItems(4).Text))
        p_strText = p_strText.Replace("[%卡号尾数%]", Strings.Right(strSubNo, 3))
        p_strText = p_strText.Replace("[%操作日期%]", Today.ToString("yyyy-MM-dd"))
        p_strText = p_strText.Replace("[%分店名称%]", Trim(main_ParamList.m_strSelChainName))
        Return p_strText
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmB As frmListViewPrintSet

        frmB = New frmListViewPrintSet
        ' Prints ListView2 as shown. The subtitle uses the picked date and the current branch
        ' name.
        frmB.m_objListView = ListView2
        frmB.m_strReportTitle = "短信发送信息表"
        frmB.m_strReportSubTitle = "提交日期:" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & ",  分店:" & Trim(main_ParamList.m_strSelChainName) & ",  打印:" & Now.ToString("yyyy-MM-dd HH:mm")
        frmB.m_blnPageVerTypeFlg = True
        frmB.ShowDialog()
        frmB.Dispose()
        frmB = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call RefreshReport()
    End Sub

    '选择模板
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo L0
        ' Index 0 ("<无>") or no selection leaves TextBox1 unchanged.
        If ComboBox1.SelectedIndex <= 0 Then Exit Sub

        sqlstr = "Select Item_Temp From Web_SMS_Modul Where Item_Name=?"
        ' Looks up the template by name only, not by type. With duplicate names the first row
        ' returned is used. Setting TextBox1 fires TextChanged, which updates the counter.
        mds = GetDateSet(sqlstr, New Object() {Trim(ComboBox1.Text)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Temp").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim intLen As Integer
        ' The preview length is the trimmed text plus the suffix, before placeholders are
        ' replaced. Button3 may therefore store a different length after replacement. For example,
        ' 60 characters plus a 15-character suffix give 75 characters and 2 messages.
        intLen = Len(Trim(TextBox1.Text) & Trim(main_ParamList.m_strSMS_Suffix))
        Label2.Text = "字数:" & Trim(intLen.ToString) & "  条数:" & Trim(((intLen + 69) \ 70).ToString)
    End Sub
End Class
