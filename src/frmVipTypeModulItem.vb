''' <summary>
''' 会员类型模块的一条价格方案(VIP_Type_PriceCase):按星期(WeekDay 1-7,1为周日)或按日期(WeekDay为0,Case_Day)的价格。
''' </summary>
Public Class frmVipTypeModulItem
    Public m_strDefChainNo As String        '所属分店(与列表的过滤条件相同)
    Public m_strDefVIPType As String        '会员类型
    Public m_strDefRoomType As String       '模块名称
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' For a new row this is "0". It is passed to the duplicate check's List_No&lt;&gt;? filter, so
    ''' the check never excludes the row being edited by mistake.
    ''' </summary>
    Public m_strListNo As String            '方案编号,新建为"0"
    ''' <summary>
    ''' Converted with CLng on save. A non-numeric value raises an error, which the save's handler
    ''' reports.
    ''' </summary>
    Public m_strModulListNo As String       '所属模块VIP_Type_List.List_No
    Public m_blnUpdateFlag As Boolean

    Private Sub frmVipTypeModulItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills in defaults for a new row, then overwrites them from the stored row when editing.
    ''' </summary>
    Private Sub frmVipTypeModulItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim intWeek As Integer

        Call SetFormIcon(Me)
        ' Sunday comes first, so list index + 1 equals the stored WeekDay, e.g. 周三 at index 3 is
        ' saved as 4.
        For Each strWeek As String In New String() {"周日", "周一", "周二", "周三", "周四", "周五", "周六"}
            ComboBox1.Items.Add(strWeek)
        Next
        TextBox1.Text = Trim(m_strDefChainNo)
        TextBox2.Text = Trim(m_strDefVIPType)
        TextBox3.Text = Trim(m_strDefRoomType)
        ' The defaults (Sunday, today, by-weekday, enabled) stay in place for a new row, or when
        ' the stored row is not found.
        ComboBox1.SelectedIndex = 0
        DateTimePicker1.Value = Today
        RadioButton1.Checked = True
        CheckBox1.Checked = True
        ' An empty number becomes "0" so the later CLng calls do not fail.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        If m_blnNewFlag = False Then
            sqlstr = "SELECT * FROM VIP_Type_PriceCase Where List_No=?"
            mds = GetDateSet(sqlstr, New Object() {CLng(m_strListNo)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        With mds.Tables(0).Rows(0)
                            intWeek = 0
                            If Not IsDBNull(.Item("WeekDay")) Then intWeek = CInt(.Item("WeekDay"))
                            ' A WeekDay of 1 to 7 selects weekday mode. 0 or null switches to date
                            ' mode and loads Case_Day.
                            If intWeek >= 1 And intWeek <= 7 Then
                                ComboBox1.SelectedIndex = intWeek - 1
                            Else
                                RadioButton2.Checked = True
                                If Not IsDBNull(.Item("Case_Day")) Then DateTimePicker1.Value = CDate(.Item("Case_Day"))
                            End If
                            If Not IsDBNull(.Item("Case_Price")) Then TextBox4.Text = Trim(CDbl(.Item("Case_Price")).ToString)
                            If Not IsDBNull(.Item("Remarks")) Then TextBox5.Text = Trim(.Item("Remarks").ToString)
                            CheckBox1.Checked = False
                            ' Enabled counts as on for any value above 0. A null leaves it off,
                            ' because the box was cleared just before.
                            If Not IsDBNull(.Item("Enabled")) Then CheckBox1.Checked = (.Item("Enabled") > 0)
                        End With
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Called once after loading so the weekday list and date picker are enabled to match the
        ' loaded mode.
        Call RadioButton1_CheckedChanged(sender, e)

        m_blnUpdateFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so exactly one of the two inputs is editable.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ComboBox1.Enabled = RadioButton1.Checked
        DateTimePicker1.Enabled = RadioButton2.Checked
    End Sub

    ''' <summary>
    ''' Checks the price, rejects a second plan for the same weekday or date within the same module,
    ''' then inserts or updates. The return value is the result of the database write.
    ''' </summary>
    Private Function SaveItem() As Boolean
        On Error GoTo Err_Handle

        Dim intWeek As Integer
        Dim objCaseDay As Object
        Dim dblPrice As Double
        Dim intEnabled As Integer
        Dim strWhen As String

        SaveItem = False
        dblPrice = main_ParamList.StringToDouble(TextBox4.Text)
        ' A price of zero, a negative price or text that does not convert is rejected.
        If dblPrice <= 0 Then
            MsgBox("请输入方案价格！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If RadioButton1.Checked Then
            intWeek = ComboBox1.SelectedIndex + 1
            objCaseDay = DBNull.Value
            strWhen = Trim(ComboBox1.Text)
            ' Looks for a weekday plan of this module on the same weekday, leaving out the row
            ' being edited.
            sqlstr = "Select List_No From VIP_Type_PriceCase Where ModulListNo=? And WeekDay=? And List_No<>?"
            mds = GetDateSet(sqlstr, New Object() {CLng(m_strModulListNo), intWeek, CLng(m_strListNo)}, True)
        Else
            intWeek = 0
            ' Date mode stores WeekDay 0 and only the date part. Weekday mode stores a null
            ' Case_Day.
            objCaseDay = DateTimePicker1.Value.Date
            strWhen = DateTimePicker1.Value.ToString("yyyy-MM-dd")
            ' Dated plans are compared by Case_Day among WeekDay=0 rows only, so a dated plan
            ' never clashes with a weekday plan.
            sqlstr = "Select List_No From VIP_Type_PriceCase Where ModulListNo=? And WeekDay=0 And Case_Day=? And List_No<>?"
            mds = GetDateSet(sqlstr, New Object() {CLng(m_strModulListNo), objCaseDay, CLng(m_strListNo)}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在 " & strWhen & " 的价格方案！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        If CheckBox1.Checked Then intEnabled = 1 Else intEnabled = 0
        If m_blnNewFlag Then
            ' DoFlag and CaseFlag are always written as 0 for a new row.
            sqlstr = "Insert Into VIP_Type_PriceCase(ModulListNo,Chain_No,VIP_Type,Room_Type,WeekDay,Case_Day,Case_Price,Enabled,DoFlag,CaseFlag,Remarks) Values(?,?,?,?,?,?,?,?,0,0,?)"
            SaveItem = RunCommSql(sqlstr, New Object() {CLng(m_strModulListNo), Trim(m_strDefChainNo), Trim(m_strDefVIPType), Trim(m_strDefRoomType), intWeek, objCaseDay, dblPrice, intEnabled, Trim(TextBox5.Text)}, True, False)
        Else
            ' Editing changes only the timing, price, enabled flag and remarks; the module,
            ' branch, type and room type keep their stored values.
            sqlstr = "Update VIP_Type_PriceCase Set WeekDay=?,Case_Day=?,Case_Price=?,Enabled=?,Remarks=? Where List_No=?"
            SaveItem = RunCommSql(sqlstr, New Object() {intWeek, objCaseDay, dblPrice, intEnabled, Trim(TextBox5.Text), CLng(m_strListNo)}, True, False)
        End If
        ' Logged only after a successful write. The entry holds the type, module, weekday or date,
        ' and price.
        If SaveItem Then Call WriteUsedInform(False, "保存房价方案项目:" & Trim(m_strDefVIPType) & "," & Trim(m_strDefRoomType) & "," & strWhen & "," & Trim(dblPrice.ToString))
        Exit Function
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
