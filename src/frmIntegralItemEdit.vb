''' <summary>
''' Adds or edits one points-redemption item: its name, required points, room type, check days,
''' remarks and owning chain, stored in VIP_Ingegral_Item. The caller sets the public fields before
''' showing the form. Load fills the chain list from Chain_Infor, preselects the caller's chain and
''' fills the inputs. Each chain change reloads the room-type list for that chain. Saving, by
''' Button1 or F1, validates the input, rejects a name already used in the same chain, then inserts
''' or updates the row. It sets m_blnUpdateFlag only on success, and Escape or Button2 closes
''' without saving.
''' </summary>
Public Class frmIntegralItemEdit
    ''' <summary>
    ''' When True, Load blanks the inputs and SaveItem inserts a row; otherwise the m_str* fields
    ''' prefill the inputs and SaveItem updates the row whose List_No is m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_strItemName As String
    Public m_strItemValue As String
    Public m_strListNo As String
    Public m_strRemarks As String
    Public m_strRoomType As String
    Public m_intCheckDays As Integer
    ''' <summary>
    ''' Chain number to preselect in ComboBox1; if it is empty or matches no chain, "&lt;所有&gt;"
    ''' stays selected and the item is saved with an empty chain number.
    ''' </summary>
    Public m_strChainNo As String
    ''' <summary>
    ''' Load resets this to False and only a successful save sets it True, so the caller can read it
    ''' after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmIntegralItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmIntegralItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any load error is cleared and the rest of Load is skipped, so the form may open only
        ' partly filled.
        On Error GoTo L0
        Dim i As Long
        Dim strText As String

        Call SetFormIcon(Me)

        '分店下拉列表
        ComboBox1.Items.Add("<所有>")
        sqlstr = "Select Chain_No,Chain_Name From Chain_Infor Order By Chain_No"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    strText = Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_No").ToString) & "|" & Trim(mds.Tables(0).Rows(CInt(i)).Item("Chain_Name").ToString)
                    ComboBox1.Items.Add(strText)
                    ' The "|" is appended so that only a whole chain number at the start matches:
                    ' "1" matches "1|Main" but not "10|East". Setting SelectedIndex raises
                    ' SelectedIndexChanged, which loads that chain's room types.
                    If Trim(m_strChainNo) <> "" And InStr(strText, Trim(m_strChainNo) & "|") = 1 Then ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                Next
            End If
            mds.Clear()
        End If
        ' Index -1 means no chain matched; moving to index 0 also raises the change event, which
        ' loads every chain's room types.
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 0

        If m_blnNewFlag Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = "1"
            TextBox4.Text = ""
            ' Only the Text is set, so a stored room type that is absent from the list is still
            ' shown and saved.
            ComboBox2.Text = ""
        Else
            TextBox1.Text = Trim(m_strItemName)
            TextBox2.Text = Trim(m_strItemValue)
            TextBox3.Text = Trim(m_intCheckDays.ToString)
            TextBox4.Text = Trim(m_strRemarks)
            ComboBox2.Text = Trim(m_strRoomType)
        End If

        m_blnUpdateFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '取所选分店编号,"<所有>"返回""
    Private Function GetSelChainNo() As String
        Dim ID As Integer
        ' For "003|East", InStr gives 4 and Mid returns "003"; for "<所有>", InStr gives 0 and the
        ' result is "".
        ID = InStr(ComboBox1.Text, "|")
        If ID <= 0 Then Return ""
        Return Trim(Mid(ComboBox1.Text, 1, ID - 1))
    End Function

    '所选分店的房型
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo L0
        Dim i As Long
        Dim strChainNo As String
        Dim mds As DataSet

        ComboBox2.Items.Clear()
        strChainNo = GetSelChainNo()
        If strChainNo = "" Then
            sqlstr = "Select Distinct Type_Name From QUAVOTIX_Room_Type Order By Type_Name"
            mds = GetDateSet(sqlstr, True)
        Else
            sqlstr = "Select Distinct Type_Name From QUAVOTIX_Room_Type Where Chain_No=? Order By Type_Name"
            mds = GetDateSet(sqlstr, New Object() {strChainNo}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("Type_Name")) Then
                        ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(CInt(i)).Item("Type_Name").ToString))
                    End If
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo Err_Handle

        Dim strName As String
        Dim strChainNo As String
        Dim dblValue As Double
        Dim lngDays As Long

        SaveItem = False
        strName = Trim(TextBox1.Text)
        strChainNo = GetSelChainNo()
        dblValue = main_ParamList.StringToDouble(TextBox2.Text)
        lngDays = main_ParamList.StringToLong(TextBox3.Text)

        If strName = "" Then
            MsgBox("请输入兑换项目名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If dblValue <= 0 Then
            MsgBox("请输入兑换所需的积分！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' A new item has no list number; "0" keeps the CLng below from failing on an empty string,
        ' and the List_No<>? test then leaves out only a row numbered 0.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        '同一分店的兑换项目名称不能重复
        sqlstr = "Select List_No From VIP_Ingegral_Item Where InteItemName=? And Chain_No=? And List_No<>?"
        ' Excluding the item's own List_No lets an edit keep its name unchanged. With "<所有>"
        ' selected, the chain value is "", so the check compares against other items saved with an
        ' empty chain.
        mds = GetDateSet(sqlstr, New Object() {strName, strChainNo, CLng(m_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在兑换项目 " & strName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        If m_blnNewFlag Then
            sqlstr = "Insert Into VIP_Ingegral_Item(InteItemName,InteItemValue,RoomType,CheckDays,Remarks,Chain_No) Values(?,?,?,?,?,?)"
            ' Only a successful write is logged, and the return value decides whether Button1
            ' closes the form.
            SaveItem = RunCommSql(sqlstr, New Object() {strName, dblValue, Trim(ComboBox2.Text), lngDays, Trim(TextBox4.Text), strChainNo}, True, False)
            If SaveItem Then Call WriteUsedInform(False, "添加积分兑换项目:" & strName)
        Else
            sqlstr = "Update VIP_Ingegral_Item Set InteItemName=?,InteItemValue=?,RoomType=?,CheckDays=?,Remarks=?,Chain_No=? Where List_No=?"
            ' Takes the same six values in the same order as the insert, with List_No appended for
            ' the Where clause.
            SaveItem = RunCommSql(sqlstr, New Object() {strName, dblValue, Trim(ComboBox2.Text), lngDays, Trim(TextBox4.Text), strChainNo, CLng(m_strListNo)}, True, False)
            If SaveItem Then Call WriteUsedInform(False, "修改积分兑换项目:" & strName)
        End If
        Exit Function
Err_Handle:
        ' SaveItem stays False after an error, so the form stays open with the user's input
        ' intact.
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
