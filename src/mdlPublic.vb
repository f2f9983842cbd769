Imports System.IO
Imports DevComponents.DotNetBar
''' <summary>
''' Holds the program's shared helpers: cleanup of global state on exit, small UI helpers (toasts,
''' form icons, ListView sorting, combo boxes), permission checks against the main_user table, and
''' database lookups for server time, chain names, bill numbers and licensed modules. Each lookup
''' builds its SQL in the shared sqlstr, fills the shared mds through GetDateSet, reads the first
''' row and then clears mds, so one lookup must finish before the next begins. Most members use On
''' Error to swallow failures and return whatever default they set first, such as False, "" or Now.
''' The selected chain and user come from main_ParamList, which ReleaseSystem saves and then drops.
''' </summary>
Module mdlPublic
    ''' <summary>
    ''' With Ansi marshalling, the string is converted to the ANSI code page before the call, so the
    ''' result counts ANSI bytes rather than .NET characters.
    ''' </summary>
    Public Declare Ansi Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As String) As Integer
    ''' <summary>
    ''' Shared by every helper here for user, chain and path values. ReleaseSystem sets it to
    ''' Nothing, so a helper that runs after that fails inside its error handler and returns its
    ''' default.
    ''' </summary>
    Public main_ParamList As New clsParamList
    ''' <summary>
    ''' When False, ReleaseSystem drops the parameters without saving them.
    ''' </summary>
    Public main_blnSaveConfig As Boolean = True
    Public Const conMsgTitle As String = "提示"
    Public Const DataSource_Local As Integer = 0 '本地数据库
    Public Const DataSource_NetWork As Integer = 1 '远程服务
    ''' <summary>
    ''' Order matters here. Parameters are saved while main_ParamList still exists. webQUAVOTIXService
    ''' must not already be Nothing (as DisposeWebService leaves it), because Close below has no
    ''' error handler.
    ''' </summary>
    Public Sub ReleaseSystem()
        '释放系统及缓存
        If main_blnSaveConfig Then main_ParamList.SaveParamInfor()
        main_ParamList = Nothing
        Threading.Thread.Sleep(30)
        objDBConn = Nothing
        ' Each data set is cleared before it is disposed. The Nothing checks let ReleaseSystem run
        ' even if the data was never loaded.
        If Not mds Is Nothing Then
            mds.Clear()
            mds.Dispose()
        End If
        mds = Nothing
        If Not main_user Is Nothing Then
            main_user.Clear()
            main_user.Dispose()
        End If
        main_user = Nothing
        webQUAVOTIXService.Close()
        webQUAVOTIXService = Nothing
    End Sub
    ''' <summary>
    ''' Any failure is swallowed, so showing a toast never interrupts the caller. p_intDelay is
    ''' passed through unchanged as the toast's display time.
    ''' </summary>
    Public Sub ShowTostMessage(ByVal p_Parent As Windows.Forms.Control, ByVal p_strMsg As String, Optional ByVal p_intDelay As Integer = 500, Optional ByVal p_blnCenter As Boolean = True)
        On Error GoTo DBErr
        ' p_blnCenter only chooses the position: the middle of p_Parent, or its bottom-left
        ' corner.
        If p_blnCenter Then
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, eToastGlowColor.Blue, eToastPosition.MiddleCenter)
        Else
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, eToastGlowColor.Blue, eToastPosition.BottomLeft)
        End If
        Exit Sub
DBErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''//////////设置窗体图标[********************]//////////'
    Public Sub SetFormIcon(ByVal p_frmForm As Form)
        On Error GoTo DBErr
        ' The icon is taken from frmMain. If that fails, the error is swallowed and the form keeps
        ' its own icon.
        p_frmForm.Icon = frmMain.Icon
        Exit Sub
DBErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''//////////刷新排序ListView控件[********************]//////////'
    Public Sub ListViewSetOrder(ByVal p_lvListView As ListView, ByVal p_intColumn As Integer)
        On Error GoTo DBErr
        ' The comparer sorts on column p_intColumn. For a list whose Sorting is Ascending, the
        ' comparer gets bAscending = True and the property becomes Descending, so the next call
        ' passes False.
        Dim clsListViewSortTemp As New clsListViewSort(p_intColumn)
        ' The comparer gets the direction as it was before the flip below, not the new one.
        clsListViewSortTemp.bAscending = (p_lvListView.Sorting = SortOrder.Ascending)
        If clsListViewSortTemp.bAscending Then
            p_lvListView.Sorting = SortOrder.Descending
        Else
            p_lvListView.Sorting = SortOrder.Ascending
        End If
        ' Assigning the comparer sorts the items at once. Clearing it afterwards keeps that order
        ' and does not hold on to the comparer.
        p_lvListView.ListViewItemSorter = clsListViewSortTemp
        p_lvListView.ListViewItemSorter = Nothing
        clsListViewSortTemp = Nothing
        Exit Sub
DBErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''//////////点击反显选中按钮时判断使用该功能是否有权限[********************]//////////'
    Public Function GetUserLimits(ByVal p_strModulName As String) As Boolean
        On Error GoTo DBError
        ' The result stays False when main_user holds no table or no rows, when no module name
        ' matches, when Use_Flag is null, or when an error occurs.
        Dim i, intCount As Long
        GetUserLimits = False
        If Not main_user Is Nothing Then
            If main_user.Tables.Count > 0 Then
                intCount = main_user.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For i = 0 To intCount
                        ' Only the first row whose trimmed module name matches decides. The
                        ' parameter itself is not trimmed.
                        If Trim(main_user.Tables(0).Rows(i)("Modul_Name")) = p_strModulName Then
                            ' A null Use_Flag leaves the loop with the result still False.
                            If IsDBNull(main_user.Tables(0).Rows(i)("Use_Flag")) Then Exit For
                            ' Any value above zero grants the module. Zero or a negative value
                            ' denies it.
                            If main_user.Tables(0).Rows(i)("Use_Flag") > 0 Then
                                Return True
                            Else
                                Return False
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
        Else
            ' The message appears only when the user data was never loaded, not when the module is
            ' simply absent.
            MsgBox("请重新登录系统,权限资源加载失败！", MsgBoxStyle.Exclamation, "提示")
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    ''//////////记录登录使用功能信息Used_Record[********************]//////////'
    Public Function WriteUsedInform(ByVal p_KeyFlag As Boolean, ByVal p_strUsedInfor As String) As Boolean
        On Error GoTo DBError
        WriteUsedInform = False
        ' Start_Time and End_Time both take the server's current time. Remarks stores
        ' "UserNo:info". Every value has its single quotes doubled before it is embedded in the
        ' SQL.
        sqlstr = "Insert Into Used_Record(User_Name,Start_Time,End_Time,WorkStateIp,WorkStateName,Remarks,Chain_No)"
        sqlstr = sqlstr & " Values('" & Replace(main_ParamList.m_strUserName, "'", "''") & "',GetDate(),GetDate(),'"
        sqlstr = sqlstr & Replace(main_ParamList.m_strComputerIp, "'", "''") & "','" & Replace(main_ParamList.m_strComputerName, "'", "''") & "','"
        sqlstr = sqlstr & Replace(main_ParamList.m_strUserNo, "'", "''") & ":" & Replace(p_strUsedInfor, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "')"
        ' The result is RunCommSql's result, with p_KeyFlag passed through. An error while
        ' building the text returns False.
        WriteUsedInform = RunCommSql(sqlstr, p_KeyFlag, False)
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////显示工作人员图片[********************]//////////'
    Public Sub ShowManPictureOnly(ByVal p_pboxTemp As PictureBox)
        On Error GoTo DBError
        Dim strFileName As String
        ' The picture is always zp.bmp in the application folder. If the file is missing, the
        ' error is swallowed and the picture box keeps its current image and visibility.
        strFileName = main_ParamList.m_strAppPath & "\zp.bmp"
        ' The file is copied into memory so it is closed straight after reading. The MemoryStream
        ' stays open because the Image reads from it for as long as it lives.
        Dim stmTemp As New FileStream(strFileName, FileMode.Open, FileAccess.Read)
        Using stmTemp
            ' A dimension of Length - 1 gives exactly Length bytes. An empty file gives a
            ' zero-length array, Image.FromStream then fails, and the handler swallows the error.
            Dim bteImageData(stmTemp.Length - 1) As Byte
            stmTemp.Read(bteImageData, 0, CInt(stmTemp.Length))
            stmTemp.Close()
            Dim msTemp As New MemoryStream(bteImageData)
            p_pboxTemp.Image = Image.FromStream(msTemp)
        End Using
        ' The box is shown only after the image has loaded.
        p_pboxTemp.Visible = True
        Exit Sub
DBError:
        Err.Clear()
        Exit Sub
    End Sub
    ''//////////返回固定长度字符串[********************]//////////'
    Public Function FormatStrLength(ByVal p_strTemp As String, ByVal p_intLength As Integer, ByVal p_blnRight As Boolean) As String
        On Error GoTo DBError
        FormatStrLength = p_strTemp
        Dim intLen As Integer
        intLen = p_strTemp.Length
        ' Text already at or above p_intLength comes back unchanged and is never cut. Example:
        ' "AB" with length 5 gives "AB   " when p_blnRight is set, and "   AB" when it is not.
        If intLen < p_intLength Then
            If p_blnRight Then
                FormatStrLength = p_strTemp & Space(p_intLength - intLen)
            Else
                FormatStrLength = Space(p_intLength - intLen) & p_strTemp
            End If
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////获取服务器时间[********************]//////////'
    Public Function GetServerDate(Optional ByVal p_blnKeyFlag As Boolean = True) As Date
        On Error GoTo DBError
        ' Local time is the fallback whenever the query fails or returns nothing or null, so the
        ' caller cannot tell which clock it got.
        GetServerDate = Now
        sqlstr = "Select GetDate() As ServerDate"
        ' mds and sqlstr are shared by every lookup in these modules, so a result must be read
        ' before the next lookup runs; the Clear below empties it.
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ServerDate")) Then GetServerDate = CDate(mds.Tables(0).Rows(0)("ServerDate"))
                End If
            End If
            mds.Clear()
        End If
        Exit Function
DBError:
    End Function
    '//////////得到连锁名称[********************]//////////'
    Public Function GetChainNameFormChainNo(ByVal p_strChainNo As String, Optional ByVal p_blnKeyFlag As Boolean = False) As String
        On Error GoTo DBError
        GetChainNameFormChainNo = ""
        ' A blank chain number returns "" without querying.
        If Trim(p_strChainNo).Length = 0 Then Exit Function
        ' The number is trimmed and its quotes doubled. No matching row gives "".
        sqlstr = "Select Chain_Name FROM Chain_Infor WHERE Chain_No='" & Replace(Trim(p_strChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then GetChainNameFormChainNo = mds.Tables(0).Rows(0)("Chain_Name")
                End If
            End If
            mds.Clear()
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '/////新的获取盘点/调价/报损单号(增加按连锁区分([********************]//////////'
    Public Function GetNewPosStockBillNo(ByVal p_blnKeyFlag As Boolean, _
                                         ByVal p_intBillType As Integer, _
                                         ByVal p_strChainNo As String) As String
        On Error GoTo DBError
        GetNewPosStockBillNo = ""
        ' The bill type is an integer, so it goes in unquoted. The server function receives the
        ' type, the trimmed chain and the server's current date, and "" comes back on any failure.
        sqlstr = "Select dbo.GetPosMaxBillNo(" & Trim(p_intBillType.ToString) & ",'" & Replace(Trim(p_strChainNo), "'", "''") & "',GetDate()) As NewBillNo"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("NewBillNo")) Then GetNewPosStockBillNo = mds.Tables(0).Rows(0)("NewBillNo")
                End If
            End If
            mds.Clear()
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////从CBUConfig中获取所开通的功能模块信息[********************]//////////'
    Public Function GetAppPayForSys() As Boolean
        On Error GoTo DBError
        Dim blnModule1, blnModule2, BlnModule3 As Boolean
        Dim strEnrol As String
        GetAppPayForSys = False
        strEnrol = ""
        ' All three flags are reset first, so a missing row, a null CBUConfig or a failed parse
        ' leaves every module switched off.
        main_ParamList.m_blnAppModuleFlag1 = False
        main_ParamList.m_blnAppModuleFlag2 = False
        main_ParamList.m_blnAppModuleFlag3 = False
        sqlstr = "Select CBUFlag,CBUConfig From Chain_Infor Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CBUConfig")) Then
                        Dim strCode As String = Trim(mds.Tables(0).Rows(0)("CBUConfig"))
                        ' CBUConfig is stored with "--" and single quotes replaced by these
                        ' tokens. They are restored before parsing.
                        strCode = strCode.Replace("TY*TY", "--")
                        strCode = strCode.Replace("TY%TY", "'")
                        ' Only the first three module flags are copied into the parameters. The
                        ' decoded chain number in strEnrol is not used in this function.
                        If DisplayItemCBU(strCode, strEnrol, blnModule1, blnModule2, BlnModule3) Then
                            main_ParamList.m_blnAppModuleFlag1 = blnModule1
                            main_ParamList.m_blnAppModuleFlag2 = blnModule2
                            main_ParamList.m_blnAppModuleFlag3 = BlnModule3
                            GetAppPayForSys = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////转换企业编码[********************]//////////'
    Private Function DisplayItemCBU(ByVal p_strCode As String, ByRef p_strChainNo As String, ByRef p_blnItemFlg1 As Boolean, ByRef p_blnItemFlg2 As Boolean, ByRef p_blnItemFlg3 As Boolean) As Boolean
        On Error GoTo DBError
        Dim strEnrol As String
        DisplayItemCBU = False
        Dim blnItem1, blnItem2, blnItem3, blnItem4, blnItem5, blnItem6, blnItem7, blnItem8 As Boolean
        ' Codes of 25 characters or fewer return False, and the ByRef arguments keep the values
        ' the caller passed.
        If p_strCode.Length > 25 Then
            Dim clsPubST As New clsEnrol
            strEnrol = Trim(p_strCode)
            p_strChainNo = ""
            ' ExpliEnrolString yields eight flags, but only the first three are returned to the
            ' caller.
            strEnrol = clsPubST.ExpliEnrolString(strEnrol, p_strChainNo, blnItem1, blnItem2, blnItem3, blnItem4, blnItem5, blnItem6, blnItem7, blnItem8)
            p_strChainNo = Trim(p_strChainNo)
            p_blnItemFlg1 = blnItem1
            p_blnItemFlg2 = blnItem2
            p_blnItemFlg3 = blnItem3
            DisplayItemCBU = True
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////字符加密算法[********************]//////////'
    Public Function CipherString(ByVal p_strTemp As String) As String
        On Error GoTo DBError
        Dim strBack, strConvert As String
        Dim lngLen As Long
        Dim intChr As Integer
        Dim lngII As Long

        strConvert = ""
        CipherString = strConvert
        ' The band is chosen from the trimmed length (1–3, 4–7, 8–10 or 11 and above). Characters
        ' are still read by position from p_strTemp as given, and blank input returns "".
        lngLen = Len(Trim(p_strTemp))    '取串长度
        If lngLen > 0 Then
            ' Example for "AB": 65+2+3 = 70 "F", 66+4+3 = 73 "I", giving "FI".
            If lngLen <= 3 Then
                For lngII = 1 To lngLen
                    intChr = Asc(Mid(p_strTemp, lngII, 1))
                    ' Codes from 121 ("y") up are shifted down and lower codes are shifted up.
                    ' Example for "y" at position 1 in the first band: 121 - 2 - 3 = 116, giving
                    ' "t".
                    If intChr >= 121 Then
                        intChr = (intChr - lngII * 2) - 3
                    Else
                        intChr = (intChr + lngII * 2) + 3
                    End If
                    ' Code 127 maps to 38, "&".
                    If intChr = 127 Then intChr = 38
                    ' Codes from 129 up fold back into the printable range: 130 becomes 42+10 =
                    ' 52, "4".
                    If intChr >= 129 Then intChr = 42 + (intChr - 120)
                    strBack = Chr(intChr)
                    ' The output never holds a single quote, underscore, space or percent sign.
                    ' Because "?", "/", "*" and "#" also pass through unchanged, the mapping is
                    ' not one-to-one.
                    If strBack = "'" Then
                        strBack = "?"
                    ElseIf strBack = "_" Then
                        strBack = "/"
                    ElseIf strBack = " " Then
                        strBack = "*"
                    ElseIf strBack = "%" Then
                        strBack = "#"
                    End If
                    strConvert = strConvert & strBack
                Next
            ElseIf lngLen > 3 And lngLen <= 7 Then
                For lngII = 1 To lngLen
                    intChr = Asc(Mid(p_strTemp, lngII, 1))
                    If intChr >= 121 Then
                        ' Example for "ABCD": 65 + 8 + 1 - 3 = 71 "G" for the first character,
                        ' while "z" at position 1 gives 122 - 8 + 1 + 3 = 118 "v".
                        intChr = (intChr - lngLen * 2 + lngII) + 3
                    Else
                        intChr = (intChr + lngLen * 2 + lngII) - 3
                    End If
                    If intChr = 127 Then intChr = 38
                    If intChr >= 129 Then intChr = 42 + (intChr - 120)
                    strBack = Chr(intChr)
                    If strBack = "'" Then
                        strBack = "?"
                    ElseIf strBack = "_" Then
                        strBack = "/"
                    ElseIf strBack = " " Then
                        strBack = "*"
                    ElseIf strBack = "%" Then
                        strBack = "#"
                    End If
                    strConvert = strConvert & strBack
                Next
            ElseIf lngLen > 7 And lngLen <= 10 Then
                For lngII = 1 To lngLen
                    intChr = Asc(Mid(p_strTemp, lngII, 1))
                    If intChr >= 121 Then
                        ' Example for an eight-character text starting with "a": 97 + 16 + 1 - 7 =
                        ' 107, giving "k".
                        intChr = (intChr - lngLen * 2 - lngII) + 7
                    Else
                        intChr = (intChr + lngLen * 2 + lngII) - 7
                    End If
                    If intChr = 127 Then intChr = 38
                    If intChr >= 129 Then intChr = 42 + (intChr - 120)
                    strBack = Chr(intChr)
                    If strBack = "'" Then
                        strBack = "?"
                    ElseIf strBack = "_" Then
                        strBack = "/"
                    ElseIf strBack = " " Then
                        strBack = "*"
                    ElseIf strBack = "%" Then
                        strBack = "#"
                    End If
                    strConvert = strConvert & strBack
                Next
            Else
                For lngII = 1 To lngLen
                    intChr = Asc(Mid(p_strTemp, lngII, 1))
                    If intChr >= 121 Then
                        ' From 11 characters on, the shift grows with the length once rather than
                        ' twice. Example for "a" first in an eleven-character text: 97 + 11 + 1 -
                        ' 9 = 100, giving "d".
                        intChr = (intChr - lngLen - lngII) + 9
                    Else
                        intChr = (intChr + lngLen + lngII) - 9
                    End If
                    If intChr = 127 Then intChr = 38
                    If intChr >= 129 Then intChr = 42 + (intChr - 120)
                    strBack = Chr(intChr)
                    If strBack = "'" Then
                        strBack = "?"
                    ElseIf strBack = "_" Then
                        strBack = "/"
                    ElseIf strBack = " " Then
                        strBack = "*"
                    ElseIf strBack = "%" Then
                        strBack = "#"
                    End If
                    strConvert = strConvert & strBack
                Next
            End If
        End If
        CipherString = strConvert
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    '//////////加密连锁号[********************]//////////'
    Public Function EncryptChainNo(ByVal p_strChainNo As String, ByVal p_blnNoUseFlag As Boolean) As Long
        On Error GoTo DBError
        EncryptChainNo = 0
        Dim intLen, intII As Integer
        Dim lngTemp, lngSum As Long
        ' A blank chain number makes the division 0 / 0. Converting that to Long fails, so 0 is
        ' returned.
        p_strChainNo = Trim(p_strChainNo)
        intLen = Len(p_strChainNo)
        For intII = 1 To intLen
            lngSum = lngSum + Asc(Mid(p_strChainNo, intII, 1))
        Next
        ' The "/" here divides as Double and rounds on assignment to Long. Example for "AB": sum
        ' 131, 131/2 = 65.5 rounds to 66. With the flag set: 66*11+393+32.75 = 1151.75, giving
        ' 1152. Without it: 858+262+43.67, giving 1164.
        lngTemp = lngSum / intLen
        If p_blnNoUseFlag Then
            EncryptChainNo = lngTemp * 11 + lngSum * 3 + lngSum / 4
        Else
            EncryptChainNo = lngTemp * 13 + lngSum * 2 + lngSum / 3
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Items are "ChainNo|ChainName". The optional "&lt;所有&gt;" comes first, then the current
    ''' chain, then the user's other chains by number.
    ''' </summary>
    Public Sub RefreshFormChainList(ByVal p_CombBox As ComboBox, Optional ByVal p_blnAllChain As Boolean = False, Optional ByVal p_blnKeyFlag As Boolean = False)
        On Error GoTo DBError
        Dim i, lngCount As Long
        Dim strName As String
        p_CombBox.Items.Clear()
        If p_blnAllChain Then p_CombBox.Items.Add("<所有>")
        ' The current chain is added before the query runs, so it stays in the list even if the
        ' query fails.
        strName = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        p_CombBox.Items.Add(strName)
        ' The current chain is excluded here because it was already added above; this keeps it
        ' from being listed twice.
        sqlstr = "Select Chain_Name,Chain_No From dbo.TRF_AppGetChainFromUser('" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "')" _
            & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' ORDER BY Chain_No ASC"
        mds = GetDateSet(sqlstr, p_blnKeyFlag)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For i = 0 To lngCount
                        ' A null number gives an item starting with "|", and a null name gives an
                        ' item ending in "|".
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) Then
                            strName = Trim(mds.Tables(0).Rows(i)("Chain_No").ToString)
                        Else
                            strName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_Name")) Then
                            strName = strName & "|" & Trim(mds.Tables(0).Rows(i)("Chain_Name").ToString)
                        Else
                            strName = strName & "|"
                        End If
                        p_CombBox.Items.Add(strName)
                    Next
                End If
            End If
            mds.Clear()
        End If
        strName = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' The text is set back to the current chain even when "<所有>" was added first.
        p_CombBox.Text = strName
        ' This only ever enables the box. Its disabled state is left to the caller.
        If GetUserLimits("men_bar518") Then p_CombBox.Enabled = True
        Exit Sub
