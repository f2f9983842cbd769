' A dialog that creates or edits one commission-rate row in Commiss_Type, keyed by branch number
' and member type. The caller fills the public fields before showing the form. Load copies the
' rates into the text boxes, and InitBasic fills both combo boxes from a single union query.
' Saving runs SaveItem, which validates the input, checks for a duplicate key, then inserts or
' updates the row and writes a usage log. Only a successful save sets m_blnUpdateFlag and closes
' the form, so the caller should read that flag after the dialog returns.
Imports System.Windows.Forms

Public Class frmCommissSetEdit

    ''' <summary>
    ''' Reset to False on load and set True only after SaveItem succeeds, so closing without saving
    ''' reports no change.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean         '是否需要更新标记
    ''' <summary>
    ''' True sends SaveItem down the insert path; False updates the row found by m_strChainNo and
    ''' m_strVIPType.
    ''' </summary>
    Public m_blnNewFlag As Boolean            '新增（false-false 修改）
    ''' <summary>
    ''' Together with m_strVIPType this is the row's stored key, used in the Update's Where clause,
    ''' so it must match the database values exactly.
    ''' </summary>
    Public m_strChainNo As String             '分店号
    Public m_strChainName As String           '分店名称
    Public m_strVIPType As String             '会员类型
    ''' <summary>
    ''' The rates arrive as text and are shown unchanged; SaveItem turns the edited text back into
    ''' numbers with Val.
    ''' </summary>
    Public m_strSaleVal As String             '销售员比例
    Public m_strUserVal As String             '消费点提成比例
    Public m_strRemarks As String             '备注说明
    Public m_strCardVal As String             '售卡提成
    Public m_strSitedVal As String            '住店提成

    Private Sub frmCommissSetEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call mdlPublic.SetFormIcon(Me)

        TextBox1.Text = m_strSaleVal
        TextBox2.Text = m_strUserVal
        TextBox3.Text = m_strRemarks
        TextBox5.Text = m_strCardVal
        TextBox7.Text = m_strSitedVal

        Call InitBasic()                   '初始化
        ' Cleared after initialization so that only a save later in this dialog can set it.
        m_blnUpdateFlag = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' When validation fails or a duplicate is found, the form stays open and keeps what the
        ' user typed.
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
        ' A form-level KeyDown sees keys typed into child controls only when the form's KeyPreview
        ' is on.
        If e.KeyCode = Keys.F1 Then '保存
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If

        ElseIf e.KeyCode = Keys.Escape Then '退出
            Call Button2_Click(sender, e)

        End If
    End Sub

    'SQL 字符串中的单引号转义
    Private Function SqlQuote(ByVal s As String) As String
        ' Doubling each quote keeps the value inside a SQL string literal, for example a'b becomes
        ' a''b.
        Return Replace(s, "'", "''")
    End Function

    '初始化
    Private Sub InitBasic()

        ' Any error jumps to err_, which clears it silently, so the combo boxes may be left partly
        ' filled.
        On Error GoTo err_
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' A current member type is added first and left out of the query, so it appears once, at
        ' the top of the list.
        If Trim(m_strVIPType) = "" Then
            '会员类型
            sqlstr = "Select 1 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Union"
        Else
            ComboBox2.Items.Add(Trim(m_strVIPType))
            sqlstr = "Select 1 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Where Type_Name<>'" & SqlQuote(Trim(m_strVIPType)) & "' Union"
        End If

        If Trim(m_strChainNo) = "" Then
            '分店名称
            sqlstr = sqlstr & " Select 2 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        Else
            ComboBox1.Items.Add(Trim(m_strChainNo) & "|" & Trim(m_strChainName))
            sqlstr = sqlstr & " Select 2 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor Where Chain_No<>'" & SqlQuote(Trim(m_strChainNo)) & "'"
        End If
        ' The two selects are joined by Union, and the Basic_Type literal tags each row so the
        ' loop below knows which combo box it belongs to.
        mds = GetDateSet(sqlstr, True)
        Dim mType As String
        Dim mItemNo As String
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim i As Long = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' i becomes the last row index, so the loop runs j from 0 to the row count
                    ' minus one.
                    i = i - 1
                    Dim j As Long = 0
                    While j <= i
                        If Not (IsDBNull(mds.Tables(0).Rows(j)("Basic_Type"))) Then
                            mType = Trim(mds.Tables(0).Rows(j)("Basic_Type"))
                        Else
                            mType = ""
                        End If
                        Select Case mType
                            Case "分店名称"
                                ' Branch items are built as "number|name", for example number 01
                                ' with name East gives "01|East". SaveItem splits on that bar, and
                                ' a null number gives "|East", which SaveItem rejects.
                                If Not (IsDBNull(mds.Tables(0).Rows(j)("ItemNo"))) Then
                                    mItemNo = Trim(mds.Tables(0).Rows(j)("ItemNo").ToString)
                                Else
                                    mItemNo = ""
                                End If
                                If Not (IsDBNull(mds.Tables(0).Rows(j)("ItemText"))) Then
                                    mItemNo = mItemNo & "|" & Trim(mds.Tables(0).Rows(j)("ItemText").ToString)
                                Else
                                    mItemNo = mItemNo & "|"
                                End If
                                ComboBox1.Items.Add(mItemNo)
                            Case "会员类型"
                                ' Rows with a null type name are skipped.
                                If Not (IsDBNull(mds.Tables(0).Rows(j)("ItemText"))) Then
                                    ComboBox2.Items.Add(mds.Tables(0).Rows(j)("ItemText").ToString)
                                End If

                        End Select
                        j = j + 1
                    End While

                End If
            End If
            mds.Clear()
        End If

        ' This text matches the item added first, so the current values show as selected.
        If Trim(m_strVIPType) <> "" Then
            ComboBox2.Text = m_strVIPType
        End If
        If Trim(m_strChainNo) <> "" Then
            ComboBox1.Text = Trim(m_strChainNo) & "|" & Trim(m_strChainName)
        End If

        Exit Sub
err_:
        Err.Clear()

    End Sub

    Private Function SaveItem() As Boolean

        On Error GoTo err_
        ' Stays False on every early exit and on error; only the RunCommSql result can make it
        ' True.
        SaveItem = False

        Dim blnFlag As Boolean
        Dim intIndex As Integer
        Dim strChainNo As String                '分店号
        Dim strChainName As String              '分店名称
        Dim strTypeNAme As String               '会员类型
        Dim dblSaleVal As Double                '销售员比例
        Dim dblUserVal As Double                '消费点提成比例
        Dim strRemarks As String                '备注说明
        Dim dblCardVal As Double                '售卡提成
        Dim dblSitedVal As Double               '住店提成
        Dim mStr1 As String

        Dim ss As String = Trim(Me.ComboBox1.Text)
        ' The split is at the first bar, so "01|East" gives number 01 and name East. Text with no
        ' bar leaves both empty, and the check below rejects it.
        intIndex = InStr(ss, "|")
        If intIndex > 0 Then
            strChainNo = Mid(ss, 1, intIndex - 1)
            ss = Mid(ss, intIndex + 1)
        Else
            strChainNo = ""
            ss = ""
        End If
        strChainName = ss

        strTypeNAme = Trim(ComboBox2.Text)

        If Trim(strChainNo) = "" Then
            MsgBox("请输选择分店编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If Trim(strTypeNAme) = "" Then
            MsgBox("请输选择会员类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' Val reads the leading numeric part and gives 0 for text that is not a number, for
        ' example "5.5%" becomes 5.5.
        dblSaleVal = Val(TextBox1.Text)
        dblUserVal = Val(TextBox2.Text)
        strRemarks = Trim(TextBox3.Text)

        dblCardVal = Val(TextBox5.Text)
        dblSitedVal = Val(TextBox7.Text)

        '新建
        If m_blnNewFlag Then
            ' Before inserting, an existing row with the same branch and type stops the save with
            ' a message.
            sqlstr = "Select List_No From Commiss_Type Where Chain_No='" & SqlQuote(Trim(strChainNo))
            sqlstr = sqlstr & "' And Type_Name='" & SqlQuote(Trim(strTypeNAme)) & "'"
            mds = GetDateSet(sqlstr, True)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在分店编号 " & strChainNo & ",类型为:" & strTypeNAme & " 的提成设置信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            sqlstr = "Insert Into Commiss_Type(Chain_No,Chain_Name,Type_Name,SaleVal,UserVal,Remarks,CardVal,SitedVal) Values('"
            sqlstr = sqlstr & SqlQuote(Trim(strChainNo)) & "','" & SqlQuote(Trim(strChainName)) & "','" & SqlQuote(Trim(strTypeNAme)) & "',"
            sqlstr = sqlstr & Trim(dblSaleVal.ToString) & "," & Trim(dblUserVal.ToString) & ",'" & SqlQuote(strRemarks) & "',"
            sqlstr = sqlstr & Trim(dblCardVal.ToString) & "," & Trim(dblSitedVal.ToString) & ")"

            ' The Insert is prefixed with a SQL If Not Exists guard, so the database itself skips
            ' it when the key already exists.
            mStr1 = "If Not Exists(Select Chain_No From Commiss_Type Where Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
            mStr1 = mStr1 & " And Type_Name='" & SqlQuote(Trim(strTypeNAme)) & "')"

            sqlstr = mStr1 & sqlstr
            SaveItem = RunCommSql(sqlstr, False, False)

            Call WriteUsedInform(False, "添加销售提成:分店号" & Trim(strChainNo) & ",类型:" & Trim(strTypeNAme))


        Else

            blnFlag = True
            ' The duplicate check runs only when the branch or type was changed. blnFlag stays
            ' True for an unchanged key and becomes False for a changed one, and it is passed to
            ' RunCommSql.
            If (m_strChainNo <> Trim(strChainNo)) Or (m_strVIPType <> strTypeNAme) Then
                sqlstr = "Select Chain_No From Commiss_Type Where Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
                sqlstr = sqlstr & " And Type_Name='" & SqlQuote(Trim(strTypeNAme)) & "'"
                mds = GetDateSet(sqlstr, True)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在分店编号 " & strChainNo & ",类型为:" & strTypeNAme & " 的提成设置信息！", MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
                blnFlag = False
            End If

            sqlstr = "Update Commiss_Type Set Chain_No='" & SqlQuote(Trim(strChainNo)) & "',Chain_Name='" & SqlQuote(Trim(strChainName)) & "',"
            sqlstr = sqlstr & "Type_Name='" & SqlQuote(Trim(strTypeNAme)) & "',SaleVal=" & Trim(dblSaleVal.ToString) & ","
            sqlstr = sqlstr & "UserVal=" & Trim(dblUserVal.ToString) & ",Remarks='" & SqlQuote(Trim(strRemarks)) & "',"
            sqlstr = sqlstr & "CardVal=" & Trim(dblCardVal.ToString) & ",SitedVal=" & Trim(dblSitedVal.ToString)
            ' The Where clause uses the original key from the m_ fields, so the row can be given a
            ' new branch or type.
            sqlstr = sqlstr & " Where Chain_No='" & SqlQuote(Trim(m_strChainNo)) & "' And Type_Name='" & SqlQuote(Trim(m_strVIPType)) & "'"
            SaveItem = RunCommSql(sqlstr, blnFlag, False)
            Call WriteUsedInform(False, "修改销售提成:分店号:" & Trim(strChainNo) & ",类型:" & Trim(strTypeNAme))

        End If

        Exit Function
err_:
        ' The error text is shown and SaveItem stays False, so the form stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Function


End Class
