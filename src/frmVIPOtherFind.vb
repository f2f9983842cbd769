''' <summary>
''' Searches member records by one typed value and lets the user pick one, handing its card number
''' back through two public fields. Pressing Enter in TextBox1 or clicking Button6 runs
''' RefreshVipItem, which queries VIP_Item joined to VIP_Main and fills ListView2 with at most eight
''' matches. Double-clicking a row or clicking Button2 takes the selected row, stores its card
''' number in m_strSelVIPSubNo, sets m_blnUpdateFlag and closes the form. A caller reads the two
''' fields after the form closes; closing with Button5 leaves the values that Load set.
''' </summary>
Public Class frmVIPOtherFind
    ''' <summary>
    ''' Holds the Sub_No of the picked row. It stays empty unless Button2_Click succeeds.
    ''' </summary>
    Public m_strSelVIPSubNo As String
    ''' <summary>
    ''' Becomes True only when a row is picked, so a caller can tell a pick from a plain close.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Resets both result fields each time Load runs, so closing without a pick yields an empty
    ''' string and False.
    ''' </summary>
    Private Sub frmVIPOtherFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        m_strSelVIPSubNo = ""
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView2 from a fresh query and tries to keep the same row position. The selected
    ''' index is saved before clearing and is reselected only if the new list is long enough. For
    ''' example, if row 5 was selected and the new search returns 3 rows, then 3 &gt; 5 is false and
    ''' no row is selected. p_blnKeyFlag is passed unchanged to GetDateSet.
    ''' </summary>
    Private Sub RefreshVipItem(ByVal p_blnKeyFlag As Boolean)
        Dim i, j, k As Long, objItem As ListViewItem
        Dim intSeletIndex As Integer
        'On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSeletIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSeletIndex = Me.ListView2.SelectedItems(0).Index
        End If
        ' The list is cleared before the blank check, so searching for empty or all-space text
        ' leaves the list empty.
        Me.ListView2.Items.Clear()
        If Trim(Me.TextBox1.Text) = "" Then
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' Top 8 caps the results at eight rows. All seven match conditions sit inside one set of
        ' parentheses, so the join a.VIP_No=b.VIP_No applies to each of them. Sub_No, Sub_IDNo and
        ' VIP_No must match exactly, while name, phone, email and SpellCode match any substring.
        ' Each embedded quote is doubled, so input such as O'Neil stays inside the string literal.
        sqlstr = "SELECT Top 8 a.VIP_No,a.Sub_No,a.Sub_Name,a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,"
        sqlstr = sqlstr & "a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,b.VIP_Type FROM VIP_Item a"
        sqlstr = sqlstr & ",VIP_Main b Where a.VIP_No=b.VIP_No And (a.Sub_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.Sub_Name Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%'"
        sqlstr = sqlstr & " Or a.Sub_IDNo = '" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.VIP_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.Sub_TelNo Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%'"
        sqlstr = sqlstr & " Or a.Tack_Email Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%'"
        '增加拼音查询
        sqlstr = sqlstr & " Or a.SpellCode Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%')"
        ' If mds comes back as Nothing or holds no tables, the list is left empty.
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    ' j is turned from a row count into the last index, so 8 rows give k = 0 to 7.
                    j = j - 1
                    For k = 0 To j
                        ' Column order is VIP_No as the item text, then Sub_No, Sub_Name,
                        ' Sub_State, VIP_Type, RegisterTime, Sub_Borth, Sub_IDType, Sub_IDNo,
                        ' Sub_Area, Sub_Addres, Sub_Company and Sub_TelNo. Every null becomes a
                        ' single space, so each column keeps its position. Button2_Click depends
                        ' on Sub_No being SubItems(1).
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("VIP_No")) Then
                            objItem.Text = mds.Tables(0).Rows(k).Item("VIP_No").ToString
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_No").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_Name").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_State")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_State").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("VIP_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("VIP_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("RegisterTime")) Then
                            ' Both date columns are shown with the yyyy-MM-dd pattern.
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(k).Item("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_Borth")) Then
                            objItem.SubItems.Add(Format(mds.Tables(0).Rows(k).Item("Sub_Borth"), "yyyy-MM-dd"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_IDType")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_IDType").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_IDNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_IDNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_Area")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_Area").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_Addres")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_Addres").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_Company")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_Company").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sub_TelNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sub_TelNo").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        Me.ListView2.Items.Add(objItem)
                    Next
                End If
            End If
            ' The rows have already been copied into the list, so the dataset's tables can be
            ' emptied here.
            mds.Clear()
        End If
        If Me.ListView2.Items.Count > intSeletIndex Then
            Me.ListView2.Items(intSeletIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Button6 always searches with the flag set to True.
        Call RefreshVipItem(True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'On Error GoTo L0
        If Me.ListView2.Items.Count > 0 Then
            ' With an empty list or no selection, nothing is stored and the form stays open.
            If Me.ListView2.SelectedItems.Count > 0 Then
                ' The second column holds the card number Sub_No (the first is the account VIP_No).
                ' Setting the flag tells the caller a member was chosen.
                m_strSelVIPSubNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as Button6.
            Call Button6_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        ' A double-click on the list does the same as Button2 and picks the selected row.
        Call Button2_Click(sender, e)
    End Sub
End Class
