''' <summary>
''' Builds and parses an account string that carries a code and eight Boolean permission flags.
''' CreateEnrolString asks CreateModleCode to pack the flags into a four-character template
''' protected by a sum. It prepends that template to the code, left-padded to eight characters,
''' shifts every character up by 5, and scatters the pieces among random filler from GetRndString.
''' ExpliEnrolString reassembles the pieces, undoes the shift and passes the first four characters
''' to ExplainModleCode, which checks the sum and unpacks the flags with HexToDec and
''' DecimalToBinary. Every method traps runtime errors with On Error and returns a default value
''' instead of throwing.
''' </summary>
Public Class clsEnrol
    '****************************************************************************
    '功能描述  : 生成账号字符串
    '返回值    : string
    '****************************************************************************
    Public Function CreateEnrolString(ByVal p_strTemp As String, _
                             ByVal p_blnFlag1 As Boolean, _
                             ByVal p_blnFlag2 As Boolean, _
                             ByVal p_blnFlag3 As Boolean, _
                             ByVal p_blnFlag4 As Boolean, _
                             ByVal p_blnFlag5 As Boolean, _
                             ByVal p_blnFlag6 As Boolean, _
                             ByVal p_blnFlag7 As Boolean, _
                             ByVal p_blnFlag8 As Boolean) As String
        ' Any runtime error lands at err_ and returns an empty string. This includes a Nothing
        ' p_strTemp failing at .Length.
        On Error GoTo err_

        Dim r_strEncrypt As String = ""
        Dim lngLen As Integer
        Dim lngLop As Integer
        Dim strBuf As String = ""
        Dim strResult As String
        Dim strWork As String

        ' Always four characters. For example, with only flags 1 and 5 set the template is "DEH2",
        ' as traced in CreateModleCode.
        strResult = CreateModleCode(p_blnFlag1, p_blnFlag2, p_blnFlag3, p_blnFlag4, p_blnFlag5, p_blnFlag6, p_blnFlag7, p_blnFlag8)
        lngLen = p_strTemp.Length
        strWork = p_strTemp
        ' Codes of 1 to 7 characters are left-padded with spaces to 8. An empty code, or one of 8
        ' or more characters, is kept as it is.
        If lngLen < 8 Then
            Select Case lngLen
                Case 1
                    strWork = "       " & p_strTemp
                Case 2
                    strWork = "      " & p_strTemp
                Case 3
                    strWork = "     " & p_strTemp
                Case 4
                    strWork = "    " & p_strTemp
                Case 5
                    strWork = "   " & p_strTemp
                Case 6
                    strWork = "  " & p_strTemp
                Case 7
                    strWork = " " & p_strTemp
            End Select
        End If
        strResult = strResult & strWork
        ' Spaces, including the padding, become "A" before the shift, so the shifted text shows
        ' "F" where padding was.
        strResult = strResult.Replace(" ", "A")
        lngLen = strResult.Length
        ' Mid is 1-based. Each character is replaced by the one whose code is 5 higher, so "D"
        ' (68) becomes "I" (73).
        For lngLop = 1 To lngLen
            strBuf = strBuf & Chr(Asc(Mid(strResult, lngLop, 1)) + 5)
        Next
        ' Any single quote or space that the shift produced is replaced with "x" or "y".
        ' ExpliEnrolString maps these letters back before it shifts down.
        strBuf = strBuf.Replace("'", "x")
        strBuf = strBuf.Replace(" ", "y")

        ' Layout: positions 1-6 random, 7-9 the shifted characters 5-7 (the first three of the
        ' padded code), 10-14 random, 15-18 the shifted template, 19-26 random, then the rest of
        ' strBuf from position 27. A 12-character strBuf gives a result of 6+3+5+4+8+5 = 31
        ' characters.
        strResult = GetRndString(6) + Mid(strBuf, 5, 3) + GetRndString(5) + Mid(strBuf, 1, 4) + GetRndString(8) + Mid(strBuf, 8)

        Return strResult
