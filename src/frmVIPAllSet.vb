''' <summary>
''' A form for batch maintenance of VIP accounts: it fills a branch list and a VIP type list from
''' the database, then lets the user pick a cutoff date and one of three operations by radio button.
''' Button2 runs a query for the chosen filters and operation and fills ListView2; for the second
''' operation it also stores the matching bulk update in m_sqlZhuXiao. Button3 then applies the
''' chosen operation to what the last refresh produced, turns rows blue where the database call
''' succeeded, writes one log entry through WriteUsedInform and sets m_blnUpdateFlag. Button3 acts
''' only on the result of an earlier refresh, so Button2 must run first.
''' </summary>
Public Class frmVIPAllSet
    ''' <summary>
    ''' Set to True on every Button3 click, even when the operation finds no rows, is declined or
    ''' stops on a check.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Built only by RefreshVIPItem in the RadioButton2 mode and run by ClearAllVIPStateZX; each
    ''' refresh resets it to an empty string first, so a refresh in another mode leaves nothing to
    ''' run.
    ''' </summary>
    Dim m_sqlZhuXiao As String
    Dim m_sqlSuoKa As String

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a single-quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; every user or grid value concatenated into SQL below goes through it.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' InitBasic runs before the date is set; the cutoff defaults to the server date minus 730
    ''' days, roughly two years back.
    ''' </summary>
    Private Sub frmVIPAllSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Call InitBasic()
        DateTimePicker1.Value = GetServerDate(False)
        DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-730)
        ' When m_blnIsAllChain is not True the branch combo is locked to the selected chain that
        ' InitBasic places in it.
        If main_ParamList.m_blnIsAllChain = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills both combos; branch entries have the form No|Name, and "&lt;所有&gt;" is a sentinel
    ''' entry that later code treats as no filter.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim i, iCount As Long
        Dim strTemp, strTemp2 As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取配置参数信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' The selected chain is added right after the sentinel, and the query below excludes that
        ' chain number so it does not appear a second time.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        ' One UNION query returns both lists, tagged by Basic_Type; the loop below sorts rows by
        ' that tag, and UNION drops duplicate rows.
        sqlstr = "Select 1 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type Union"
        sqlstr = sqlstr & " Select 2 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor Where Chain_No<>'" & SqlText(Trim(main_ParamList.m_strSelChainNo)) & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) Then
                            strTemp2 = Trim(mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            strTemp2 = ""
                        End If
                        Select Case strTemp2
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                                    ' A missing number or name still yields a separator, e.g. a
                                    ' null name gives "005|", so later parsing of the text before
                                    ' "|" keeps working.
                                    strTemp = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                Me.ComboBox1.Items.Add(strTemp)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    Me.ComboBox2.Items.Add(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                End If
                        End Select
                    Next i
                End If
            End If
            ' mds is shared with RefreshVIPItem, so it is emptied once its rows have been read.
            mds.Clear()
        End If
        ' Defaults are set after loading: all VIP types and the selected chain.
        ComboBox2.Text = "<所有>"
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strTemp
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error only closes the wait indicator and is discarded, so the combos may be left partly
' filled with no message shown.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call RefreshVIPItem()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from the filters; this result is what Button3 later acts on.
    ''' </summary>
    Private Sub RefreshVIPItem()
        On Error GoTo L0
        Dim UpdateTime As Date
        Dim UpdateTimeStr As String
        Dim i, iCount As Integer
        Dim strChainNo As String
        Dim item As ListViewItem
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        m_sqlZhuXiao = ""
        m_sqlSuoKa = ""
        ListView2.Items.Clear()

        UpdateTime = DateTimePicker1.Value
        UpdateTimeStr = UpdateTime.ToString("yyyy-MM-dd")
        ' The chain filter is the text before the first "|": "003|East" gives InStr 4, Mid(…,1,3)
        ' = "003" and the clause " And b.Chain_No='003'". Text without "|" produces a Chain_No=''
        ' filter, and "<所有>" produces no clause at all.
        strChainNo = Trim(ComboBox1.Text)
        If Trim(strChainNo) = "<所有>" Then
            strChainNo = ""
        Else
            iCount = InStr(strChainNo, "|")
            If iCount > 0 Then
                strChainNo = Mid(strChainNo, 1, iCount - 1)
            Else
                strChainNo = ""
            End If
            strChainNo = " And b.Chain_No='" & SqlText(Trim(strChainNo)) & "'"
        End If
        ' The VIP type clause is appended to the same string, so both filters reach every query
        ' built below.
        If Trim(ComboBox2.Text) <> "<所有>" Then
            strChainNo = strChainNo & " And b.VIP_Type='" & SqlText(Trim(ComboBox2.Text)) & "'"
        End If

        ' The three modes share one select list over the VIP_Item/VIP_Main join; the first
        ' compares VIP_IntegStart with the cutoff, and the other two compare RegisterTime. Dates
        ' are compared against a 'yyyy-MM-dd' literal.
        If RadioButton1.Checked Then
            sqlstr = "Select b.VIP_No,a.Sub_No,a.Sub_No,a.Sub_Name,b.VIP_State,b.RegisterTime,a.Sub_Borth,a.Sub_Addres,a.Sub_TelNo,"
            sqlstr = sqlstr & "b.Chain_No,b.VIP_IntegStart From VIP_Item a,VIP_Main b "
            sqlstr = sqlstr & " Where a.VIP_No=b.VIP_No " & strChainNo
            sqlstr = sqlstr & " And b.VIP_IntegStart<'" & UpdateTimeStr & "'"
        ElseIf RadioButton2.Checked Then
            sqlstr = "Select b.VIP_No,a.Sub_No,a.Sub_No,a.Sub_Name,b.VIP_State,b.RegisterTime,a.Sub_Borth,a.Sub_Addres,a.Sub_TelNo,"
            sqlstr = sqlstr & "b.Chain_No,b.VIP_IntegStart From VIP_Item a,VIP_Main b "
            sqlstr = sqlstr & " Where a.VIP_No=b.VIP_No " & strChainNo
            sqlstr = sqlstr & " And b.RegisterTime<'" & UpdateTimeStr & "'"
            ' The bulk update repeats the same filter and cutoff as a subquery, so it is evaluated
            ' again when it runs rather than being limited to the rows shown.
            m_sqlZhuXiao = "Update VIP_Main Set VIP_State='注销' Where VIP_No In (Select b.VIP_No From VIP_Item a,VIP_Main b"
            m_sqlZhuXiao = m_sqlZhuXiao & " Where a.VIP_No=b.VIP_No " & strChainNo
            m_sqlZhuXiao = m_sqlZhuXiao & " And b.RegisterTime<'" & UpdateTimeStr & "')"
        ElseIf RadioButton3.Checked Then
            sqlstr = "Select b.VIP_No,a.Sub_No,a.Sub_No,a.Sub_Name,b.VIP_State,b.RegisterTime,a.Sub_Borth,a.Sub_Addres,a.Sub_TelNo,"
            sqlstr = sqlstr & "b.Chain_No,b.VIP_IntegStart From VIP_Item a,VIP_Main b "
            sqlstr = sqlstr & " Where a.VIP_No=b.VIP_No " & strChainNo
            sqlstr = sqlstr & " And b.RegisterTime<'" & UpdateTimeStr & "'"
            ' The third mode also drops members with any VIP_Consume_List row on or after the
            ' cutoff date.
            sqlstr = sqlstr & " And b.VIP_No Not In(Select VIP_No From VIP_Consume_List Where Trade_Date>='" & UpdateTimeStr & "' Group By VIP_No)"
        Else
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If

        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount
                        ' Column order is VIP_No, Sub_No, name, state, registration date,
                        ' VIP_IntegStart, birth date, address and phone; a null becomes a single
                        ' space. Each VIP_Item row gives one list row, so a VIP_No can appear more
                        ' than once.
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_No")) Then
                            item.Text = mds.Tables(0).Rows(i).Item("VIP_No").ToString
                        Else
                            item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_No").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_Name").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_State")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_State").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RegisterTime")) Then
                            item.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_IntegStart")) Then
                            item.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("VIP_IntegStart"), "yyyy-MM-dd"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Borth")) Then
                            item.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("Sub_Borth"), "yyyy-MM-dd"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Addres")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_Addres").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_TelNo")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_TelNo").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors are discarded after closing the indicator, so the list may hold only the rows added
' before the failure.
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' All three handlers run the same test on every radio button, so the caption matches the
    ''' checked one whichever event fires.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Button3.Text = "积分清零"
        ElseIf RadioButton2.Checked Then
            Button3.Text = "注销卡"
        ElseIf RadioButton3.Checked Then
            Button3.Text = "锁卡"
        Else
            Button3.Text = "选择操作"
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked Then
            Button3.Text = "积分清零"
        ElseIf RadioButton2.Checked Then
            Button3.Text = "注销卡"
        ElseIf RadioButton3.Checked Then
            Button3.Text = "锁卡"
        Else
            Button3.Text = "选择操作"
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton1.Checked Then
            Button3.Text = "积分清零"
        ElseIf RadioButton2.Checked Then
            Button3.Text = "注销卡"
        ElseIf RadioButton3.Checked Then
            Button3.Text = "锁卡"
        Else
            Button3.Text = "选择操作"
        End If
    End Sub

    ''' <summary>
    ''' Dispatches to the operation matching the checked radio button; the flag is set afterwards
    ''' whatever happened.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If RadioButton1.Checked Then
            Call ClearAllVIPIntegVal()
        ElseIf RadioButton2.Checked Then
            Call ClearAllVIPStateZX()
        ElseIf RadioButton3.Checked Then
            Call ClearAllVIPStateSuoKa()
        End If
        m_blnUpdateFlag = True
    End Sub

    ''' <summary>
    ''' Calls the VIP_IntegralAdjust stored procedure once for each listed row, using the chain
    ''' taken from ComboBox1.
    ''' </summary>
    Private Sub ClearAllVIPIntegVal()
        On Error GoTo L0
        Dim i, iCount As Integer
        Dim iPos As Integer
        Dim strChainNo As String
        Dim UpdateTime As Date
        Dim UpdateTimeStr As String
        Dim strCardNo As String
        Dim strUndo As String
        Dim strSql As String

        iCount = ListView2.Items.Count
        If iCount <= 0 Then
            Exit Sub
        End If

        UpdateTime = DateTimePicker1.Value
        UpdateTimeStr = UpdateTime.ToString("yyyy-MM-dd")
        strChainNo = Trim(ComboBox1.Text)
        ' The chain number is the text before "|", so "<所有>" yields an empty value and the run
        ' stops with a message.
        iPos = InStr(strChainNo, "|")
        If iPos > 0 Then
            strChainNo = Mid(strChainNo, 1, iPos - 1)
        Else
            strChainNo = ""
        End If

        If Trim(strChainNo) = "" Then
            MsgBox("请选择要操作积分调整的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' This note goes both into every procedure call and into the single log entry written
        ' after the loop.
        strUndo = "积分清零,工号:" & Trim(main_ParamList.m_strUserNo) & ",综合工具操作.截止日期:" & UpdateTimeStr & ",类型:" & Trim(ComboBox2.Text)
        If MsgBox("确实要将当前显示的所有会员账户做 积分清零 操作吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Rows are handled by position, so a VIP_No shown on several rows gets the procedure
        ' called once for each of those rows.
        For i = 0 To iCount - 1
            strCardNo = Trim(ListView2.Items.Item(i).Text)
            ' The fixed arguments (the empty string, 0, 1, the two labels and the trailing 0) are
            ' passed in the order the procedure expects.
            strSql = "EXECUTE VIP_IntegralAdjust '" & SqlText(Trim(strChainNo)) & "','" & SqlText(Trim(strCardNo)) & "','','"
            strSql = strSql & SqlText(Trim(main_ParamList.m_strUserName)) & "',0,1,'" & SqlText(Trim(strUndo)) & "','积分清零','批量>积分清零',0"
            ' Only rows whose call succeeded turn blue; the other rows keep their colour, which
            ' shows which accounts were changed.
            If RunCommSql(strSql, True, False) = True Then
                ListView2.Items.Item(i).ForeColor = Color.Blue
            End If
        Next i
        ' The log entry is written once, whether or not any call succeeded.
        WriteUsedInform(False, strUndo)
        Exit Sub
L0:
        ' An error ends the loop without a message; rows already processed stay changed.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the bulk update stored by the last refresh as a single statement instead of acting on
    ''' each row.
    ''' </summary>
    Private Sub ClearAllVIPStateZX()
        On Error GoTo L0
        Dim i, iCount As Integer
        Dim strChainNo As String
        Dim strUndo As String
        Dim UpdateTime As Date
        Dim UpdateTimeStr As String
        Dim strSql As String

        iCount = ListView2.Items.Count
        If iCount <= 0 Then
            Exit Sub
        End If

        UpdateTime = DateTimePicker1.Value
        UpdateTimeStr = UpdateTime.ToString("yyyy-MM-dd")
        ' The chain number comes from m_strLocalChainNo, not from the combo, and is used only for
        ' this emptiness check.
        strChainNo = Trim(main_ParamList.m_strLocalChainNo)

        If Trim(strChainNo) = "" Then
            MsgBox("请选择要操作的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        strUndo = "批量注销,工号:" & Trim(main_ParamList.m_strUserNo) & ",综合工具操作.截止日期:" & UpdateTimeStr & ",类型:" & Trim(ComboBox2.Text)
        If MsgBox("确实要将当前显示的所有会员账户做 账户注销 操作吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        strSql = m_sqlZhuXiao

        ' An empty statement, left by a refresh in another mode, stops the run here, after the
        ' user has already confirmed.
        If strSql.Length < 10 Then Exit Sub

        ' Success or failure applies to the whole statement, so either all rows turn blue or none
        ' do.
        If RunCommSql(strSql, True, False) = True Then
            For i = 0 To iCount - 1
                ListView2.Items.Item(i).ForeColor = Color.Blue
            Next i
        End If
        ' Reached even when the update failed, so a log entry is written in that case too.
        WriteUsedInform(False, strUndo)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets the state of each listed VIP_No with its own UPDATE statement; the chain number is only
    ''' checked, not used in the statement.
    ''' </summary>
    Private Sub ClearAllVIPStateSuoKa()
        On Error GoTo L0
        Dim i, iCount As Integer
        Dim strChainNo As String
        Dim strUndo As String
        Dim strCardNo As String
        Dim strSql As String
        Dim UpdateTime As Date
        Dim UpdateTimeStr As String

        iCount = ListView2.Items.Count
        If iCount <= 0 Then
            Exit Sub
        End If

        UpdateTime = DateTimePicker1.Value
        UpdateTimeStr = UpdateTime.ToString("yyyy-MM-dd")

        strChainNo = Trim(main_ParamList.m_strLocalChainNo)
        If Trim(strChainNo) = "" Then
            MsgBox("请选择要操作 锁卡 的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        strUndo = "批量锁卡,工号:" & Trim(main_ParamList.m_strUserNo) & ",综合工具操作.截止日期:" & UpdateTimeStr & ",类型:" & Trim(ComboBox2.Text)
        If MsgBox("确实要将当前显示的所有会员账户做 锁卡 操作吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        For i = 0 To iCount - 1
            strCardNo = Trim(ListView2.Items.Item(i).Text)
            ' The update is keyed by VIP_No alone and goes through SqlText, so the row's colour
            ' reflects that single statement.
            strSql = "Update VIP_Main Set VIP_State='锁卡' Where VIP_No='" & SqlText(Trim(strCardNo)) & "'"
            If RunCommSql(strSql, True, False) = True Then
                ListView2.Items.Item(i).ForeColor = Color.Blue
            End If
        Next i
        WriteUsedInform(False, strUndo)
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
