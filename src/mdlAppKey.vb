''' <summary>
''' Reads licence data from the database: the server clock, a timestamp built from single characters
''' scattered across three property tables, a remaining-days digit, an allowed chain count, and the
''' number of imported chains. GetKeyFromServer passes only when the server time lies inside a
''' 2.5-minute window starting at the rebuilt timestamp. GetKeyChainCountFromServer reads just the
''' counts. All functions share the module-level sqlstr and mds and write their results into
''' main_ParamList. Each function catches every error, clears it and returns its default instead of
''' throwing.
''' </summary>
Module mdlAppKey
    Private Function GetKEYServerDate() As Date
        On Error GoTo EROR
        Dim mdtServerDate As Date
        Dim sGtServerSql As String
        Dim mds As New DataSet
        ' The local clock is set first so that both the normal path and the error handler still
        ' return a date when no server value arrives.
        mdtServerDate = Now()
        sGtServerSql = "Select GetDate() As ServerDate"
        mds = GetDateSet(sGtServerSql, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerDate")) Then
                        mdtServerDate = CDate(mds.Tables(0).Rows(0).Item("ServerDate"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        mds.Dispose()
        mds = Nothing
        GetKEYServerDate = mdtServerDate
        Exit Function
' A failed query or conversion lands here. The error is cleared and the local-time fallback is
' returned to the caller.
EROR:
        mds.Dispose()
        mds = Nothing
        Err.Clear()
        GetKEYServerDate = mdtServerDate
    End Function

    Public Function GetKeyFromServer() As Boolean
        On Error GoTo EROR
        Dim m_dtm_End As Date
        Dim m_dtm_Begin As Date
        Dim dtmServerDateTime As Date
        Dim bSoftUse As Boolean = False
        '验证授权时间
        dtmServerDateTime = GetKEYServerDate()
        ' Reset first so that a missing or short id=33 row leaves the count at zero instead of an
        ' earlier value.
        main_ParamList.m_intChainAccreditCount = 0
        Dim iCol As Integer
        Dim i As Integer
        Dim lngDayCount As Integer = 0
        Dim strTemp As String
        Dim pkey As String
        Dim pkeyValue As String
        Dim strtemp1 As String
        ' Each of the twelve slots defaults to "K", which matches no case in the letter map below.
        ' An unfilled slot therefore repeats the digit produced for the slot before it; for slot 1
        ' that is "0".
        Dim pi_Column_65 As String = "K" 'P
        Dim pi_Column_44 As String = "K" 'G
        Dim pi_Column_51 As String = "K" 'Z
        Dim tmp_65 As String = "K" 'F

        Dim tmp_9 As String = "K" 'W
        Dim tmp_10 As String = "K" 'A
        Dim tmp_15 As String = "K" 'D
        Dim tmp_16 As String = "K" 'X
        Dim tmp_19 As String = "K" 'H
        Dim tmp_20 As String = "K" 'M
        Dim tmp_21 As String = "K"
        Dim tmp_22 As String = "K"
        ' Each query selects rows by id and takes one character at a fixed 1-based position of the
        ' trimmed xname. The length guard makes sure that position exists; for example, Length > 5
        ' is checked before Mid(..., 6, 1).
        sqlstr = "Select xname,id From syscolumnperties Where id=65 Or id=44 or id=51 or id=47"
        ' mds and sqlstr are not declared in this function, so every query here reuses and
        ' overwrites the same shared dataset.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCol = mds.Tables(0).Rows.Count
                If mds.Tables(0).Rows.Count > 0 Then
                    iCol -= 1
                    For i = 0 To iCol
                        ' The targets do not follow the variable names. From this table, id 65
                        ' fills slot 1, id 44 fills slot 5 (tmp_9), id 51 fills slot 7 (tmp_15)
                        ' and id 47 fills slot 12 (tmp_22). Slot positions are fixed by the
                        ' concatenation further down.
                        Select Case mds.Tables(0).Rows(i).Item("id")
                            Case 65
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 5 Then
                                    pi_Column_65 = Mid(strtemp1, 6, 1)
                                End If
                            Case 44
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 9 Then
                                    tmp_9 = Mid(strtemp1, 10, 1)
                                End If
                            Case 51
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 14 Then
                                    tmp_15 = Mid(strtemp1, 15, 1)
                                End If
                            Case 47
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 2 Then
                                    tmp_22 = Mid(strtemp1, 3, 1)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        sqlstr = "Select xname,id From ModulePerties Where id=37 Or id=11 or id=26 or id=41"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCol = mds.Tables(0).Rows.Count
                If mds.Tables(0).Rows.Count > 0 Then
                    iCol -= 1
                    For i = 0 To iCol
                        ' From this table, id 37 fills slot 2 (pi_Column_44), id 11 fills slot 4
                        ' (tmp_65), id 26 fills slot 6 (tmp_10) and id 41 fills slot 9 (tmp_19).
                        Select Case mds.Tables(0).Rows(i).Item("id")
                            Case 37
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 10 Then
                                    pi_Column_44 = Mid(strtemp1, 11, 1)
                                End If
                            Case 11
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 14 Then
                                    tmp_65 = Mid(strtemp1, 15, 1)
                                End If
                            Case 26
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 18 Then
                                    tmp_10 = Mid(strtemp1, 19, 1)
                                End If
                            Case 41
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 16 Then
                                    tmp_19 = Mid(strtemp1, 17, 1)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        sqlstr = "Select xname,id From ModuleTempPerties Where id=23 Or id=34 or id=29 or id=71 or id=19 OR id=33"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCol = mds.Tables(0).Rows.Count
                If mds.Tables(0).Rows.Count > 0 Then
                    iCol -= 1
                    For i = 0 To iCol
                        ' From this table, id 23, 34, 29 and 71 fill slots 3, 8, 10 and 11. Ids 19
                        ' and 33 carry the day count and the chain count instead of timestamp
                        ' characters.
                        Select Case mds.Tables(0).Rows(i).Item("id")
                            Case 23
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 13 Then
                                    pi_Column_51 = Mid(strtemp1, 14, 1)
                                End If
                            Case 34
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 8 Then
                                    tmp_16 = Mid(strtemp1, 9, 1)
                                End If
                            Case 29
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 5 Then
                                    tmp_20 = Mid(strtemp1, 6, 1)
                                End If
                            Case 71
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 8 Then
                                    tmp_21 = Mid(strtemp1, 9, 1)
                                End If
                            Case 19
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 19 Then
                                    ' Val of a single character gives a value from 0 to 9. A
                                    ' non-digit gives 0, which later triggers the remaining-days
                                    ' warning.
                                    lngDayCount = Val(Mid(strtemp1, 20, 1))
                                End If
                            Case 33
                                strtemp1 = Trim(mds.Tables(0).Rows(i).Item("xname"))
                                If strtemp1.Length > 19 Then
                                    ' Val reads the leading digits of the three characters, so
                                    ' "05x" gives 5 and "abc" gives 0.
                                    main_ParamList.m_intChainAccreditCount = Val(Mid(strtemp1, 20, 3))
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Joins the slots in order 1 to 12 into one 12-character string held in pi_Column_65.
        pi_Column_65 += pi_Column_44 + pi_Column_51 + tmp_65 + tmp_9 + tmp_10 + tmp_15 + tmp_16 + tmp_19 + tmp_20 + tmp_21 + tmp_22

        pkeyValue = ""
        strtemp = "0"
        ' Each letter is mapped to one digit. strtemp is not reset inside the loop, so an
        ' unmatched character copies the previous digit: "GZ" gives "12" and "GK" gives "11".
        iCol = pi_Column_65.Length
        For i = 1 To iCol
            strtemp1 = Mid(pi_Column_65, i, 1)
            Select Case strtemp1
                Case "P" : strtemp = "0"
                Case "G" : strtemp = "1"
                Case "Z" : strtemp = "2"
                Case "F" : strtemp = "3"

                Case "W" : strtemp = "4"
                Case "A" : strtemp = "5"
                Case "D" : strtemp = "6"
                Case "X" : strtemp = "7"
                Case "H" : strtemp = "8"
                Case "M" : strtemp = "9"
            End Select
            pkeyValue += strtemp
        Next
        ' Splits the digit string into a yyyy-MM-dd HH:mm text, taking digits 1–4 as the year, 5–6
        ' as the month, 7–8 as the day, 9–10 as the hour and 11–12 as the minutes.
        pkey = Mid(pkeyValue, 1, 4) & "-" & Mid(pkeyValue, 5, 2) & "-" & Mid(pkeyValue, 7, 2) & " " & _
            Mid(pkeyValue, 9, 2) & ":" & Mid(pkeyValue, 11, 2)
        ' If the digits do not form a valid date, for example month 13, CDate raises an error and
        ' the handler returns False.
        m_dtm_Begin = CDate(pkey)
        ' Both ends of the comparison are inclusive, so a server time exactly at the start or
        ' exactly 2.5 minutes later still passes.
        m_dtm_End = m_dtm_Begin.AddMinutes(2.5)
        If m_dtm_End >= dtmServerDateTime And dtmServerDateTime >= m_dtm_Begin Then
            '控制系统时间提示
            If lngDayCount < 9 Then '授权提示
                MsgBox("系统提醒:" & vbCrLf & vbCrLf & "您还有 " & Trim(lngDayCount.ToString) & " 天使用该系统的权限，请与软件提供商联系！", vbExclamation, "提示")
            End If
            bSoftUse = True
        End If
        GetKeyFromServer = bSoftUse
        Exit Function
' Any error, including a bad timestamp conversion, clears the error and returns False.
EROR:
        Err.Clear()
        GetKeyFromServer = bSoftUse
    End Function

    ''' <summary>
    ''' Loads the allowed chain count from ModuleTempPerties id 33 and the number of Chain_Infor
    ''' rows into main_ParamList. Both values are zeroed first, so a failed query leaves 0. The
    ''' Boolean result keeps its initial False; the counts are returned through main_ParamList.
    ''' </summary>
    Public Function GetKeyChainCountFromServer() As Boolean
        On Error GoTo EROR
        Dim bSoftUse As Boolean = False
        main_ParamList.m_intChainAccreditCount = 0
        main_ParamList.m_intChainSoftCount = 0
        '获取授权数
        sqlstr = "Select xname From ModuleTempPerties Where id=33"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("xname")) Then
                        Dim strTemp As String = Trim(mds.Tables(0).Rows(0).Item("xname"))
                        If strTemp.Length > 19 Then
                            ' Uses the same position (20) and length (3) as GetKeyFromServer, so
                            ' both functions derive the same allowed count from one row.
                            main_ParamList.m_intChainAccreditCount = Val(Mid(strTemp, 20, 3))
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If

        '获取导入数
        sqlstr = "SELECT COUNT(Chain_No)AS ChainCount FROM Chain_Infor"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ChainCount")) Then
                        ' COUNT always yields one row. The value is converted implicitly into the
                        ' numeric field.
                        main_ParamList.m_intChainSoftCount = mds.Tables(0).Rows(0).Item("ChainCount")
                    End If
                End If
            End If
            mds.Clear()
        End If

        GetKeyChainCountFromServer = bSoftUse
        Exit Function
' An error here leaves whichever counts were already assigned and returns False.
EROR:
        Err.Clear()
        GetKeyChainCountFromServer = bSoftUse
    End Function
End Module