DBError:
        Err.Clear()
        Exit Sub
    End Sub
    '//////////从Combox的串中提取连锁号[********************]//////////'
    Public Function GetChainNoFromCombox(ByVal p_strText As String) As String
        On Error GoTo DBError
        GetChainNoFromCombox = ""
        ' "<所有>" and any text without "|" return "". Example: "001|Main" returns "001". Spaces
        ' before the bar are kept.
        If p_strText <> "<所有>" Then
            Dim intIndex As Integer
            intIndex = InStr(p_strText, "|")
            If intIndex > 0 Then
                Return Mid(p_strText, 1, intIndex - 1)
            End If
        End If
        Exit Function
DBError:
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Adds p_strItem when no trimmed item equals it, then shows it as the box text. Repeated calls
    ''' therefore never add duplicates.
    ''' </summary>
    Public Sub ShowComboText(ByVal p_CombBox As ComboBox, ByVal p_strItem As String)
        On Error GoTo DBError
        p_strItem = Trim(p_strItem)
        Dim bExistFlag As Boolean = False
        Dim i, intCount As Integer
        intCount = p_CombBox.Items.Count
        If intCount > 0 Then
            For i = 0 To intCount - 1
                ' Each item is converted to text and trimmed before the comparison, so " A "
                ' counts as a match for "A".
                If Trim(p_CombBox.Items(i)) = p_strItem Then
                    bExistFlag = True
                    Exit For
                End If
            Next
        End If
        If Not bExistFlag Then
            p_CombBox.Items.Add(p_strItem)
        End If
        p_CombBox.Text = Trim(p_strItem)
        Exit Sub
DBError:
        Err.Clear()
        Exit Sub
    End Sub
End Module
