' Lists every branch row from Chain_Infor in ListView1 and lets the user switch a branch's CBUFlag
' between valid and invalid values and rewrite its CBUConfig control string. RefreshChainInform
' builds each row from these columns: branch number, name, status, the decoded control string, and
' three check marks taken from the first three flags. The button handlers then read the selected
' row's cells instead of querying the database again. Clicking a row unpacks its control string
' through the shared objErol into eight checkboxes, and Button5 packs those checkboxes back into a
' new string. Before control strings are written, "--" and "'" are replaced by marker sequences,
' and the markers are turned back when the strings are read.
Imports VipApp.mdlPublic
Imports VipApp.mdlDataBase
Public Class frmSystemModulSet
    ''' <summary>
    ''' One clsEnrol instance is reused to unpack control strings (ListView1_Click, DisplayItemCBU)
    ''' and to build them (Button5_Click).
    ''' </summary>
    Dim objErol As New clsEnrol
    Private Sub frmSystemModulSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the list once when the form opens, and Button3 repeats the same call on demand.
        RefreshChainInform()
    End Sub
    '============================================================================
    '显示分店列表
    '============================================================================
    Private Sub RefreshChainInform()
        ' Any runtime error jumps to the label at the end, which clears it silently. Rows already
        ' added stay in the list, and the remaining rows and the selection restore are skipped.
        On Error GoTo Error_RefreshChainInform
        Dim I As Long
        Dim intIndex As Integer
        Dim itmX As ListViewItem
        Dim intResult As Long = 0
        Dim blnFlag1 As Boolean
        Dim blnFlag2 As Boolean
        Dim blnFlag3 As Boolean
        Dim strFullCode As String = ""

        ' Remembers the selected row position so it can be selected again after the reload. With
        ' no selection it stays 0, so the first row gets selected.
        intIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems(0).Index
        End If
        '开始进行操作 
        ListView1.Items.Clear()
        '
        sqlstr = "SELECT Chain_No,Chain_Name,CBUFlag,CBUConfig FROM Chain_Infor"
        ' sqlstr and mds are not declared in this class. Here they carry the query text and the
        ' DataSet it returns.
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intResult = mds.Tables(0).Rows.Count
                If intResult > 0 Then
                    ' intResult becomes the last row index. For evaluates its end value once, so
                    ' reusing intResult for the flag comparison inside the loop does not change
                    ' how many rows are read. For example, 3 rows give I = 0, 1, 2.
                    intResult = intResult - 1
                    For I = 0 To intResult
                        itmX = New ListViewItem
                        '
                        '分店号
                        '
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Chain_No")) Then
                            itmX.Text = mds.Tables(0).Rows(I).Item("Chain_No").ToString
                        Else
                            ' A single space stands in for a null value so that every row keeps
                            ' the same column count. The button handlers later Trim these cells.
                            itmX.Text = " "
                        End If
                        '
                        '分店名称
                        '
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Chain_Name")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Chain_Name").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '
                        '生效标识
                        '
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CBUFlag")) Then
                            ' A branch shows 有效 (valid) only when its stored CBUFlag equals
                            ' EncryptChainNo of its own number with True, the same value Button4
                            ' writes. Any other value, or null, shows 无效 (invalid).
                            intResult = EncryptChainNo(itmX.Text, True)
                            If mds.Tables(0).Rows(I).Item("CBUFlag") = intResult Then
                                itmX.SubItems.Add("有效")
                            Else
                                itmX.SubItems.Add("无效")
                            End If
                        Else
                            itmX.SubItems.Add("无效")
                        End If
                        '
                        '系统控制串设置
                        '
                        strFullCode = ""
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CBUConfig")) Then
                            strFullCode = Trim(mds.Tables(0).Rows(I).Item("CBUConfig").ToString)
                            ' Reverses the encoding applied in Button5_Click. For example, a
                            ' stored "ATY*TYBTY%TYC" is shown as "A--B'C".
                            strFullCode = strFullCode.Replace("TY*TY", "--")
                            strFullCode = strFullCode.Replace("TY%TY", "'")
                            itmX.SubItems.Add(strFullCode)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '
                        '处理系统控制串
                        '
                        If DisplayItemCBU(strFullCode, _
                                          strFullCode, _
                                          blnFlag1, _
                                          blnFlag2, _
                                          blnFlag3) = True Then
                            ' strFullCode is passed both as the code and as the ByRef chain-number
                            ' output. After the call it therefore holds the parsed branch number
                            ' rather than the control string, which already went into column 3. It
                            ' is reset before the next row.
                            If blnFlag1 = True Then
                                itmX.SubItems.Add("√")
                            Else
                                itmX.SubItems.Add("X")
                            End If
                            If blnFlag2 = True Then
                                itmX.SubItems.Add("√")
                            Else
                                itmX.SubItems.Add("X")
                            End If
                            If blnFlag3 = True Then
                                itmX.SubItems.Add("√")
                            Else
                                itmX.SubItems.Add("X")
                            End If
                        Else
                            ' When the string is too short to parse, all three flag columns show
                            ' X. blnFlag1-3 are not reset between rows, but this branch ignores
                            ' them.
                            itmX.SubItems.Add("X")
                            itmX.SubItems.Add("X")
                            itmX.SubItems.Add("X")
                        End If

                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            ' Empties the DataSet once the items are built.
            mds.Clear()
        End If
        ' If the reloaded list has no row at the remembered position, nothing is selected.
        If ListView1.Items.Count > intIndex Then
            ListView1.Items.Item(intIndex).Selected = True
        End If
        Exit Sub
