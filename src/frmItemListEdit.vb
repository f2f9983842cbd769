''' <summary>
''' 添加或编辑一个消费项目(Item_List),它属于项目类型m_strTypeListNo(类型所属的分店即项目的分店)。
''' 启用"自动编号"时(main_ParamList.m_blnItemAddAutoItemNo)项目编号由系统给出,不可修改。
''' </summary>
Public Class frmItemListEdit
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Item numbers are checked and generated per chain through the type in m_strTypeListNo, not
    ''' through this field.
    ''' </summary>
    Public m_strChainNo As String           '所选分店
    ''' <summary>
    ''' Converted with Val/CLng in every query; the new item's Type_ListNo is set from it on insert.
    ''' </summary>
    Public m_strTypeListNo As String        '项目类型编号Item_Type.List_No
    Public m_strItemType As String          '项目类型名称
    Public m_strListNo As String            '项目流水号,新建为""
    ''' <summary>
    ''' Load resets this to False; it becomes True only after a successful save.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmItemListEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        Call SetFormIcon(Me)
        TextBox1.Text = Trim(m_strItemType)
        ' An empty list number becomes "0" so the CLng calls in Load and in SaveItem's duplicate
        ' check do not fail on an empty string.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        If m_blnNewFlag Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            ' This number is only a preview: SaveItem recalculates it just before saving, so it
            ' reflects the items that exist at that moment.
            If main_ParamList.m_blnItemAddAutoItemNo Then TextBox2.Text = GetNewItemNo()
        Else
            sqlstr = "SELECT * FROM Item_List Where List_No=?"
            mds = GetDateSet(sqlstr, New Object() {CLng(m_strListNo)}, True)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        With mds.Tables(0).Rows(0)
                            TextBox2.Text = Trim(.Item("Item_No").ToString)
                            TextBox3.Text = Trim(.Item("Item_Name").ToString)
                            TextBox4.Text = Trim(.Item("Item_Spell").ToString)
                            TextBox5.Text = Trim(.Item("Item_Unite").ToString)
                            TextBox6.Text = Trim(.Item("Remarks").ToString)
                            TextBox7.Text = Trim(.Item("Item_Price").ToString)
                            TextBox8.Text = Trim(.Item("Item_PriceVIP").ToString)
                            TextBox9.Text = Trim(.Item("Item_CostVal").ToString)
                            TextBox10.Text = Trim(.Item("ReturnVal").ToString)
                            TextBox11.Text = Trim(.Item("ReturnPer").ToString)
                            TextBox12.Text = Trim(.Item("StockLow").ToString)
                            TextBox13.Text = Trim(.Item("StockUp").ToString)
                            ' Flags are stored as numbers, and any value above zero checks the
                            ' box.
                            CheckBox1.Checked = (main_ParamList.StringToLong(.Item("Item_RateFlg").ToString) > 0)
                            CheckBox2.Checked = (main_ParamList.StringToLong(.Item("Item_IntegFlg").ToString) > 0)
                            CheckBox3.Checked = (main_ParamList.StringToLong(.Item("Item_PriceFlg").ToString) > 0)
                            CheckBox4.Checked = (main_ParamList.StringToLong(.Item("StockFlag").ToString) > 0)
                        End With
                    End If
                End If
                mds.Clear()
            End If
        End If
        '自动编号时项目编号不可修改
        TextBox2.Enabled = Not main_ParamList.m_blnItemAddAutoItemNo

        m_blnUpdateFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '本类型所在分店的项目中最大的数字编号加1
    Private Function GetNewItemNo() As String
        Dim i As Long
        Dim lngMax As Long = 0
        ' Alias c is the type given by m_strTypeListNo and b is every type in the same chain, so
        ' the query collects the item numbers of the whole chain, not just this type.
        sqlstr = "Select a.Item_No From Item_List a,Item_Type b,Item_Type c Where a.Type_ListNo=b.List_No And b.Chain_No=c.Chain_No And c.List_No=?"
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strTypeListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    ' Non-numeric numbers are skipped. For example, "0007", "12" and "A01" give a
                    ' maximum of 12, and the function returns "0013".
                    If IsNumeric(mds.Tables(0).Rows(CInt(i)).Item("Item_No").ToString) Then
                        If Val(mds.Tables(0).Rows(CInt(i)).Item("Item_No").ToString) > lngMax Then lngMax = CLng(Val(mds.Tables(0).Rows(CInt(i)).Item("Item_No").ToString))
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' With no numeric numbers the result is "0001"; "0000" pads to four digits, and values
        ' above 9999 simply come out longer.
        Return Format(lngMax + 1, "0000")
    End Function

    '项目名称的拼音首字母
    Private Function GetSpellCode(ByVal p_strText As String) As String
        Dim strReturn As String = ""
        Dim strChar As String
        ' A character that ReturnSM maps (any result other than ERR_RESULT) adds that result.
        ' Otherwise ASCII letters and digits are added in upper case, and every other character is
        ' dropped.
        For Each ch As Char In Trim(p_strText)
            strChar = ReturnSM(ch)
            If strChar <> ERR_RESULT Then
                strReturn = strReturn & strChar
            ElseIf AscW(ch) < 128 And Char.IsLetterOrDigit(ch) Then
                strReturn = strReturn & UCase(ch)
            End If
        Next
        Return strReturn
    End Function

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' The Focused test limits this to the user's typing, so filling TextBox3 in Load does not
        ' overwrite the stored spell code.
        If TextBox3.Focused Then TextBox4.Text = GetSpellCode(TextBox3.Text)
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo Err_Handle

        Dim strItemNo As String
        Dim strName As String
        Dim objValues As List(Of Object)

        SaveItem = False
        strName = Trim(TextBox3.Text)
        ' For a new item under automatic numbering, the displayed number is replaced here, before
        ' the duplicate check runs.
        If m_blnNewFlag And main_ParamList.m_blnItemAddAutoItemNo Then TextBox2.Text = GetNewItemNo()
        strItemNo = Trim(TextBox2.Text)
        If strItemNo = "" Then
            MsgBox("请输入项目编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strName = "" Then
            MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' A spell code the user left blank is derived from the name; one that was typed is kept as
        ' it is.
        If Trim(TextBox4.Text) = "" Then TextBox4.Text = GetSpellCode(strName)

        '同一分店的项目编号不能重复
        sqlstr = "Select a.List_No From Item_List a,Item_Type b,Item_Type c Where a.Type_ListNo=b.List_No And b.Chain_No=c.Chain_No And c.List_No=? And a.Item_No=? And a.List_No<>?"
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strTypeListNo)), strItemNo, CLng(m_strListNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在项目编号 " & strItemNo & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        ' These sixteen values follow the column order shared by both statements up to Remarks,
        ' and check boxes become 1 or 0. Each branch then appends one more value: Type_ListNo for
        ' the insert, or List_No for the update's Where clause.
        objValues = New List(Of Object) From {strItemNo, strName, Trim(TextBox4.Text), Trim(TextBox5.Text), _
            main_ParamList.StringToDouble(TextBox7.Text), main_ParamList.StringToDouble(TextBox8.Text), main_ParamList.StringToDouble(TextBox9.Text), _
            main_ParamList.StringToDouble(TextBox10.Text), main_ParamList.StringToDouble(TextBox11.Text), _
            IIf(CheckBox1.Checked, 1, 0), IIf(CheckBox2.Checked, 1, 0), IIf(CheckBox3.Checked, 1, 0), IIf(CheckBox4.Checked, 1, 0), _
            main_ParamList.StringToDouble(TextBox12.Text), main_ParamList.StringToDouble(TextBox13.Text), Trim(TextBox6.Text)}
        If m_blnNewFlag Then
            sqlstr = "Insert Into Item_List(Item_No,Item_Name,Item_Spell,Item_Unite,Item_Price,Item_PriceVIP,Item_CostVal,ReturnVal,ReturnPer,"
            sqlstr = sqlstr & "Item_RateFlg,Item_IntegFlg,Item_PriceFlg,StockFlag,StockLow,StockUp,Remarks,Type_ListNo) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            objValues.Add(CLng(Val(m_strTypeListNo)))
        Else
            sqlstr = "Update Item_List Set Item_No=?,Item_Name=?,Item_Spell=?,Item_Unite=?,Item_Price=?,Item_PriceVIP=?,Item_CostVal=?,ReturnVal=?,ReturnPer=?,"
            ' Type_ListNo is not in the Set list, so an edit never moves an item to another type.
            sqlstr = sqlstr & "Item_RateFlg=?,Item_IntegFlg=?,Item_PriceFlg=?,StockFlag=?,StockLow=?,StockUp=?,Remarks=? Where List_No=?"
            objValues.Add(CLng(m_strListNo))
        End If
        SaveItem = RunCommSql(sqlstr, objValues.ToArray(), True, False)
        If SaveItem Then
            If m_blnNewFlag Then
                Call WriteUsedInform(False, "添加项目信息=>编号:" & strItemNo & ",名称:" & strName)
            Else
                Call WriteUsedInform(False, "修改项目信息=>编号:" & strItemNo & ",名称:" & strName)
            End If
        End If
        Exit Function
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        ' SaveItem remains False, so Button1 keeps the form open.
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
