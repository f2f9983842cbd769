''' <summary>
''' Shows the rooms of a chosen branch for an arrival and departure window and hands the picked room
''' back to the caller through public fields. The caller sets m_strDefSubNo and the default dates
''' before the form opens. Load then fills the branch list, the room types and the room grid, and
''' Button2 copies the selected row into the m_strSel fields, sets m_blnUpdateFlag and closes.
''' Branch entries are "number|name" strings, and each handler takes the branch number as the text
''' before the first "|". The m_blnIsFristRef guard stops event handlers from running while the code
''' itself sets controls.
''' </summary>
Public Class frmBookSelRoom
    ''' <summary>
    ''' Input from the caller. When it is non-blank, RefreshReport calls Web_GetRoomState with this
    ''' value as an extra argument; when blank, it calls Web_GetRoomStateB.
    ''' </summary>
    Public m_strDefSubNo As String
    Public m_datDefStartDate As Date
    Public m_datDefEndDate As Date
    ''' <summary>
    ''' Output to the caller. It is reset to False on Load and set to True only by Button2 after the
    ''' m_strSel fields are filled, so the caller should read those fields only when this is True.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelRoomNo As String
    Public m_strSelRoomType As String
    Public m_datSelInTime As Date
    Public m_datSelOutTime As Date
    Public m_strSelChainNo As String
    Public m_fltSelRoomPrice As Double
    ''' <summary>
    ''' Shared re-entrancy guard. While it is True, the ComboBox1, date picker and NumericUpDown1
    ''' handlers return at once, so values set by code do not cascade into further recalculation.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    Private Sub frmBookSelRoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        ' Raised before the pickers are assigned, so their ValueChanged handlers do not recompute
        ' the departure date or the night count from a half-initialised form.
        m_blnIsFristRef = True
        DateTimePicker1.Value = m_datDefStartDate
        DateTimePicker2.Value = m_datDefEndDate
        Call InitBasic()
        ' Passes False through to GetDateSet for the first load, while Button1 passes True.
        Call RefreshReport(False)
        m_blnIsFristRef = False
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport(True)
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0
        Dim L_lngCounter As Long
        Dim L_lngIndex As Long
        Dim L_strBasicInfor As String

        ' A failure anywhere below jumps to L0, which only hides the wait indicator. The combo
        ' then keeps whatever items were added before the error.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()

        ' The current branch always goes first, and the query below excludes it, so it is not
        ' listed twice.
        L_strBasicInfor = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(L_strBasicInfor)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                L_lngCounter = mds.Tables(0).Rows.Count
                If L_lngCounter > 0 Then
                    L_lngCounter = L_lngCounter - 1
                    For L_lngIndex = 0 To L_lngCounter Step 1
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("ItemNo")) Then
                            L_strBasicInfor = Trim(mds.Tables(0).Rows(L_lngIndex)("ItemNo").ToString)
                        Else
                            ' A null number still yields an entry such as "|Name". The code that
                            ' parses it then reads the branch number as an empty string.
                            L_strBasicInfor = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("ItemText")) Then
                            L_strBasicInfor = L_strBasicInfor & "|" & Trim(mds.Tables(0).Rows(L_lngIndex)("ItemText").ToString)
                        Else
                            L_strBasicInfor = L_strBasicInfor & "|"
                        End If
                        ComboBox1.Items.Add(L_strBasicInfor)
                    Next L_lngIndex
                End If
            End If
            mds.Clear()
        End If

        L_strBasicInfor = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting Text can raise SelectedIndexChanged, but the guard is still True here. The room
        ' types are therefore loaded only by the explicit call below.
        ComboBox1.Text = L_strBasicInfor

        Call RefreshRoomType(Trim(main_ParamList.m_strSelChainNo), False)

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshRoomType(ByVal p_strChainNo As String, ByVal p_blnKey As Boolean)
        On Error GoTo L0
        Dim L_lngCounter As Long
        Dim L_lngIndex As Long

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        ' A blank branch leaves only the all-types entry. The early exit happens before the wait
        ' indicator is shown, so nothing needs closing.
        If Trim(p_strChainNo).Length < 1 Then
            Exit Sub
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        sqlstr = "Select Type_Name From QUAVOTIX_Room_Type Where Chain_No='" & Replace(p_strChainNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, p_blnKey)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                L_lngCounter = mds.Tables(0).Rows.Count
                If L_lngCounter > 0 Then
                    L_lngCounter = L_lngCounter - 1
                    For L_lngIndex = 0 To L_lngCounter Step 1
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Type_Name")) Then
                            ' Null type names are skipped, so the list can be shorter than the
                            ' result set.
                            ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(L_lngIndex)("Type_Name").ToString))
                        End If
                    Next L_lngIndex
                End If
            End If
            mds.Clear()
        End If

        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport(ByVal p_blnKey As Boolean)
        On Error GoTo L0
        Dim L_objListItem As ListViewItem
        Dim L_strSubNo As String
        Dim L_lngCounter As Long
        Dim L_lngIndex As Long
        Dim L_dblPrice As Double
        Dim L_strStartDate As String
        Dim L_strEndDate As String
        Dim L_intSelIndex As Integer

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The previous selection position is kept so the same row index can be reselected after
        ' the reload. If nothing was selected, the first row becomes selected.
        L_intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            L_intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        L_strSubNo = Trim(ComboBox1.Text)
        L_lngCounter = InStr(L_strSubNo, "|")
        If L_lngCounter > 0 Then
            ' For example, "A01|Main" gives "A01". Text with no "|" gives an empty branch number.
            L_strSubNo = Mid(L_strSubNo, 1, L_lngCounter - 1)
        Else
            L_strSubNo = ""
        End If

        ' The arrival bound is stamped at the end of the arrival day and the departure bound at
        ' noon of the departure day. The clock times on the pickers are ignored here.
        L_strStartDate = DateTimePicker1.Value.ToString("yyyy-MM-dd") & " 23:59:59"
        L_strEndDate = DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 12:00:00"
        If Trim(m_strDefSubNo).Length > 0 Then
            sqlstr = "Select * From dbo.Web_GetRoomState('" & Replace(L_strSubNo, "'", "''") & "','" & Replace(Trim(m_strDefSubNo), "'", "''") & "','" & L_strStartDate & "'," & "'" & L_strEndDate & "')"
        Else
            sqlstr = "Select * From dbo.Web_GetRoomStateB('" & Replace(L_strSubNo, "'", "''") & "','" & L_strStartDate & "'," & "'" & L_strEndDate & "')"
        End If
        ' The type filter is applied only to a real type name. Both blank text and the all-types
        ' entry return every type.
        If (Trim(ComboBox2.Text) <> "") And (Trim(ComboBox2.Text) <> "<所有>") Then
            sqlstr = sqlstr & " Where Type_Name='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By Room_No ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, p_blnKey)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                L_lngCounter = mds.Tables(0).Rows.Count
                If L_lngCounter > 0 Then
                    L_lngCounter = L_lngCounter - 1
                    For L_lngIndex = 0 To L_lngCounter Step 1
                        L_objListItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Room_No")) Then
                            L_objListItem.Text = Trim(CStr(mds.Tables(0).Rows(L_lngIndex)("Room_No")))
                        Else
                            ' A single space is added for every null column, so each row always
                            ' has four subitems and the column positions that Button2 reads stay
                            ' fixed.
                            L_objListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Room_Name")) Then
                            L_objListItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(L_lngIndex)("Room_Name"))))
                        Else
                            L_objListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Type_Name")) Then
                            L_objListItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(L_lngIndex)("Type_Name"))))
                        Else
                            L_objListItem.SubItems.Add(" ")

                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Room_Floor")) Then
                            L_objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(L_lngIndex)("Room_Floor").ToString))
                        Else
                            L_objListItem.SubItems.Add(" ")

                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(L_lngIndex)("Modul_Price")) Then
                            L_dblPrice = CDbl(mds.Tables(0).Rows(L_lngIndex)("Modul_Price"))
                            L_objListItem.SubItems.Add(Trim(L_dblPrice.ToString))
                        Else
                            L_objListItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(L_objListItem)
                    Next L_lngIndex
                End If
            End If
            mds.Clear()
        End If

        ' The old index is reselected only if it still exists. For example, if row 5 was selected
        ' and the reload returns 3 rows, nothing is selected.
        If ListView1.Items.Count > L_intSelIndex Then
            ListView1.Items(L_intSelIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim L_lngCounter As Integer
        Dim L_strSubNo As String

        If m_blnIsFristRef = True Then Exit Sub

        L_strSubNo = Trim(ComboBox1.Text)
        L_lngCounter = InStr(L_strSubNo, "|")
        If L_lngCounter > 0 Then
            L_strSubNo = Mid(L_strSubNo, 1, L_lngCounter - 1)
        Else
            L_strSubNo = ""
        End If
        RefreshRoomType(L_strSubNo, True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim L_lngCounter As Integer
        Dim L_strSubNo As String

        If ListView1.Items.Count < 1 Then Exit Sub
        If ListView1.SelectedItems.Count < 1 Then Exit Sub

        ' Column order from RefreshReport: Text is the room number, SubItems(2) is the type and
        ' SubItems(4) is the price.
        m_strSelRoomNo = Trim(ListView1.SelectedItems(0).Text)
        m_strSelRoomType = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        m_datSelInTime = DateTimePicker1.Value
        m_datSelOutTime = DateTimePicker2.Value
        ' Val turns a placeholder space or non-numeric text into 0.
        m_fltSelRoomPrice = Val(ListView1.SelectedItems(0).SubItems(4).Text)

        L_strSubNo = Trim(ComboBox1.Text)
        L_lngCounter = InStr(L_strSubNo, "|")
        If L_lngCounter > 0 Then
            L_strSubNo = Mid(L_strSubNo, 1, L_lngCounter - 1)
        Else
            L_strSubNo = ""
        End If
        ' The branch comes from the combo's current text, re-parsed in the same way as in
        ' RefreshReport.
        m_strSelChainNo = Trim(L_strSubNo)

        m_blnUpdateFlag = True

        Call Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub DateTimePicker4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        On Error GoTo L0
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        ' The departure is set to 13:00 on the day that is a given number of nights after the
        ' arrival date. For example, arrival on day D at 09:30 with 3 nights gives 13:00 on D+3.
        ' The guard stops the DateTimePicker2 handler from recomputing the nights in turn.
        DateTimePicker2.Value = DateTimePicker1.Value.Date.AddHours(NumericUpDown1.Value * 24 + 13)
        m_blnIsFristRef = False
        Exit Sub
L0:
        ' The guard is cleared on failure too, otherwise every later date or night change would be
        ' ignored.
        m_blnIsFristRef = False
        Err.Clear()
    End Sub

    Private Sub DateTimePicker5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        On Error GoTo L0
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        ' The night count is the day difference between the departure and a point 23.5 hours
        ' before the arrival. Assigning a value outside the NumericUpDown1 range throws, and
        ' control goes to L0.
        NumericUpDown1.Value = DateDiff(DateInterval.Day, DateTimePicker1.Value.AddHours(-23.5), DateTimePicker2.Value)
        m_blnIsFristRef = False
        Exit Sub
L0:
        m_blnIsFristRef = False
        Err.Clear()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        On Error GoTo L0
        If m_blnIsFristRef = True Then Exit Sub
        ' Raised so that the DateTimePicker2 handler triggered by the assignment below does not
        ' write back to NumericUpDown1.
        m_blnIsFristRef = True
        ' As above, 2 days gives 13:00 two days after arrival.
        DateTimePicker2.Value = DateTimePicker1.Value.Date.AddHours(NumericUpDown1.Value * 24 + 13)
        m_blnIsFristRef = False
        Exit Sub
L0:
        m_blnIsFristRef = False
        Err.Clear()
    End Sub
End Class