err_:
        Err.Clear()
        Return r_strEncrypt
    End Function
    '****************************************************************************
    '功能描述  : 账号串解析
    '返回值    : boolean
    '****************************************************************************
    Public Function ExpliEnrolString(ByVal p_strTemp As String, _
                            ByRef p_strCode As String, _
                            ByRef p_blnFlag1 As Boolean, _
                            ByRef p_blnFlag2 As Boolean, _
                            ByRef p_blnFlag3 As Boolean, _
                            ByRef p_blnFlag4 As Boolean, _
                            ByRef p_blnFlag5 As Boolean, _
                            ByRef p_blnFlag6 As Boolean, _
                            ByRef p_blnFlag7 As Boolean, _
                            ByRef p_blnFlag8 As Boolean) As Boolean

        ' A runtime error returns False. Any ByRef output already set before the error keeps its
        ' value.
        On Error GoTo err_

        Dim r_blnFlag As Boolean = False
        Dim lngLen As Integer
        Dim lngLop As Integer
        Dim strBuf As String
        Dim strBuf2 As String = ""
        Dim strWork As String = p_strTemp
        ' Inputs shorter than 28 characters return False and leave all ByRef outputs untouched.
        If strWork.Length < 28 Then Return r_blnFlag
        ' Rebuilds the shifted text from positions 15-18, then 7-9, then everything from position
        ' 28 to the end.
        strBuf = Mid(strWork, 15, 4)
        strBuf += Mid(strWork, 7, 3)
        strBuf += Mid(strWork, 28, strWork.Length - 27)
        strWork = strBuf
        ' Undoes the letter substitutions first, then shifts each character down by 5, the reverse
        ' of CreateEnrolString's order.
        strWork = strWork.Replace("x", "'")
        strWork = strWork.Replace("y", " ")
        strBuf = ""
        lngLen = strWork.Length

        For lngLop = 1 To lngLen
            strBuf += Chr(Asc(Mid(strWork, lngLop, 1)) - 5)
        Next
        ' The first four characters are the permission template and the remainder is the code.
        strBuf2 = Mid(strBuf, 1, 4)
        strWork = Mid(strBuf, 5, strBuf.Length - 4)
        ' If the template check fails, all eight flags are cleared so the caller sees no
        ' permissions, and p_strCode is left unchanged.
        If ExplainModleCode(strBuf2, p_blnFlag1, p_blnFlag2, p_blnFlag3, p_blnFlag4, p_blnFlag5, p_blnFlag6, p_blnFlag7, p_blnFlag8) = False Then
            p_blnFlag1 = False
            p_blnFlag2 = False
            p_blnFlag3 = False
            p_blnFlag4 = False
            p_blnFlag5 = False
            p_blnFlag6 = False
            p_blnFlag7 = False
            p_blnFlag8 = False
            Return r_blnFlag
        End If
        ' p_strCode is assigned only once the template check has passed.
        p_strCode = Trim(strWork)

        Return True
