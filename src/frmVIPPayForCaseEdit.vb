''' <summary>
''' Edits one recharge scheme row in VIP_PayForCase and, for the item-list type, its child rows in
''' VIP_PayForCaseItem. The caller sets m_blnIsNewFlag and, for an existing scheme, m_strListNo
''' before showing the form, then reads m_blnUpdateFlag after it closes. Load fills the inputs from
''' the database, and the three radios choose which inputs are enabled. SavePayForCase validates the
''' name, checks for duplicates and writes the row. Items behave differently by mode: for an
''' existing scheme each add, edit or delete is written to the database at once, while for a new
''' scheme they live only in ListView1 until the scheme row is inserted. Queries go through the
''' shared sqlstr and mds variables, and most handlers clear runtime errors and carry on.
''' </summary>
Public Class frmVIPPayForCaseEdit

#Region "变量定义区域..."
    ''' <summary>
    ''' Set by the caller before showing the form. True means no scheme row exists yet, so Load
    ''' skips loading and item changes stay in the ListView until save.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Read by the caller after close. Load resets it to False, and Button2 sets it True after a
    ''' successful save.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Key of the scheme row. It is concatenated unquoted into SQL, so it must hold a numeric key
    ''' for an existing scheme. After a new insert it is filled from the database, or left as "0" if
    ''' that lookup finds nothing.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Trimmed name as loaded; an edit whose name still equals it skips the duplicate-name query.
    ''' </summary>
    Private m_strOldCaseName As String
#End Region

    ''' <summary>
    ''' Escape closes the form through Button1, and F1 saves through Button2 only while that button
    ''' is enabled; any error is cleared and ignored.
    ''' </summary>
    Private Sub frmVIPPayForCaseEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err
        If e.KeyCode = Windows.Forms.Keys.Escape Then Call Button1_Click(sender, e)
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Resets every input first, so a new scheme opens blank with the ratio type chosen, and for an
    ''' existing one the stored values then overwrite these defaults.
    ''' </summary>
    Private Sub frmVIPPayForCaseEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        Me.TextBox1.Text = "" '方案名称
        Me.TextBox2.Text = "" '方案说明
        Me.TextBoxA1.Text = "" '充值金额满
        Me.TextBoxA2.Text = ""
        Me.TextBoxB1.Text = "" '充值满额
        Me.TextBoxB2.Text = ""
        Me.TextBoxB3.Text = ""

        ' When this changes the checked state it raises CheckedChanged, which runs
        ' RefreshTextBoxEnabled; InitPayForCase may then pick another radio, which does the same.
        Me.Radio1.Checked = True '默认按充值金额比例赠入.

        ' Items are loaded only for an existing scheme, since a new one has no ListNo to query by.
        If Me.m_blnIsNewFlag = False Then
            Call Me.InitPayForCase() '装入充值方式的信息.
            Call Me.RefreshItemList(False) '刷新项目的内容
        End If

        ' Captured after InitPayForCase, so it holds the stored name rather than the blank set
        ' above.
        Me.m_strOldCaseName = Trim(Me.TextBox1.Text) '保留原始的方案名称.

        Me.m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When saving fails the form stays open, so the user can correct the name after the message
    ''' box.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim p_blnFlag As Boolean
        p_blnFlag = Me.SavePayForCase
        If p_blnFlag = True Then
            Me.m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the row whose ListNo equals m_strListNo into the inputs; if no row comes back, the
    ''' blank defaults from Load remain. Each amount shows two decimals and a null shows 0.00, so a
    ''' CAPayVal of 100 becomes "100.00".
    ''' </summary>
    Private Sub InitPayForCase()
        On Error GoTo err
        Dim p_dblTemp As Double

        sqlstr = "SELECT * FROM VIP_PayForCase Where ListNo=" & Me.m_strListNo
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CaseName")) = False Then
                        Me.TextBox1.Text = mds.Tables(0).Rows(0).Item("CaseName").ToString
                    Else
                        Me.TextBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CaseType")) = False Then
                        ' A CaseType other than 0, 1 or 2 leaves Radio1 checked from Load.
                        Select Case mds.Tables(0).Rows(0).Item("CaseType")
                            Case 0
                                Me.Radio1.Checked = True
                            Case 1
                                Me.Radio2.Checked = True
                            Case 2
                                Me.Radio3.Checked = True
                        End Select
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("CAPayVal")) = False Then
                        p_dblTemp = CType(mds.Tables(0).Rows(0).Item("CAPayVal"), Double)
                    Else
                        p_dblTemp = 0
                    End If
                    Me.TextBoxA1.Text = p_dblTemp.ToString("f2")

                    If IsDBNull(mds.Tables(0).Rows(0).Item("CAFreeRate")) = False Then
                        p_dblTemp = CType(mds.Tables(0).Rows(0).Item("CAFreeRate"), Double)
                    Else
                        p_dblTemp = 0
                    End If
                    Me.TextBoxA2.Text = p_dblTemp.ToString("f2")


                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBPayVal")) = False Then
                        p_dblTemp = CType(mds.Tables(0).Rows(0).Item("CBPayVal"), Double)
                    Else
                        p_dblTemp = 0
                    End If
                    Me.TextBoxB1.Text = p_dblTemp.ToString("f2")

                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBSubVal")) = False Then
                        p_dblTemp = CType(mds.Tables(0).Rows(0).Item("CBSubVal"), Double)
                    Else
                        p_dblTemp = 0
                    End If
                    Me.TextBoxB2.Text = p_dblTemp.ToString("f2")

                    If IsDBNull(mds.Tables(0).Rows(0).Item("CBFreeVal")) = False Then
                        p_dblTemp = CType(mds.Tables(0).Rows(0).Item("CBFreeVal"), Double)
                    Else
                        p_dblTemp = 0
                    End If
                    Me.TextBoxB3.Text = p_dblTemp.ToString("f2")

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        Me.TextBox2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Remarks"), String))
                    Else
                        Me.TextBox2.Text = ""
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when the insert or update command reports success. All five amounts are
    ''' saved whatever type is chosen, parsed with Val, which reads the leading number and ignores
    ''' the rest: "12.5x" saves 12.5 and an empty box saves 0. A runtime error jumps to err, and
    ''' since no return value was set, the function returns False.
    ''' </summary>
    Private Function SavePayForCase() As Boolean
        On Error GoTo err
        Dim p_blnFlag As Boolean

        Dim p_strCaseName As String
        Dim p_intType As Integer
        Dim p_dblCAPayVal As Double
        Dim p_dblCAFreeRate As Double

        Dim p_dblCBPayVal As Double
        Dim p_dblCBSubVal As Double
        Dim p_dblCBFreeVal As Double

        Dim p_strTemp As String

        p_blnFlag = False
        p_strCaseName = Trim(Me.TextBox1.Text)
        If p_strCaseName.Length = 0 Then
            MsgBox("请输入方案名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Return p_blnFlag
        End If

        ' These type codes match those read in InitPayForCase: Radio2 gives 1, Radio3 gives 2, and
        ' anything else, including no radio checked, gives 0.
        If Me.Radio2.Checked = True Then
            p_intType = 1
        ElseIf Me.Radio3.Checked = True Then
            p_intType = 2
        Else
            p_intType = 0
        End If

        p_strTemp = Me.TextBoxA1.Text
        p_dblCAPayVal = Val(p_strTemp)

        p_strTemp = Me.TextBoxA2.Text
        p_dblCAFreeRate = Val(p_strTemp)

        p_strTemp = Me.TextBoxB1.Text
        p_dblCBPayVal = Val(p_strTemp)

        p_strTemp = Me.TextBoxB2.Text
        p_dblCBSubVal = Val(p_strTemp)

        p_strTemp = Me.TextBoxB3.Text
        p_dblCBFreeVal = Val(p_strTemp)

        ' For a new scheme the trimmed name is compared against every row; a match stops the save
        ' with a message.
        If Me.m_blnIsNewFlag = True Then
            '检查此方案名称是否已经存在,系统不允许相同的方案名称存在:
            sqlstr = "SELECT ListNo FROM VIP_PayForCase WHERE CaseName='" & Replace(p_strCaseName, "'", "''") & "'"
            mds = GetDateSet(sqlstr, True)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在充值方案名称 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                        Return p_blnFlag
                    End If
                End If
                mds.Clear()
            End If

            sqlstr = "INSERT INTO VIP_PayForCase(CaseName,CaseType,Remarks,CAPayVal,CAFreeRate,CBPayVal,CBSubVal,CBFreeVal)"
            sqlstr = sqlstr & " VALUES('" & Replace(p_strCaseName, "'", "''") & "'," & Trim(p_intType.ToString) & ",'" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "'"
            sqlstr = sqlstr & "," & Trim(p_dblCAPayVal.ToString) & "," & Trim(p_dblCAFreeRate.ToString)
            sqlstr = sqlstr & "," & Trim(p_dblCBPayVal.ToString) & "," & Trim(p_dblCBSubVal.ToString) & "," & Trim(p_dblCBFreeVal.ToString) & ")"

            ' The insert is wrapped in "If Not Exists" so it does not run, and the command fails,
            ' if a row with this name appeared after the SELECT above. The SELECT only gives the
            ' user a message.
            sqlstr = "If Not Exists(Select ListNo From VIP_PayForCase Where CaseName='" & Replace(p_strCaseName, "'", "''") & "') " & sqlstr & " Else RAISERROR('CaseName already exists',16,1)"

            p_blnFlag = RunCommSql(sqlstr, False, False)
            ' Once inserted, the new ListNo is found by name, which relies on the name being
            ' unique as the checks require. If nothing is found m_strListNo stays "0" and no
            ' pending items are written.
            If p_blnFlag = True Then
                '取得此方案的编号.
                Me.m_strListNo = "0"
                sqlstr = "SELECT ListNo FROM VIP_PayForCase WHERE CaseName='" & Replace(p_strCaseName, "'", "''") & "'"
                mds = GetDateSet(sqlstr, False)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                                Me.m_strListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                '插入项目清单内容格式(当只有项目内容的时候才插入数据):
                Dim p_dblItemPayVal As Double
                Dim p_dblItemFreeVal As Double
                Dim p_intProjCount As Integer
                Dim i As Integer
                Dim p_dblSend_IntegVal As Double
                Dim p_strChainNo As String

                ' Each pending ListView row becomes one VIP_PayForCaseItem row under the new
                ' ListNo. Pay and free come from columns 0 and 1, the integral from column 3 and
                ' the chain number from column 4; the total in column 2 is not stored.
                If Me.m_strListNo <> "0" Then
                    If Me.ListView1.Items.Count > 0 Then
                        p_dblSend_IntegVal = 0
                        p_strChainNo = ""
                        p_intProjCount = Me.ListView1.Items.Count
                        For i = 0 To p_intProjCount - 1
                            p_dblItemPayVal = Val(Me.ListView1.Items(i).Text)
                            p_dblItemFreeVal = Val(Me.ListView1.Items(i).SubItems.Item(1).Text)
                            p_dblSend_IntegVal = main_ParamList.StringToDouble(Me.ListView1.Items(i).SubItems(3).Text)
                            p_strChainNo = Trim(Me.ListView1.Items(i).SubItems(4).Text)

                            sqlstr = "INSERT INTO VIP_PayForCaseItem(CListNo,ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No)"
                            sqlstr = sqlstr & " VALUES(" & Me.m_strListNo & "," & Trim(p_dblItemPayVal.ToString) & "," & Trim(p_dblItemFreeVal.ToString) & "," & Trim(p_dblSend_IntegVal.ToString) & ",'" & Replace(p_strChainNo, "'", "''") & "')"
                            p_blnFlag = RunCommSql(sqlstr, False, False)
                        Next
                    End If
                End If
                ' True is returned once the scheme row is inserted, whatever the item inserts
                ' returned, because p_blnFlag is only overwritten by them and never checked.
                Return True
            End If
        Else
            ' A changed name is checked against other rows only, excluding this ListNo, so saving
            ' with the loaded name never runs the duplicate query.
            If Me.m_strOldCaseName <> p_strCaseName Then
                '检查此方案名称是否已经存在,系统不允许相同的方案名称存在:
                sqlstr = "SELECT ListNo FROM VIP_PayForCase WHERE CaseName='" & Replace(p_strCaseName, "'", "''") & "' AND ListNo<>" & Me.m_strListNo
                mds = GetDateSet(sqlstr, True)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在充值方案名称 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                            Return p_blnFlag
                        End If
                    End If
                    mds.Clear()
                End If
            End If

            ' Items are not written here because, for an existing scheme, each item change already
            ' went to the database when it was made.
            sqlstr = "UPDATE VIP_PayForCase SET CaseName='" & Replace(p_strCaseName, "'", "''") & "',CaseType=" & Trim(p_intType.ToString) & ",Remarks='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "'"
            sqlstr = sqlstr & ",CAPayVal=" & Trim(p_dblCAPayVal.ToString) & ",CAFreeRate=" & Trim(p_dblCAFreeRate.ToString)
            sqlstr = sqlstr & ",CBPayVal=" & Trim(p_dblCBPayVal.ToString) & ",CBSubVal=" & Trim(p_dblCBSubVal.ToString) & ",CBFreeVal=" & Trim(p_dblCBFreeVal.ToString)
            sqlstr = sqlstr & " WHERE ListNo=" & Me.m_strListNo
            p_blnFlag = RunCommSql(sqlstr, True, False)
            If p_blnFlag = True Then
                Return True
            End If
        End If
        Return p_blnFlag
err:
        Err.Clear()
    End Function

    ''' <summary>
    ''' One handler serves all three radios. It fires for both the radio being cleared and the one
    ''' being checked, and each call recomputes the same enabled state.
    ''' </summary>
    Private Sub Radio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio1.CheckedChanged, Radio2.CheckedChanged, Radio3.CheckedChanged
        On Error GoTo err
        Call Me.RefreshTextBoxEnabled()
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Disables every input, then enables only the group for the checked radio: Radio1 gives boxes
    ''' A1 and A2, Radio2 gives the B boxes, and any other case gives the item buttons. So the C
    ''' buttons are also enabled when no radio is checked.
    ''' </summary>
    Private Sub RefreshTextBoxEnabled()
        On Error GoTo err
        Me.TextBoxA1.Enabled = False
        Me.TextBoxA2.Enabled = False
        Me.TextBoxB1.Enabled = False
        Me.TextBoxB2.Enabled = False
        Me.TextBoxB3.Enabled = False
        Me.ButtonC1.Enabled = False
        Me.ButtonC2.Enabled = False
        Me.ButtonC3.Enabled = False

        If Me.Radio1.Checked = True Then
            Me.TextBoxA1.Enabled = True
            Me.TextBoxA2.Enabled = True
        ElseIf Me.Radio2.Checked = True Then
            Me.TextBoxB1.Enabled = True
            Me.TextBoxB2.Enabled = True
            Me.TextBoxB3.Enabled = True
        Else
            Me.ButtonC1.Enabled = True
            Me.ButtonC2.Enabled = True
            Me.ButtonC3.Enabled = True
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the item dialog in add mode with zero amounts. Its values are used only if it sets
    ''' m_blnUpdateFlag, and they are copied out before the dialog is disposed.
    ''' </summary>
    Private Sub ButtonC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC1.Click
        On Error GoTo err
        Dim p_blnFlag As Boolean
        Dim p_dblPayVal As Double
        Dim p_dblFreeVal As Double
        Dim p_dblSend_IntegVal As Double
        Dim p_strChainNo As String
        p_blnFlag = False
        p_dblSend_IntegVal = 0
        p_strChainNo = ""
        Dim p_Form As frmVIPPayForCaseItem
        p_Form = New frmVIPPayForCaseItem
        p_Form.m_blnIsNewFlag = True
        p_Form.m_fltPayVal = 0
        p_Form.m_fltFreeVal = 0
        ' ShowDialog blocks until the dialog closes, so the flag and values read below are final.
        p_Form.ShowDialog()
        If p_Form.m_blnUpdateFlag = True Then
            p_dblPayVal = p_Form.m_fltPayVal
            p_dblFreeVal = p_Form.m_fltFreeVal
            p_dblSend_IntegVal = p_Form.m_fltSendIntegral
            p_strChainNo = Trim(p_Form.m_strChainNo)
            p_blnFlag = True
        End If
        p_Form.Dispose()
        p_Form = Nothing
        If p_blnFlag = True Then
            ' For an existing scheme the item is inserted at once and the list reloaded, so the
            ' new row carries its database ListNo in Tag and takes its sorted place.
            If Me.m_blnIsNewFlag = False Then
                sqlstr = "INSERT INTO VIP_PayForCaseItem(CListNo,ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No)"
                sqlstr = sqlstr & " VALUES(" & Me.m_strListNo & "," & Trim(p_dblPayVal.ToString) & "," & Trim(p_dblFreeVal.ToString) & "," & Trim(p_dblSend_IntegVal.ToString) & ",'" & Replace(p_strChainNo, "'", "''") & "')"
                RunCommSql(sqlstr, False, False)
                Call Me.RefreshItemList(False)
            Else
                ' For a new scheme a pending row with Tag "0" is appended, and SavePayForCase
                ' inserts it later. Column 2 shows pay plus free, so 100 and 20 give 120.
                Dim item As ListViewItem
                item = New ListViewItem
                item.Text = Trim(p_dblPayVal.ToString)
                item.SubItems.Add(Trim(p_dblFreeVal.ToString))
                item.SubItems.Add(Trim((p_dblPayVal + p_dblFreeVal).ToString))
                item.SubItems.Add(Trim(p_dblSend_IntegVal.ToString))
                item.SubItems.Add(Trim(p_strChainNo))
                item.Tag = "0"
                Me.ListView1.Items.Add(item)
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Edits the first selected row; with no row selected nothing happens.
    ''' </summary>
    Private Sub ButtonC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC2.Click
        On Error GoTo err
        Dim p_dblPayVal As Double
        Dim p_dblFreeVal As Double
        Dim p_blnFlag As Boolean
        Dim p_dblSend_IntegVal As Double
        Dim p_strChainNo As String

        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                p_dblSend_IntegVal = main_ParamList.StringToDouble(Me.ListView1.SelectedItems(0).SubItems(3).Text)
                p_strChainNo = Trim(Me.ListView1.SelectedItems(0).SubItems(4).Text)
                p_blnFlag = False
                Dim p_Form As frmVIPPayForCaseItem
                p_Form = New frmVIPPayForCaseItem
                p_Form.m_blnIsNewFlag = False
                p_Form.m_fltPayVal = Val(Me.ListView1.SelectedItems(0).Text)
                p_Form.m_fltFreeVal = Val(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                p_Form.m_fltSendIntegral = p_dblSend_IntegVal
                p_Form.m_strChainNo = p_strChainNo
                ' Hands the dialog the row's Tag, which is its VIP_PayForCaseItem ListNo, or "0"
                ' for a pending row.
                p_Form.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)

                p_Form.ShowDialog()
                If p_Form.m_blnUpdateFlag = True Then
                    p_dblPayVal = p_Form.m_fltPayVal
                    p_dblFreeVal = p_Form.m_fltFreeVal
                    p_dblSend_IntegVal = p_Form.m_fltSendIntegral
                    p_strChainNo = Trim(p_Form.m_strChainNo)
                    p_blnFlag = True
                End If
                p_Form.Dispose()
                p_Form = Nothing
                If p_blnFlag = True Then
                    ' The columns are updated in place without a reload, so the list can fall out
                    ' of Chain_No and ItemPayVal order until the next RefreshItemList.
                    Me.ListView1.SelectedItems(0).Text = Trim(p_dblPayVal.ToString)
                    Me.ListView1.SelectedItems(0).SubItems(1).Text = Trim(p_dblFreeVal.ToString)
                    Me.ListView1.SelectedItems(0).SubItems(2).Text = Trim((p_dblPayVal + p_dblFreeVal).ToString)
                    Me.ListView1.SelectedItems(0).SubItems(3).Text = Trim(p_dblSend_IntegVal.ToString)
                    Me.ListView1.SelectedItems(0).SubItems(4).Text = Trim(p_strChainNo)
                    ' For an existing scheme the change is also written to the item row named by
                    ' Tag. For a new scheme the edited ListView row is what SavePayForCase inserts
                    ' later.
                    If Me.m_blnIsNewFlag = False Then
                        sqlstr = "UPDATE VIP_PayForCaseItem SET ItemPayVal=" & Trim(p_dblPayVal.ToString) & ",ItemFreeVal=" & Trim(p_dblFreeVal.ToString)
                        sqlstr = sqlstr & ",Send_IntegVal=" & Trim(p_dblSend_IntegVal.ToString)
                        sqlstr = sqlstr & ",Chain_No='" & Replace(p_strChainNo, "'", "''") & "' WHERE ListNo=" & Me.ListView1.SelectedItems(0).Tag
                        RunCommSql(sqlstr, False, False)
                    End If
                End If
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' For an existing scheme the row leaves the list only if the DELETE reports success, which
    ''' keeps the list and the database aligned. A pending row of a new scheme is simply removed.
    ''' </summary>
    Private Sub ButtonC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC3.Click
        On Error GoTo err
        Dim p_blnFlag As Boolean
        Dim p_strListNo As String
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                p_blnFlag = False
                p_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                If Me.m_blnIsNewFlag = False Then
                    sqlstr = "DELETE FROM VIP_PayForCaseItem WHERE ListNo=" & p_strListNo
                    If RunCommSql(sqlstr, False, False) = True Then
                        p_blnFlag = True
                    End If
                Else
                    p_blnFlag = True
                End If
                If p_blnFlag = True Then
                    Me.ListView1.Items.Remove(Me.ListView1.SelectedItems(0))
                End If
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the items of m_strListNo, sorted by Chain_No then ItemPayVal. It
    ''' then reselects the row at the previously selected index, or the first row when none was
    ''' selected. p_blnKeyFlag is passed straight to GetDateSet.
    ''' </summary>
    Private Sub RefreshItemList(ByVal p_blnKeyFlag As Boolean)
        On Error GoTo err
        Dim p_intItemCount As Long
        Dim p_dblItemPayVal As Double
        Dim p_dblItemFreeVal As Double
        Dim p_itm As ListViewItem
        Dim p_intIndex As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            p_intIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Call Me.ListView1.Items.Clear()
        sqlstr = "SELECT ListNo,ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No FROM VIP_PayForCaseItem Where CListNo=" & Me.m_strListNo & " Order By Chain_No ASC,ItemPayVal ASC"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                p_intItemCount = mds.Tables(0).Rows.Count
                If p_intItemCount > 0 Then
                    p_intItemCount = p_intItemCount - 1
                    For i As Long = 0 To p_intItemCount
                        p_itm = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemPayVal")) = False Then
                            p_dblItemPayVal = CType(mds.Tables(0).Rows(i).Item("ItemPayVal"), Double)
                        Else
                            p_dblItemPayVal = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemFreeVal")) = False Then
                            p_dblItemFreeVal = CType(mds.Tables(0).Rows(i).Item("ItemFreeVal"), Double)
                        Else
                            p_dblItemFreeVal = 0
                        End If
                        p_itm.Text = Trim(p_dblItemPayVal.ToString)
                        p_itm.SubItems.Add(Trim(p_dblItemFreeVal.ToString))
                        p_itm.SubItems.Add(Trim((p_dblItemPayVal + p_dblItemFreeVal).ToString))
                        ' p_dblItemPayVal is reused for the integral only after the total column
                        ' was built from it, so this order must stay.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Send_IntegVal")) = False Then
                            p_dblItemPayVal = CType(mds.Tables(0).Rows(i).Item("Send_IntegVal"), Double)
                            p_itm.SubItems.Add(Trim(p_dblItemPayVal.ToString))
                        Else
                            ' A single space keeps the column present for a null, so that columns
                            ' 3 and 4, which the other handlers read, stay aligned.
                            p_itm.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            p_itm.Tag = mds.Tables(0).Rows(i).Item("ListNo").ToString
                        Else
                            p_itm.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                            p_itm.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("Chain_No"), String)))
                        Else
                            p_itm.SubItems.Add(" ")
                        End If
                        Me.ListView1.Items.Add(p_itm)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' If the list shrank below the old index, for example row 3 was selected and now only 2
        ' rows exist, nothing is selected.
        If Me.ListView1.Items.Count > p_intIndex Then
            Me.ListView1.Items(p_intIndex).Selected = True
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-click edits only while ButtonC2 is enabled, which RefreshTextBoxEnabled allows only
    ''' when neither Radio1 nor Radio2 is checked.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ButtonC2.Enabled = True Then
            Call Me.ButtonC2_Click(sender, e)
        End If
    End Sub
End Class
