''' <summary>
''' 编辑微信商城项目(WX_Item_List):编号、名称、单位、价格、启用与备注.系统参数"微信商城消费项目启用自动编号"
''' (main_ParamList.m_blnItemAddAutoItemNo)打开时编号由系统生成且不可修改.
''' </summary>
Public Class frmCGSItemListEdit
    ''' <summary>
    ''' The caller sets this before ShowDialog. True means insert a new row; False means update the
    ''' row named by m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' List_No key as text. It is empty for a new item, which Val turns into 0 in the queries.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Set True only after a successful save. Callers read it after ShowDialog to decide whether to
    ''' reload their list.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmCGSItemListEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 saves and Escape closes without saving.
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmCGSItemListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        Call SetFormIcon(Me)
        m_blnUpdateFlag = False

        ' With auto numbering on, the number box is disabled. New items start enabled with a price
        ' of 0.
        TextBox1.Enabled = Not main_ParamList.m_blnItemAddAutoItemNo
        CheckBox1.Checked = True
        If m_blnNewFlag Then
            TextBox4.Text = "0"
            If main_ParamList.m_blnItemAddAutoItemNo Then TextBox1.Text = GetNewItemNo()
            ' New items stop here; the row lookup below applies to edits only.
            Exit Sub
        End If

        ' Columns that are null keep the defaults set above. For example, a null EnabledFlag
        ' leaves the box checked.
        mds = GetDateSet("Select * From WX_Item_List Where List_No=?", New Object() {CInt(Val(m_strListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        If Not IsDBNull(.Item("Item_No")) Then TextBox1.Text = Trim(.Item("Item_No").ToString)
                        If Not IsDBNull(.Item("Item_Name")) Then TextBox2.Text = Trim(.Item("Item_Name").ToString)
                        If Not IsDBNull(.Item("Item_Unite")) Then TextBox3.Text = Trim(.Item("Item_Unite").ToString)
                        If Not IsDBNull(.Item("Item_Price")) Then TextBox4.Text = Trim(.Item("Item_Price").ToString)
                        If Not IsDBNull(.Item("Remarks")) Then TextBox5.Text = Trim(.Item("Remarks").ToString)
                        If Not IsDBNull(.Item("EnabledFlag")) Then CheckBox1.Checked = (.Item("EnabledFlag") > 0)
                    End With
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Err_Handle:
        ' A load error is cleared, leaving the fields filled as far as they got.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 自动编号:现有编号中最大的数值加1,四位数字,如0001.
    ''' </summary>
    Private Function GetNewItemNo() As String
        ' If an error occurs before the final assignment, the "0001" set below is returned.
        On Error GoTo Err_Handle
        Dim lngMax As Long = 0
        Dim lngRow As Long

        GetNewItemNo = "0001"
        mds = GetDateSet("Select Item_No From WX_Item_List", True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For lngRow = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Item_No")) Then
                        ' Val reads leading digits only, so "0012" counts as 12 and "A12" as 0.
                        If Val(mds.Tables(0).Rows(lngRow).Item("Item_No").ToString) > lngMax Then
                            lngMax = Val(mds.Tables(0).Rows(lngRow).Item("Item_No").ToString)
                        End If
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' The largest value plus one is padded to four digits, e.g. a maximum of 41 gives "0042".
        ' An empty table gives "0001", and 9999 gives "10000" because the format only pads.
        GetNewItemNo = Format(lngMax + 1, "0000")
        Exit Function
Err_Handle:
        Err.Clear()
    End Function

    Private Function SaveItem() As Boolean
        ' Validation, a duplicate check, then an insert or update. The result is True only when
        ' RunCommSql succeeds; any failure leaves it False.
        On Error GoTo Err_Handle

        SaveItem = False
        If m_blnNewFlag And main_ParamList.m_blnItemAddAutoItemNo Then
            ' For new items the number is generated again at save time, so it reflects the rows
            ' present when saving rather than when the form opened.
            TextBox1.Text = GetNewItemNo()
        End If
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入项目编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' A price that passes IsNumeric is converted with CDbl when the parameters are built.
        If Not IsNumeric(Trim(TextBox4.Text)) Then
            MsgBox("项目价格必须为数字！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        '检查编号是否已经存在
        mds = GetDateSet("Select List_No From WX_Item_List Where Item_No=? And List_No<>?", New Object() {Trim(TextBox1.Text), CInt(Val(m_strListNo))}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在编号为 " & Trim(TextBox1.Text) & " 的项目！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        ' The value order matches the placeholders of both statements. The seventh value is
        ' List_No for the Update's Where clause.
        Dim objValues() As Object = New Object() {Trim(TextBox1.Text), Trim(TextBox2.Text), Trim(TextBox3.Text), CDbl(Trim(TextBox4.Text)), IIf(CheckBox1.Checked, 1, 0), Trim(TextBox5.Text), CInt(Val(m_strListNo))}
        If m_blnNewFlag Then
            sqlstr = "Insert Into WX_Item_List(Item_No,Item_Name,Item_Unite,Item_Price,EnabledFlag,Remarks) Values(?,?,?,?,?,?)"
            ' ReDim Preserve keeps indexes 0 to 5, dropping List_No so the Insert receives exactly
            ' six values.
            ReDim Preserve objValues(5)
        Else
            sqlstr = "Update WX_Item_List Set Item_No=?,Item_Name=?,Item_Unite=?,Item_Price=?,EnabledFlag=?,Remarks=? Where List_No=?"
        End If
        If RunCommSql(sqlstr, objValues, True, False) Then
            Call WriteUsedInform(False, IIf(m_blnNewFlag, "添加", "修改") & "微信项目=>编号:" & Trim(TextBox1.Text) & ",名称:" & Trim(TextBox2.Text))
            SaveItem = True
        End If
        Exit Function
Err_Handle:
        ' The error text is shown and SaveItem stays False, so the dialog remains open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The dialog closes only after a successful save. Failed validation leaves it open for
        ' correction.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