err_:
        Err.Clear()
        Return r_blnFlag

    End Function

    '****************************************************************************
    '功能描述  : 生成权限模板码
    '返回值    : string
    '****************************************************************************
    Private Function CreateModleCode(ByVal p_blnFlag1 As Boolean, _
                                ByVal p_blnFlag2 As Boolean, _
                                ByVal p_blnFlag3 As Boolean, _
                                ByVal p_blnFlag4 As Boolean, _
                                ByVal p_blnFlag5 As Boolean, _
                                ByVal p_blnFlag6 As Boolean, _
                                ByVal p_blnFlag7 As Boolean, _
                                ByVal p_blnFlag8 As Boolean) As String

        ' On error it returns r_strModleCode, which is still "" because it is assigned only at the
        ' end.
        On Error GoTo err_

        Dim r_strModleCode As String
        Dim lngLop As Integer
        Dim lngS As Integer
        Dim lngBit As Integer
        Dim lngK1 As Integer
        Dim bytFlag1(4) As Integer
        Dim bytFlag2(4) As Integer

        r_strModleCode = ""
        ' Flags 1-4 go into bytFlag1 and flags 5-8 into bytFlag2, with element 0 first.
        If p_blnFlag1 Then bytFlag1(0) = 1 Else bytFlag1(0) = 0
        If p_blnFlag2 Then bytFlag1(1) = 1 Else bytFlag1(1) = 0
        If p_blnFlag3 Then bytFlag1(2) = 1 Else bytFlag1(2) = 0
        If p_blnFlag4 Then bytFlag1(3) = 1 Else bytFlag1(3) = 0
        If p_blnFlag5 Then bytFlag2(0) = 1 Else bytFlag2(0) = 0
        If p_blnFlag6 Then bytFlag2(1) = 1 Else bytFlag2(1) = 0
        If p_blnFlag7 Then bytFlag2(2) = 1 Else bytFlag2(2) = 0
        If p_blnFlag8 Then bytFlag2(3) = 1 Else bytFlag2(3) = 0
        lngS = 0
        lngBit = 1
        ' Weights 1, 2, 4 and 8 make flag1 bit 0 and flag4 bit 3, so lngS lies in 0..15. The next
        ' loop builds lngK1 the same way from flags 5-8.
        For lngLop = 0 To 3
            lngS = lngS + (lngBit * bytFlag1(lngLop))
            lngBit = lngBit * 2
        Next
        lngK1 = 0
        lngBit = 1
        For lngLop = 0 To 3
            lngK1 = lngK1 + (lngBit * bytFlag2(lngLop))
            lngBit = lngBit * 2
        Next
        '-------------------------------------------------------
        Dim lngValue As Integer
        Dim strHex As String
        Dim varCh As String = ""
        Dim varSm As Integer = 0
        ' The first flag character is lngS offset by 68. Only lngS = 11 reaches 79, and that case
        ' is written as "8" instead. For example, lngS = 1 gives Chr(69), "E".
        lngValue = lngS + 68
        If lngValue = 79 Then
            strHex = "8"
        Else
            strHex = Chr(lngS + 68)
        End If
        varSm = varSm + lngS
        varCh = varCh & Trim(strHex)
        ' The second flag character is lngK1 offset by 71. lngK1 = 8 reaches 79 and is written as
        ' "6". For example, lngK1 = 1 gives "H".
        lngValue = lngK1 + 71
        If lngValue = 79 Then
            strHex = "6"
        Else
            strHex = Chr(lngK1 + 71)
        End If
        varSm = varSm + lngK1
        varCh = varCh & Trim(strHex)
        ' varSm lies in 0..30, so Hex returns one or two digits, which are padded to two. A low
        ' digit of "0" is written as "W", so 16 becomes "10" and then "1W".
        strHex = Hex(varSm)
        If Len(Trim(strHex)) = 1 Then
            strHex = "0" & Trim(strHex)
        End If
        If Mid(strHex, 2, 1) = "0" Then
            strHex = Mid(strHex, 1, 1) & "W"
        End If
        ' The output is the high digit with its code raised by 20, then the two flag characters,
        ' then the low digit. For flags 1 and 5, the sum 2 gives "02", Chr(20+48) is "D", and the
        ' result is "DEH2".
        varCh = Chr(20 + Asc(Mid(strHex, 1, 1))) & varCh & Chr(Asc(Mid(strHex, 2, 1)))
        r_strModleCode = varCh
        Return r_strModleCode
err_:
        Err.Clear()
        Return r_strModleCode
    End Function
    '****************************************************************************
    '功能描述  : 账号串解析
    '返回值    : boolean
    '****************************************************************************
    Private Function ExplainModleCode(ByVal strEncrypt As String, _
                                      ByRef p_blnFlag1 As Boolean, _
                                      ByRef p_blnFlag2 As Boolean, _
                                      ByRef p_blnFlag3 As Boolean, _
                                      ByRef p_blnFlag4 As Boolean, _
                                      ByRef p_blnFlag5 As Boolean, _
                                      ByRef p_blnFlag6 As Boolean, _
                                      ByRef p_blnFlag7 As Boolean, _
                                      ByRef p_blnFlag8 As Boolean) As Boolean
        ' Any runtime error returns False.
        On Error GoTo err_

        Dim lngSm As Integer
        Dim lngS As Integer
        Dim lngK1 As Integer
        Dim strHex As String
        Dim strWork As String
        Dim strWork1 As String

        strWork = strEncrypt

        ' Joins the first and fourth characters, which hold the two digits of the sum, and turns a
        ' "W" back into "0".
        strWork1 = Mid(strWork, 1, 1) + Mid(strWork, 4, 1)

        If Mid(strWork1, 2, 1) = "W" Then
            strWork1 = Mid(strWork1, 1, 1) & "0"
        End If
        ' Lowering the first character's code by 20 recovers the high hex digit. For "DEH2", the
        ' pair "D2" gives "0" and "2", so lngSm = 0*16+2 = 2.
        lngSm = HexToDec((Chr(Asc(Mid(strWork1, 1, 1)) - 20))) * 16 + HexToDec(Mid(strWork1, 2, 1))
        ' Mid from position 2 takes at most three characters here, and only the first two, the
        ' flag characters, are read.
        strHex = Mid(strWork, 2, 4)
        ' "8" and "6" undo the two cases where CreateModleCode wrote a digit in place of character
        ' 79.
        If Mid(strHex, 1, 1) = "8" Then
            lngS = 11
        Else
            lngS = Asc(Mid(strHex, 1, 1)) - 68
        End If
        If Mid(strHex, 2, 1) = "6" Then
            lngK1 = 8
        Else
            lngK1 = Asc(Mid(strHex, 2, 1)) - 71
        End If
        ' The sum is the only check. For "DEH2", lngS = 1 and lngK1 = 1 match lngSm = 2. A
        ' mismatch returns False and leaves the flags untouched.
        If lngSm = (lngS + lngK1) Then
            'Flag1 - Flag8
            strWork = DecimalToBinary(lngS)
            If Mid(strWork, 4, 1) = "1" Then p_blnFlag1 = True Else p_blnFlag1 = False
            If Mid(strWork, 3, 1) = "1" Then p_blnFlag2 = True Else p_blnFlag2 = False
            If Mid(strWork, 2, 1) = "1" Then p_blnFlag3 = True Else p_blnFlag3 = False
            If Mid(strWork, 1, 1) = "1" Then p_blnFlag4 = True Else p_blnFlag4 = False
            strWork = DecimalToBinary(lngK1)
            If Mid(strWork, 4, 1) = "1" Then p_blnFlag5 = True Else p_blnFlag5 = False
            If Mid(strWork, 3, 1) = "1" Then p_blnFlag6 = True Else p_blnFlag6 = False
            If Mid(strWork, 2, 1) = "1" Then p_blnFlag7 = True Else p_blnFlag7 = False
            If Mid(strWork, 1, 1) = "1" Then p_blnFlag8 = True Else p_blnFlag8 = False
        Else
            Return False
        End If
        Return True
