''' <summary>
''' Adds or edits one Chain_Infor branch. The caller sets the public fields from the list row,
''' shows the dialog and reloads when m_blnUpdateFlag is True.
''' </summary>
Public Class frmChainEdit

    Public m_blnUpdateFlag As Boolean         '是否需要更新标记
    Public m_blnNewFlag As Boolean            '新增（false 修改）
    Public m_strChainNo As String             '分店号
    Public m_strChainName As String           '分店名称
    Public m_strChainType As String           '所属级别
    Public m_strTypeName As String            '分店类型
    Public m_strAreaNo As String              '销售区域编号
    Public m_blnStockFlag As Boolean          '库存管理
    Public m_blnCustomFlg As Boolean          '客户管理
    Public m_blnWebEnabled As Boolean         '网络传输

    ''' <summary>
    ''' Copies the caller's fields into the controls and fills both lists. It then clears
    ''' m_blnUpdateFlag, so the caller sees True only after a save in this session succeeds.
    ''' </summary>
    Private Sub frmChainEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call mdlPublic.SetFormIcon(Me)

        TextBox1.Text = Trim(m_strChainNo)
        TextBox2.Text = Trim(m_strChainName)
        TextBox3.Text = Trim(m_strTypeName)
        CheckBox1.Checked = m_blnStockFlag
        CheckBox2.Checked = m_blnCustomFlg
        CheckBox3.Checked = m_blnWebEnabled
        ' The branch number is the key other tables hold, so it is entered only for a new branch.
        TextBox1.Enabled = m_blnNewFlag

        Call InitBasic()                   '初始化
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' The form closes only when SaveItem returns True. A failed check or save keeps it open with
    ''' the entered values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '快捷键
    Private Sub frmChainEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 saves through the same handler as the button, and only while Button1 is enabled.
        ' Escape closes without saving.
        If e.KeyCode = Keys.F1 Then '保存
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then '退出
            Call Button2_Click(sender, e)
        End If
    End Sub

    '初始化: 所属级别 from Pmbasic_Inform, areas as "No|Name"; both lists start with an empty entry
    Private Sub InitBasic()
        ' On any error the rest is skipped and the error cleared, so either list may be left
        ' partly filled with no selection set.
        On Error GoTo err_
        Dim i As Long, j As Long
        Dim mType As String
        Dim mItemNo As String

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("")

        ' IdTemp 1 rows come from Pmbasic_Inform and IdTemp 2 rows from Area_Infor. Ordering by
        ' IdTemp first lists every level before any area, and the Basic_Type column tells the loop
        ' which list each row goes to.
        sqlstr = "Select 1 As IdTemp,Basic_Type,Item_Value As ItemText,'' As ItemNo From Pmbasic_Inform Where Basic_Type='所属级别' Union"
        sqlstr = sqlstr & " Select 2 As IdTemp,'销售区域' As Basic_Type,Area_Name As ItemText,Area_No As ItemNo From Area_Infor"
        sqlstr = sqlstr & " Order By IdTemp,ItemNo,ItemText"
        mds = GetDateSet(sqlstr, True)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count - 1
                For j = 0 To i
                    If Not (IsDBNull(mds.Tables(0).Rows(j)("Basic_Type"))) Then
                        mType = Trim(mds.Tables(0).Rows(j)("Basic_Type"))
                    Else
                        mType = ""
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(j)("ItemText"))) Then
                        mItemNo = Trim(mds.Tables(0).Rows(j)("ItemText").ToString)
                    Else
                        mItemNo = ""
                    End If
                    ' Rows of any other type are ignored. An area with Area_No "01" and Area_Name
                    ' "East" is added as "01|East", the form that SaveItem splits on the first
                    ' "|".
                    Select Case mType
                        Case "所属级别"
                            ComboBox1.Items.Add(mItemNo)
                        Case "销售区域"
                            ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(j)("ItemNo").ToString) & "|" & mItemNo)
                    End Select
                Next
            End If
            mds.Clear()
        End If

        ' A level no longer in the list is kept, so saving does not drop it.
        If Not ComboBox1.Items.Contains(Trim(m_strChainType)) Then
            ComboBox1.Items.Add(Trim(m_strChainType))
        End If
        ComboBox1.Text = Trim(m_strChainType)
        ' The search starts at 1, so the blank first entry stays selected when no area matches.
        ' The prefix includes the separator, so area "01" does not match "010|West".
        ComboBox2.SelectedIndex = 0
        For j = 1 To ComboBox2.Items.Count - 1
            If ComboBox2.Items(j).ToString.StartsWith(Trim(m_strAreaNo) & "|") Then
                ComboBox2.SelectedIndex = j
                Exit For
            End If
        Next
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo err_
        SaveItem = False

        Dim intIndex As Integer
        Dim strChainNo As String                '分店号
        Dim strAreaNo As String                 '销售区域
        Dim intStock As Integer, intCustom As Integer, intWeb As Integer

        strChainNo = Trim(TextBox1.Text)
        strAreaNo = Trim(ComboBox2.Text)
        ' Only the part before the first "|" is saved. For "01|East", InStr gives 3 and Mid(...,
        ' 1, 2) gives "01". The blank entry has no "|" and saves an empty area number.
        intIndex = InStr(strAreaNo, "|")
        If intIndex > 0 Then
            strAreaNo = Mid(strAreaNo, 1, intIndex - 1)
        Else
            strAreaNo = ""
        End If

        ' Both checks show a message and leave SaveItem False, so the dialog stays open.
        If strChainNo = "" Then
            MsgBox("请输入分店编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入分店名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' The three check boxes are stored as 1 or 0.
        intStock = IIf(CheckBox1.Checked, 1, 0)
        intCustom = IIf(CheckBox2.Checked, 1, 0)
        intWeb = IIf(CheckBox3.Checked, 1, 0)

        If m_blnNewFlag Then
            ' A number that already exists is reported here before any insert is attempted.
            sqlstr = "Select Chain_No From Chain_Infor Where Chain_No=?"
            mds = GetDateSet(sqlstr, New Object() {strChainNo}, True)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在分店编号 " & strChainNo & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            ' The Not Exists guard repeats the check inside the statement itself.
            sqlstr = "If Not Exists(Select Chain_No From Chain_Infor Where Chain_No=?)"
            sqlstr = sqlstr & " Insert Into Chain_Infor(Chain_No,Chain_Name,Chain_Type,Type_Name,Area_No,StockFlag,CustomFlg,Web_Enabled) Values(?,?,?,?,?,?,?,?)"
            ' The number is passed twice: once for the Not Exists check and once as the first
            ' inserted value. This makes the nine values match the nine placeholders in order. The
            ' result of RunCommSql becomes the return value.
            SaveItem = RunCommSql(sqlstr, New Object() {strChainNo, strChainNo, Trim(TextBox2.Text), Trim(ComboBox1.Text), Trim(TextBox3.Text), _
                    strAreaNo, intStock, intCustom, intWeb}, True, False)
            ' The usage log is written only when the command reports success.
            If SaveItem Then Call WriteUsedInform(False, "添加分店信息:分店号:" & strChainNo)
        Else
            ' The row is found by its branch number, which cannot change here because TextBox1 is
            ' disabled when editing.
            sqlstr = "Update Chain_Infor Set Chain_Name=?,Chain_Type=?,Type_Name=?,Area_No=?,StockFlag=?,CustomFlg=?,Web_Enabled=?"
            sqlstr = sqlstr & " Where Chain_No=?"
            SaveItem = RunCommSql(sqlstr, New Object() {Trim(TextBox2.Text), Trim(ComboBox1.Text), Trim(TextBox3.Text), _
                    strAreaNo, intStock, intCustom, intWeb, strChainNo}, True, False)
            If SaveItem Then Call WriteUsedInform(False, "修改分店信息:分店号:" & strChainNo)
        End If
        Exit Function
err_:
        ' An error raised anywhere above is shown in a message box and cleared. The function then
        ' returns whatever value SaveItem held at that point.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

End Class
