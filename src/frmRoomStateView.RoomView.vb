' Shows a grid of room tiles for one branch, with room types and the branch's web-transfer status
' read from the database. On load, InitBasic fills the branch list with "number|name" entries.
' RefreshRoomType fills the type list, LoadRoomSuitView lays out the tiles hidden, RefreshRoomView
' fills them from a query, and RefreshChainState updates the status labels. Each refresh parses
' the branch number from ComboBox1's text. Each also builds its SQL in the shared sqlstr and reads
' results into the shared mds dataset, clearing it afterwards so the next query can reuse it.
Partial Public Class frmRoomStateView
    Inherits System.Windows.Forms.Form

    Private Sub frmRoomStateView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Setting ComboBox1.Text inside InitBasic can raise SelectedIndexChanged, so the flag
        ' stays True until all load-time refreshes finish and the handler exits early instead of
        ' refreshing twice.
        m_blnIsFristRefresh = True
        Call InitBasic()
        ' The branch list is editable only when both parameters are set; in every other case it
        ' stays locked to the branch chosen when the form opened.
        If main_ParamList.m_blnIsAllChain Then
            If main_ParamList.m_blnReportCanSelChain Then '可以选择分店
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' The Boolean is handed straight to GetDateSet; the load path passes False, while
        ' refreshes started by the user (button or branch change) pass True.
        Call RefreshRoomType(False)
        ' Tiles must be positioned before RefreshRoomView runs, because that method fills tiles by
        ' their index in RoomView.Controls and only makes used ones visible.
        Call LoadRoomSuitView()
        Call RefreshRoomView(False)
        Call RefreshChainState()
        m_blnIsFristRefresh = False
    End Sub
    ''' <summary>
    ''' Uses fixed margins of 7 and 27 pixels for the form border and caption, with RoomView kept 2
    ''' pixels inside GroupBox2. For example, an 800x600 form with GroupBox2.Top at 80 gives
    ''' GroupBox2 a width of 793 and a height of 600-80-27=493.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        RoomView.Width = GroupBox2.Width - RoomView.Left - 2
        RoomView.Height = GroupBox2.Height - RoomView.Top - 2
    End Sub
    Private Sub frmRoomStateView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' The current branch is added first, then every other branch from Chain_Infor, since the Where
    ''' clause excludes the current one. Any error jumps to L0, which closes the wait indicator and
    ''' discards the error, so the list may be left partly filled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Dim strTemp As String, i As Long, mintI As Long
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...")
        ComboBox1.Items.Clear()
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Single quotes are doubled so the branch number stays inside the SQL string literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                mintI = mds.Tables(0).Rows.Count
                If mintI > 0 Then
                    mintI = mintI - 1
                    For i = 0 To mintI
                        ' A null number gives an entry such as "|Name" and a null name gives
                        ' "No|", so every entry still contains the separator the refresh methods
                        ' split on.
                        If (IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False) Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                        Else
                            strTemp = ""
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) = False) Then
                            strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                        Else
                            strTemp = strTemp & "|"
                        End If
                        ComboBox1.Items.Add(strTemp)
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' The text is reset to the current branch so that later parsing finds its number before
        ' the first "|".
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Text = strTemp
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reloads ComboBox2 with the room types of the branch in ComboBox1, sorted by name, always
    ''' leaving "&lt;所有&gt;" selected.
    ''' </summary>
    Private Sub RefreshRoomType(ByVal p_blnKey As Boolean)
        On Error GoTo L0
        Dim strTemp As String, strText As String, i As Long, mintI As Long
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...")
        strText = Trim(ComboBox1.Text)
        ' Keeps the text before the first "|": "001|Main" becomes "001". Text without a separator
        ' becomes empty, and "<所有>" passes through unchanged as the branch value.
        If strText <> "<所有>" Then
            i = InStr(strText, "|")
            If i > 0 Then
                strText = Mid(strText, 1, i - 1)
            Else
                strText = ""
            End If
        End If
        ComboBox2.Items.Clear()
        ' "<所有>" is the first entry; RefreshRoomView treats it, like empty text, as no type
        ' filter.
        ComboBox2.Items.Add("<所有>")
        sqlstr = " Select Type_Name FRom QUAVOTIX_Room_Type Where Chain_No='" & Replace(strText, "'", "''") & "'"
        sqlstr = sqlstr & " Order By Type_Name ASC"
        mds = GetDateSet(sqlstr, p_blnKey)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                mintI = mds.Tables(0).Rows.Count
                If mintI > 0 Then
                    mintI = mintI - 1
                    For i = 0 To mintI
                        If (IsDBNull(mds.Tables(0).Rows(i).Item("Type_Name")) = False) Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("Type_Name").ToString)
                        Else
                            strTemp = ""
                        End If
                        ComboBox2.Items.Add(strTemp)
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' Reselecting "<所有>" after every reload means a branch change always drops the previous
        ' type filter.
        ComboBox2.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The grid and the status labels are refreshed only here on demand; a branch change alone
        ' does not refill the tiles.
        Call RefreshRoomView(True)
        Call RefreshChainState()
    End Sub
    Private Sub mRoomSuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles RoomNo18.Click, RoomNo17.Click, RoomNo16.Click, RoomNo15.Click, RoomNo14.Click, RoomNo13.Click, RoomNo12.Click, RoomNo11.Click, RoomNo10.Click, _
    RoomNoJ0.Click, RoomNoI9.Click, RoomNoI8.Click, RoomNoI7.Click, RoomNoI6.Click, RoomNoI5.Click, RoomNoI4.Click, RoomNoI3.Click, RoomNoI2.Click, RoomNoI1.Click, RoomNoI0.Click, _
    RoomNoH9.Click, RoomNoH8.Click, RoomNoH7.Click, RoomNoH6.Click, RoomNoH5.Click, RoomNoH4.Click, RoomNoH3.Click, RoomNoH2.Click, RoomNoH1.Click, RoomNoH0.Click, _
    RoomNoG9.Click, RoomNoG8.Click, RoomNoG7.Click, RoomNoG6.Click, RoomNoG5.Click, RoomNoG4.Click, RoomNoG3.Click, RoomNoG2.Click, RoomNoG1.Click, RoomNoG0.Click, _
    RoomNoF9.Click, RoomNoF8.Click, RoomNoF7.Click, RoomNoF6.Click, RoomNoF5.Click, RoomNoF4.Click, RoomNoF3.Click, RoomNoF2.Click, RoomNoF1.Click, RoomNoF0.Click, _
    RoomNoE9.Click, RoomNoE8.Click, RoomNoE7.Click, RoomNoE6.Click, RoomNoE5.Click, RoomNoE4.Click, RoomNoE3.Click, RoomNoE2.Click, RoomNoE1.Click, RoomNoE0.Click, _
    RoomNoD9.Click, RoomNoD8.Click, RoomNoD7.Click, RoomNoD6.Click, RoomNoD5.Click, RoomNoD4.Click, RoomNoD3.Click, RoomNoD2.Click, RoomNoD1.Click, RoomNoD0.Click, _
    RoomNoC9.Click, RoomNoC8.Click, RoomNoC7.Click, RoomNoC6.Click, RoomNoC5.Click, RoomNoC4.Click, RoomNoC3.Click, RoomNoC2.Click, RoomNoC1.Click, RoomNoC0.Click, _
    RoomNoB9.Click, RoomNoB8.Click, RoomNoB7.Click, RoomNoB6.Click, RoomNoB5.Click, RoomNoB4.Click, RoomNoB3.Click, RoomNoB2.Click, RoomNoB1.Click, RoomNoB0.Click, _
    RoomNoA9.Click, RoomNoA8.Click, RoomNoA7.Click, RoomNoA6.Click, RoomNoA5.Click, RoomNoA4.Click, RoomNoA3.Click, RoomNoA2.Click, RoomNoA1.Click, RoomNoA0.Click, _
    RoomNo09.Click, RoomNo08.Click, RoomNo07.Click, RoomNo06.Click, RoomNo05.Click, RoomNo04.Click, RoomNo03.Click, RoomNo02.Click, RoomNo01.Click, _
    RoomNo99.Click, RoomNo98.Click, RoomNo97.Click, RoomNo96.Click, RoomNo95.Click, RoomNo94.Click, RoomNo93.Click, RoomNo92.Click, RoomNo91.Click, RoomNo90.Click, _
    RoomNo89.Click, RoomNo88.Click, RoomNo87.Click, RoomNo86.Click, RoomNo85.Click, RoomNo84.Click, RoomNo83.Click, RoomNo82.Click, RoomNo81.Click, RoomNo80.Click, _
    RoomNo79.Click, RoomNo78.Click, RoomNo77.Click, RoomNo76.Click, RoomNo75.Click, RoomNo74.Click, RoomNo73.Click, RoomNo72.Click, RoomNo71.Click, RoomNo70.Click, _
    RoomNo69.Click, RoomNo68.Click, RoomNo67.Click, RoomNo66.Click, RoomNo65.Click, RoomNo64.Click, RoomNo63.Click, RoomNo62.Click, RoomNo61.Click, RoomNo60.Click, _
    RoomNo59.Click, RoomNo58.Click, RoomNo57.Click, RoomNo56.Click, RoomNo55.Click, RoomNo54.Click, RoomNo53.Click, RoomNo52.Click, RoomNo51.Click, RoomNo50.Click, _
    RoomNo49.Click, RoomNo48.Click, RoomNo47.Click, RoomNo46.Click, RoomNo45.Click, RoomNo44.Click, RoomNo43.Click, RoomNo42.Click, RoomNo41.Click, RoomNo40.Click, _
    RoomNo39.Click, RoomNo38.Click, RoomNo37.Click, RoomNo36.Click, RoomNo35.Click, RoomNo34.Click, RoomNo33.Click, RoomNo32.Click, RoomNo31.Click, RoomNo30.Click, _
    RoomNo29.Click, RoomNo28.Click, RoomNo27.Click, RoomNo26.Click, RoomNo25.Click, RoomNo24.Click, RoomNo23.Click, RoomNo22.Click, RoomNo21.Click, RoomNo20.Click, _
    RoomNo19.Click
        ' sender is typed Object, so the tile fields below are read through late binding. A sender
        ' without these members raises an error that L0 discards.
        On Error GoTo L0
        Dim strRoomNo As String, strRoomType As String, strState As String
        Dim blnIsAllDayVip As Boolean, blnIsTimeVip As Boolean
        Dim intBookID As Integer
        intBookID = 0
        strRoomNo = Trim(sender.m_strRoomNo)
        strRoomType = Trim(sender.m_strRoomType)
        strState = Trim(sender.m_strStateName)
        blnIsAllDayVip = sender.m_blnCanSiteAllDayRoom
        blnIsTimeVip = sender.m_blnCanSiteTimeRoom
        If strState = "空房" Then
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Places the tiles of RoomView in a grid, in control order. Each cell is RoomNo01's size plus
    ''' a 2-pixel gap, and a row wraps after m_intRoomRowCount tiles. For example, with 60x40 tiles
    ''' and a count of 10, cells are 62x42, and control 12 lands in column 2, row 1, at Left 124,
    ''' Top 42. A count of 0 or less never matches the wrap test, so all tiles stay on one row.
    ''' </summary>
    Private Sub LoadRoomSuitView()
        Dim i As Integer, j As Integer
        Dim intRow As Long, intColumn As Long, lngTop As Long, lngLeft As Long
        Dim lngWidth As Long, lngHeight As Long
        intRow = 0
        intColumn = 0
        lngWidth = RoomNo01.Width + 2
        lngHeight = RoomNo01.Height + 2
        i = RoomView.Controls.Count
        If i > 0 Then
            i = i - 1
            For j = 0 To i
                lngLeft = intColumn * lngWidth
                lngTop = intRow * lngHeight
                RoomView.Controls(j).Left = lngLeft
                RoomView.Controls(j).Top = lngTop
                RoomView.Controls(j).Width = lngWidth - 2
                RoomView.Controls(j).Height = lngHeight - 2
                RoomView.Controls(j).TabIndex = j + 1
                ' Tiles start hidden; RefreshRoomView shows only the ones it assigns a room to.
                RoomView.Controls(j).Visible = False
                If intColumn = main_ParamList.m_intRoomRowCount - 1 Then
                    intColumn = 0
                    intRow = intRow + 1
                Else
                    intColumn = intColumn + 1
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills tiles in order with rooms of the selected branch, sorted by building, floor, floor
    ''' number and room number, optionally limited to one type. Rows beyond the number of tiles are
    ''' dropped. Rows with a null Room_No are skipped without using up a tile.
    ''' </summary>
    Private Sub RefreshRoomView(ByVal p_blnKey As Boolean)
        On Error GoTo L0
        Dim strTemp As String, strRoomNo As String, strRoomType As String, strStateName As String
        Dim strText As String, k As Integer, i As Integer, j As Integer
        Dim blnTemp As Boolean
        Dim mRoomSuit As RoomSuit
        strText = Trim(ComboBox1.Text)
        If strText <> "<所有>" Then
            k = InStr(strText, "|")
            If k > 0 Then
                strText = Mid(strText, 1, k - 1)
            Else
                strText = ""
            End If
        End If

        k = RoomView.Controls.Count
        If k > 0 Then
            i = 0
            sqlstr = "SELECT a.Room_No,a.Room_Name,a.Type_Name,a.State_Name,a.Keep_Flag,"
            sqlstr = sqlstr & "c.Room_Price,c.Normal_Price,a.VIP_Flag,a.Dirty_Flg,a.VIP_BookFlg,"
            sqlstr = sqlstr & "c.TypeCode,a.VIP_CanTimeRoom,a.VIP_CanAllDay From QUAVOTIX_Room_Inform a"
            sqlstr = sqlstr & " INNER JOIN QUAVOTIX_Room_Type c ON a.Type_Name = c.Type_Name"
            ' Both tables are restricted to the same branch, so a type name shared with another
            ' branch cannot join to that branch's price rows.
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(strText, "'", "''") & "' And c.Chain_No='" & Replace(strText, "'", "''") & "'"
            If (Trim(ComboBox2.Text) <> "<所有>") And _
                (Trim(ComboBox2.Text) <> "") Then
                sqlstr = sqlstr & " And a.Type_Name='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            sqlstr = sqlstr & " Order By a.Build_Name ASC,a.Room_Floor ASC,a.Floor_No ASC,a.Room_No ASC"
            mds = GetDateSet(sqlstr, p_blnKey)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    j = mds.Tables(0).Rows.Count
                    If j > 0 Then
                        j = j - 1
                        For intI As Integer = 0 To j
                            ' i counts tiles already filled; once it reaches the tile count k, the
                            ' remaining rows are ignored.
                            If i >= k Then Exit For
                            If (IsDBNull(mds.Tables(0).Rows(intI).Item("Room_No")) = False) Then
                                ' Every control in RoomView is assumed to be a RoomSuit; any other
                                ' control fails this assignment and sends execution to L0.
                                mRoomSuit = RoomView.Controls(i)
                                mRoomSuit.m_strRoomNo = Trim(CStr(mds.Tables(0).Rows(intI).Item("Room_No")))
                                If (IsDBNull(mds.Tables(0).Rows(intI).Item("Type_Name")) = False) Then
                                    mRoomSuit.m_strRoomType = Trim(CStr(mds.Tables(0).Rows(intI).Item("Type_Name")))
                                Else
                                    mRoomSuit.m_strRoomType = ""
                                End If
                                If (IsDBNull(mds.Tables(0).Rows(intI).Item("State_Name")) = False) Then
                                    strTemp = Trim(CStr(mds.Tables(0).Rows(intI).Item("State_Name")))
                                Else
                                    strTemp = ""
                                End If
                                mRoomSuit.m_strStateName = strTemp
                                blnTemp = False
                                If (IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_CanTimeRoom")) = False) Then
                                    ' A value above zero counts as permitted; null, zero and
                                    ' negative values all leave the flag False.
                                    If mds.Tables(0).Rows(intI).Item("VIP_CanTimeRoom") > 0 Then
                                        blnTemp = True
                                    End If
                                End If
                                mRoomSuit.m_blnCanSiteTimeRoom = blnTemp
                                blnTemp = False
                                If (IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_CanAllDay")) = False) Then
                                    If mds.Tables(0).Rows(intI).Item("VIP_CanAllDay") > 0 Then
                                        blnTemp = True
                                    End If
                                End If
                                mRoomSuit.m_blnCanSiteAllDayRoom = blnTemp
                                ' The tile is repainted with its new values before it is shown.
                                mRoomSuit.Refresh()
                                mRoomSuit.Visible = True
                                i = i + 1
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If
            ' Tiles from the first unused index to the end are cleared to "空闲" and hidden, so
            ' rooms from an earlier, larger result do not linger. For example, with 150 tiles and
            ' 42 rooms, tiles 42 to 149 are cleared.
            j = i
            If j < k Then
                k = k - 1
                For i = j To k
                    mRoomSuit = RoomView.Controls(i)
                    mRoomSuit.m_strRoomNo = ""
                    mRoomSuit.m_strRoomType = ""
                    mRoomSuit.m_strStateName = "空闲"
                    mRoomSuit.Visible = False
                Next i
            End If
        End If
        Exit Sub
L0:
        ' On error, tiles filled so far keep their new values and the rest keep whatever the
        ' previous refresh left in them.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        Err.Clear()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Ignored while the form is loading. Afterwards, a branch change reloads the type list and
        ' the status labels but leaves the tiles until Button1 is pressed.
        If m_blnIsFristRefresh = True Then Exit Sub
        Call RefreshRoomType(True)
        Call RefreshChainState()
    End Sub
    ''' <summary>
    ''' Reads the web-transfer state and dates of the selected branch, counting only branches with
    ''' Web_Enabled above zero. If no row matches, the labels keep their previous text and are only
    ''' repainted.
    ''' </summary>
    Private Sub RefreshChainState()
        On Error GoTo L0
        Dim strTemp As String
        Dim intWeb_State As Integer, dtmWeb_Date As Date, dtmWebCheck_Date As Date
        Dim dtmHotelDate As Date, dtmServerTime As Date
        strTemp = Trim(ComboBox1.Text)
        If strTemp <> "<所有>" Then
            Dim i As Integer
            i = InStr(strTemp, "|")
            If i > 0 Then
                strTemp = Mid(strTemp, 1, i - 1)
            Else
                strTemp = ""
            End If
        End If
        sqlstr = "Select Web_State,Web_Date,HotelDate,GetDate() As ServerTime From Chain_Infor Where Web_Enabled>0 And "
        sqlstr = sqlstr & "Chain_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("Web_State")) = False) Then
                        intWeb_State = mds.Tables(0).Rows(0).Item("Web_State")
                    Else
                        intWeb_State = 0
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("Web_Date")) = False) Then
                        dtmWeb_Date = mds.Tables(0).Rows(0).Item("Web_Date")
                    Else
                        ' A null date falls back to a fixed date assigned from a string through
                        ' implicit conversion; the same applies to HotelDate and ServerTime.
                        dtmWeb_Date = "2001-01-01"
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("HotelDate")) = False) Then
                        dtmHotelDate = mds.Tables(0).Rows(0).Item("HotelDate")
                    Else
                        dtmHotelDate = "2001-01-01"
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) = False) Then
                        dtmServerTime = mds.Tables(0).Rows(0).Item("ServerTime")
                    Else
                        dtmServerTime = "2001-01-01"
                    End If
                    ' A status counts as current only if Web_Date is within five minutes of the
                    ' server clock. For example, at server time 10:00 the cut-off is 9:55: a
                    ' Web_Date of 9:54 forces state 0, while 9:56 keeps the stored state.
                    dtmServerTime = dtmServerTime.AddMinutes(-5)
                    If dtmServerTime > dtmWeb_Date Then
                        intWeb_State = 0
                    End If
                    ' Any state other than 1, 2 or 3, including the forced 0, is shown as "停止".
                    Select Case intWeb_State
                        Case 1
                            LabelW1.Text = "传输"
                        Case 2
                            LabelW1.Text = "完成"
                        Case 3
                            LabelW1.Text = "错误"
                        Case Else
                            LabelW1.Text = "停止"
                    End Select
                    LabelW2.Text = Format(dtmWeb_Date, "yyyy-MM-dd HH:mm:ss")
                    LabelW3.Text = Format(dtmHotelDate, "yyyy-MM-dd")
                End If
            End If
            mds.Clear()
        End If
        ' Repainting the labels at once shows the new values without waiting for the next paint
        ' cycle.
        LabelW1.Refresh()
        LabelW2.Refresh()
        LabelW3.Refresh()
        Exit Sub
L0:
        ' The error path also closes the shared wait indicator and discards the error, leaving the
        ' labels unchanged.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens the booking editor modally in new-booking mode and disposes it once the dialog
        ' closes.
        Dim frmYhuinRegFm As New frmBookEdit
        frmYhuinRegFm.m_blnNewBookFlag = True
        frmYhuinRegFm.m_strListNo = "0"
        Call frmYhuinRegFm.ShowDialog()
        Call frmYhuinRegFm.Dispose()
        frmYhuinRegFm = Nothing
    End Sub

End Class