err_:
        ExplainModleCode = False
        Err.Clear()
    End Function
    '****************************************************************************
    '功能描述  : 取16进制变量的字符对应的10进制数字
    '返回值    : integer
    '****************************************************************************
    Private Function HexToDec(ByVal strHex As String) As Integer
        On Error GoTo err_
        Dim strWork As String

        strWork = UCase(Trim(strHex))

        If strWork = "A" Then Return 10
        If strWork = "B" Then Return 11
        If strWork = "C" Then Return 12
        If strWork = "D" Then Return 13
        If strWork = "E" Then Return 14
        If strWork = "F" Then Return 15
        Return CInt(Val(strHex))

err_:
        HexToDec = 0
        Err.Clear()
    End Function

    '****************************************************************************
    '功能描述  : 将10进制数字转换成2进制bit
    '返回值    : string
    '****************************************************************************
    Private Function DecimalToBinary(ByVal DecimalValue As Integer) As String
        On Error GoTo err_
        Dim varWork As Integer
        Dim varRet As String
        Dim varReturn As String

        varWork = Math.Abs(DecimalValue)
        varReturn = ""
        Do
            varRet = varWork Mod 2
            varReturn = varRet & varReturn
            varWork = varWork \ 2
        Loop While varWork > 0
        Select Case Len(Trim(varReturn))
            Case 0
                varReturn = "0000"
            Case 1
                varReturn = "000" & varReturn
            Case 2
                varReturn = "00" & varReturn
            Case 3
                varReturn = "0" & varReturn
            Case 4
        End Select
        Return varReturn
err_:
        DecimalToBinary = "0000"
        Err.Clear()

    End Function

    ''' <summary>
    ''' Returns lngNum characters drawn from the fixed set, or "" when lngNum is zero or negative.
    ''' Randomize reseeds the generator from the system timer on every call.
    ''' </summary>
    Private Function GetRndString(ByVal lngNum As Long) As String
        '*******************************************************************************
        '* 功能模块:取随机字符串函数
        '* 输入参数:lngNum - 取得的字符串的位数
        '* 返回说明:取得的随机字符串
        '*******************************************************************************
        On Error GoTo err_
        Dim i As Long
        Dim s As String
        Dim lngLength As Integer

        s = ""
        If lngNum <= 0 Then Return (s)

        lngLength = Len("!#@%&*{[]}:;<>?/\,0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz") - 1
        Randomize()

        For i = 1 To lngNum
            ' Int(Rnd() * lngLength + 1) gives a whole number from 1 to lngLength, which is used
            ' as a 1-based Mid position.
            s = s & Mid("!#@%&*{[]}:;<>?/\,0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz", Int(Rnd() * lngLength + 1), 1)
        Next
        Return (s)

err_:
        Err.Clear()
        Return (s)
    End Function

End Class
