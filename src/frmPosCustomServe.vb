Option Strict Off
Option Explicit On
''' <summary>
''' 客户维护管理: 营业客户的维护记录(Pos_Custom_MPList)。以客户编号创建时只列该客户的记录
''' (菜单以""创建, 列出所有客户); 客户框可输入编号或名称。添加、编辑通过frmPosCustomServeEdit。
''' 行的Tag保存记录的List_No, 合计行的Tag为"0"。
''' </summary>
Public Class frmPosCustomServe
    ''' <summary>
    ''' A trimmed copy of the constructor argument. It only seeds the customer box on load. After
    ''' that the box's current text is the filter, so the user can widen or change it.
    ''' </summary>
    Private m_strCustomNo As String     '创建时指定的客户编号

    ''' <summary>
    ''' The form is always created with a customer number. Passing "" leaves the customer filter
    ''' empty, so every customer's records in the chain are listed.
    ''' </summary>
    Public Sub New(ByVal p_strCustomNo As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        m_strCustomNo = Trim(p_strCustomNo)
    End Sub

    Private Sub frmPosCustomServe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button8_Click(sender, e)
        End If
    End Sub

    Private Sub frmPosCustomServe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        ' The chain combo only displays the selected chain and is disabled. The query always
        ' filters on m_strSelChainNo.
        ComboBox3.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
        ComboBox3.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox3.Enabled = False

        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("未处理")
        ComboBox2.Items.Add("已处理")
        ComboBox2.Text = "<所有>"

        TextBox1.Text = m_strCustomNo
        ' The 30-day range is only a default. CheckBox1 starts unchecked, so no date filter
        ' applies until the user ticks it.
        DateTimePicker1.Value = Today.AddDays(-30)
        DateTimePicker2.Value = Today
        CheckBox1.Checked = False
        ' Loading is deferred to the timer so the form is shown before the database is queried.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the group boxes and the list sized to the form on every resize.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmPosCustomServe_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the loading below runs only once.
        Timer1.Enabled = False

        ' Adding and editing both need the "men_bar120" right. ListView1_DoubleClick checks
        ' Button3.Enabled, so double-click editing follows the same right.
        Button2.Enabled = GetUserLimits("men_bar120")
        Button3.Enabled = GetUserLimits("men_bar120")

        ' InitBasic runs first so the type filter already holds "<所有>" when RefreshServiceList
        ' reads it.
        Call InitBasic()
        Call RefreshServiceList()
    End Sub

    '初始化维护类型
    Private Sub InitBasic()
        ' Fills the type filter with "<所有>" followed by the chain's 维护类型 values, matched on
        ' Item_Temp against the selected chain number. Null values are skipped. An error leaves
        ' whatever was already added.
        Dim l_lngCount As Long, i As Long

        On Error GoTo Errorhandle
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Text = "<所有>"
        sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='维护类型' And Item_Temp=? Order By Item_Value"
        mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Value").ToString))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Errorhandle:
        Err.Clear()
    End Sub

    '刷新维护记录
    Private Sub RefreshServiceList()
        ' Rebuilds the list from the current filters, keeps the position of the previous
        ' selection, and appends a total row with the record count. Errors close the wait box and
        ' are swallowed silently.
        Dim l_litem As ListViewItem
        Dim l_lngCount As Long, i As Long
        Dim l_intSelIndex As Integer
        Dim l_strC As String
        Dim l_objValues As New List(Of Object)

        On Error GoTo Errorhandle

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        l_intSelIndex = 0
        ' The selection is remembered by position, not by record. After a reload the same row
        ' index is selected even if a different record now sits there.
        If ListView1.SelectedItems.Count > 0 Then l_intSelIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        sqlstr = "Select a.*,b.Custom_No,b.Custom_Name From Pos_Custom_MPList a,Pos_Custom_Infor b Where a.Custom_ListNo=b.List_No"
        sqlstr = sqlstr & " And a.Chain_No=?"
        ' Each value is appended in the same order as its placeholder is added to sqlstr, so
        ' l_objValues must stay in step with the SQL text.
        l_objValues.Add(Trim(main_ParamList.m_strSelChainNo))
        l_strC = Trim(TextBox1.Text)
        If l_strC <> "" Then
            ' The box matches either an exact customer number or any name containing the text. For
            ' example, "A01" adds the parameters "A01" and "%A01%".
            sqlstr = sqlstr & " And (b.Custom_No=? Or b.Custom_Name Like ?)"
            l_objValues.Add(l_strC)
            l_objValues.Add("%" & l_strC & "%")
        End If
        l_strC = Trim(ComboBox1.Text)
        ' An empty box or "<所有>" adds no type filter. The state filter below works the same way.
        If l_strC <> "" And l_strC <> "<所有>" Then
            sqlstr = sqlstr & " And a.MP_Type=?"
            l_objValues.Add(l_strC)
        End If
        l_strC = Trim(ComboBox2.Text)
        If l_strC <> "" And l_strC <> "<所有>" Then
            sqlstr = sqlstr & " And a.MP_State=?"
            l_objValues.Add(l_strC)
        End If
        If CheckBox1.Checked = True Then
            sqlstr = sqlstr & " And a.MP_Time>=? And a.MP_Time<=?"
            l_objValues.Add(DateTimePicker1.Value.Date)
            ' The end bound is the end date plus 23.9999 hours, about 23:59:59.64, so records
            ' through almost all of the last day are included.
            l_objValues.Add(DateTimePicker2.Value.Date.AddHours(23.9999))
        End If
        sqlstr = sqlstr & " Order By a.MP_Time DESC"

        mds = GetDateSet(sqlstr, l_objValues.ToArray(), True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngCount = mds.Tables(0).Rows.Count
                If l_lngCount > 0 Then
                    l_lngCount = l_lngCount - 1
                    For i = 0 To l_lngCount
                        With mds.Tables(0).Rows(i)
                            l_litem = New ListViewItem
                            l_litem.Text = GetTimeText(.Item("Trade_Time"))
                            l_litem.SubItems.Add(Trim(.Item("Trade_User").ToString))
                            l_litem.SubItems.Add(Trim(.Item("Custom_No").ToString) & "|" & Trim(.Item("Custom_Name").ToString))
                            l_litem.SubItems.Add(Trim(.Item("MP_Name").ToString))
                            l_litem.SubItems.Add(GetTimeText(.Item("MP_Time")))
                            l_litem.SubItems.Add(Trim(.Item("MP_Type").ToString))
                            l_litem.SubItems.Add(Trim(.Item("MP_State").ToString))
                            l_litem.SubItems.Add(Trim(.Item("MP_Remarks").ToString))
                            l_litem.SubItems.Add(GetTimeText(.Item("DoWith_Time")))
                            l_litem.SubItems.Add(Trim(.Item("DoWith_User").ToString))
                            l_litem.SubItems.Add(Trim(.Item("DoWith_Result").ToString))
                            l_litem.Tag = Trim(.Item("List_No").ToString)
                            ' Unprocessed records are shown in blue.
                            If Trim(.Item("MP_State").ToString) = "未处理" Then l_litem.ForeColor = Color.Blue
                        End With
                        ListView1.Items.Add(l_litem)
                    Next

                    ' The total row carries only the record count, placed under the customer
                    ' column. Its Tag "0" makes Button3_Click ignore it.
                    l_litem = New ListViewItem
                    l_litem.Text = "合计:"
                    l_litem.SubItems.Add(" ")
                    l_litem.SubItems.Add("记录数:" + Trim((l_lngCount + 1).ToString))
                    l_litem.Tag = "0"
                    ListView1.Items.Add(l_litem)
                End If
            End If
            mds.Clear()
        End If

        ' The remembered index is reselected only if it still exists. If the list shrank below it,
        ' nothing is selected.
        If ListView1.Items.Count > l_intSelIndex Then
            ListView1.Items(l_intSelIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
Errorhandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A DBNull gives one space. A non-date value makes CDate raise into the caller's handler.
    ''' </summary>
    Private Function GetTimeText(ByVal p_objValue As Object) As String
        If IsDBNull(p_objValue) Then
            GetTimeText = " "
        Else
            GetTimeText = CDate(p_objValue).ToString("yyyy-MM-dd HH:mm")
        End If
    End Function

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the customer box runs the same query as the search button.
            Call RefreshServiceList()
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button3.Enabled = True Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    '查询
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshServiceList()
    End Sub

    '添加维护: 客户框中的编号作为默认客户
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Whatever is in the customer box is passed as the default number. frmPosCustomServeEdit
        ' looks it up as an exact Custom_No, so a typed name or partial text leaves no customer
        ' chosen.
        Dim NewForm As New frmPosCustomServeEdit

        NewForm.m_blnNewFlag = True
        NewForm.m_strDefCustomNo = Trim(TextBox1.Text)
        NewForm.m_strListNo = "0"
        NewForm.ShowDialog()
        ' The list reloads only when the edit form reports a successful save.
        If NewForm.m_blnUpdateFlag = True Then
            Call RefreshServiceList()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    '编辑维护
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Edits the selected record through its List_No Tag. Selecting the total row (Tag "0")
        ' exits without a message.
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要编辑的维护记录！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(CStr(ListView1.SelectedItems(0).Tag)) = "0" Then Exit Sub

        Dim NewForm As New frmPosCustomServeEdit

        NewForm.m_blnNewFlag = False
        NewForm.m_strDefCustomNo = ""
        NewForm.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        NewForm.ShowDialog()
        If NewForm.m_blnUpdateFlag = True Then
            Call RefreshServiceList()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    '打印
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim NewForm As New frmListViewPrintSet

        NewForm.m_objListView = ListView1
        NewForm.m_strReportTitle = "客户维护信息"
        ' The subtitle names the chain shown in ComboBox3 and the print time.
        NewForm.m_strReportSubTitle = "分店:" & Trim(ComboBox3.Text) & ", 打印时间:" + CStr(Now)
        NewForm.m_blnPageVerTypeFlg = True
        NewForm.ShowDialog()
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub
End Class