Error_RefreshChainInform:
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    '============================================================================
    '刷新数据
    '============================================================================
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RefreshChainInform()
    End Sub
    '============================================================================
    '设置该分店营业有效
    '============================================================================
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Marks the selected branch valid by writing EncryptChainNo(number, True) into CBUFlag,
        ' the value RefreshChainInform treats as valid. The current state is read from the status
        ' cell, not from the database.
        Dim blnFlag As Boolean
        Dim strChainNo As String
        Dim strChainName As String
        Dim lngCBUFlag As Long
        '
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        strChainNo = Trim(ListView1.SelectedItems(0).Text)
        lngCBUFlag = EncryptChainNo(strChainNo, True)
        strChainName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        If Trim(ListView1.SelectedItems(0).SubItems(2).Text) = "有效" Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        ' A row that already shows 有效 stops here with a notice and no update.
        If blnFlag = True Then
            MsgBox("该分店已经是有效状态！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '
        If MsgBox("确实要设置分店:" & strChainNo & _
                  "|" & strChainName & _
                  " 为营业有效吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' The branch number is trimmed and its single quotes are doubled for the SQL string
            ' literal, while the flag goes in as a numeric literal. After a successful write only
            ' the status cell changes, and nothing is re-read.
            sqlstr = "Update Chain_Infor Set CBUFlag=" & _
                     Trim(lngCBUFlag.ToString) & " Where Chain_No='" & Trim(strChainNo).Replace("'", "''") & "'"
            If RunCommSql(sqlstr, True, False) = True Then
                ListView1.SelectedItems(0).SubItems(2).Text = "有效"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected row into the edit controls. Column 0 goes to TextChainNo, and the control
    ''' string in column 3 is unpacked by ExpliEnrolString into TextChain and the eight checkboxes,
    ''' ready for Button5 to save.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim blnItemFlg1 As Boolean
        Dim blnItemFlg2 As Boolean
        Dim blnItemFlg3 As Boolean
        Dim blnItemFlg4 As Boolean
        Dim blnItemFlg5 As Boolean
        Dim blnItemFlg6 As Boolean
        Dim blnItemFlg7 As Boolean
        Dim blnItemFlg8 As Boolean

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        TextChainNo.Text = Trim(ListView1.SelectedItems(0).Text)

        ' A null config was shown as a single space, which Trim turns into an empty string before
        ' it is unpacked.
        Dim strFullCode As String = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
        Dim strChainNo As String = ""
        strFullCode = objErol.ExpliEnrolString(strFullCode, _
                                               strChainNo, _
                                               blnItemFlg1, _
                                               blnItemFlg2, _
                                               blnItemFlg3, _
                                               blnItemFlg4, _
                                               blnItemFlg5, _
                                               blnItemFlg6, _
                                               blnItemFlg7, _
                                               blnItemFlg8)
        TextChain.Text = strChainNo
        CheckFlag1.Checked = blnItemFlg1
        CheckFlag2.Checked = blnItemFlg2
        CheckFlag3.Checked = blnItemFlg3
        CheckFlag4.Checked = blnItemFlg4
        CheckFlag5.Checked = blnItemFlg5
        CheckFlag6.Checked = blnItemFlg6
        CheckFlag7.Checked = blnItemFlg7
        CheckFlag8.Checked = blnItemFlg8
    End Sub
    '============================================================================
    '保存控制
    '============================================================================
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Builds a new control string from the selected branch number and all eight checkbox
        ' states, then stores it in CBUConfig after a confirmation prompt.
        Dim blnflg1 As Boolean
        Dim blnflg2 As Boolean
        Dim blnflg3 As Boolean
        Dim blnflg4 As Boolean
        Dim blnflg5 As Boolean
        Dim blnflg6 As Boolean
        Dim blnflg7 As Boolean
        Dim blnflg8 As Boolean
        '
        Dim strFullCode As String
        Dim strChainNo As String
        Dim strChainName As String

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        strChainNo = Trim(ListView1.SelectedItems(0).Text)
        strChainName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        blnflg1 = CheckFlag1.Checked
        blnflg2 = CheckFlag2.Checked
        blnflg3 = CheckFlag3.Checked
        blnflg4 = CheckFlag4.Checked
        blnflg5 = CheckFlag5.Checked
        blnflg6 = CheckFlag6.Checked
        blnflg7 = CheckFlag7.Checked
        blnflg8 = CheckFlag8.Checked
        '
        If MsgBox("确实要设置分店:" & strChainNo & _
                  "|" & strChainName & _
                  " 的营业控制参数吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            strFullCode = objErol.CreateEnrolString(strChainNo, _
                                                    blnflg1, _
                                                    blnflg2, _
                                                    blnflg3, _
                                                    blnflg4, _
                                                    blnflg5, _
                                                    blnflg6, _
                                                    blnflg7, _
                                                    blnflg8)
            ' Encodes "--" and single quotes as marker sequences so neither appears inside the
            ' quoted SQL literal. RefreshChainInform turns them back when it reads the column.
            strFullCode = strFullCode.Replace("--", "TY*TY")
            strFullCode = strFullCode.Replace("'", "TY%TY")
            sqlstr = "Update Chain_Infor Set CBUConfig='" & strFullCode & _
                     "' Where Chain_No='" & Trim(strChainNo).Replace("'", "''") & "'"
            If RunCommSql(sqlstr, True, False) = True Then
                ' On success, column 3 receives the encoded string exactly as stored. Only columns
                ' 4 to 6 are updated because the list shows just the first three flags, so flags 4
                ' to 8 are visible only in the checkboxes.
                ListView1.SelectedItems(0).SubItems(3).Text = strFullCode
                If blnflg1 = True Then
                    ListView1.SelectedItems(0).SubItems(4).Text = "√"
                Else
                    ListView1.SelectedItems(0).SubItems(4).Text = "X"
                End If
                If blnflg2 = True Then
                    ListView1.SelectedItems(0).SubItems(5).Text = "√"
                Else
                    ListView1.SelectedItems(0).SubItems(5).Text = "X"
                End If
                If blnflg3 = True Then
                    ListView1.SelectedItems(0).SubItems(6).Text = "√"
                Else
                    ListView1.SelectedItems(0).SubItems(6).Text = "X"
                End If
            End If
        End If
    End Sub
    '============================================================================
    '解密串信息
    '============================================================================
    Private Function DisplayItemCBU(ByVal p_strCode As String, _
                                    ByRef p_strChainNo As String, _
                                    ByRef p_blnItemFlg1 As Boolean, _
                                    ByRef p_blnItemFlg2 As Boolean, _
                                    ByRef p_blnItemFlg3 As Boolean) As Boolean
        ' Unpacks a control string and returns only its branch number and first three flags,
        ' discarding the other five. Strings of 25 characters or fewer are not parsed: the
        ' function returns False and leaves every ByRef argument unchanged. The length test uses
        ' the untrimmed input, though the list refresh already passes a trimmed value.
        Dim blnFlag As Boolean = False
        Dim blnItemFlg1, blnItemFlg2, blnItemFlg3, blnItemFlg4, blnItemFlg5, blnItemFlg6, blnItemFlg7, blnItemFlg8 As Boolean

        Dim strFullCode As String

        If p_strCode.Length > 25 Then
            strFullCode = Trim(p_strCode)
            p_strChainNo = ""
            strFullCode = objErol.ExpliEnrolString(strFullCode, _
                                                   p_strChainNo, _
                                                   blnItemFlg1, _
                                                   blnItemFlg2, _
                                                   blnItemFlg3, _
                                                   blnItemFlg4, _
                                                   blnItemFlg5, _
                                                   blnItemFlg6, _
                                                   blnItemFlg7, _
                                                   blnItemFlg8)
            ' The branch number returned to the caller is trimmed, and True marks that the three
            ' flag outputs were filled.
            p_strChainNo = Trim(p_strChainNo)
            p_blnItemFlg1 = blnItemFlg1
            p_blnItemFlg2 = blnItemFlg2
            p_blnItemFlg3 = blnItemFlg3
            blnFlag = True
        End If
        Return blnFlag
    End Function
    '============================================================================
    '设置该分店营业无效
    '============================================================================
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Works like Button4_Click but writes EncryptChainNo(number, False) into CBUFlag, and it
        ' stops with a notice when the status cell already reads 无效. After a refresh the row shows
        ' 有效 only if the stored value matches the True result.
        Dim blnFlag As Boolean
        Dim strChainNo As String
        Dim strChainName As String
        Dim lngCBUFlag As Long
        '
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        strChainNo = Trim(ListView1.SelectedItems(0).Text)
        lngCBUFlag = EncryptChainNo(strChainNo, False)
        strChainName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        If Trim(ListView1.SelectedItems(0).SubItems(2).Text) = "有效" Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        If blnFlag = False Then
            MsgBox("该分店已经设置为无效状态！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '
        If MsgBox("确实要设置分店:" & strChainNo & _
                  "|" & strChainName & _
                  " 为营业无效吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Update Chain_Infor Set CBUFlag=" & _
                     Trim(lngCBUFlag.ToString) & " Where Chain_No='" & Trim(strChainNo).Replace("'", "''") & "'"
            ' Only the status cell changes on success. A failed update leaves the list as it was.
            If RunCommSql(sqlstr, True, False) = True Then
                ListView1.SelectedItems(0).SubItems(2).Text = "无效"
            End If
        End If
    End Sub
End Class
