''' <summary>
''' Maps the first character of a string to an uppercase initial letter by matching its Asc code
''' against fixed signed ranges, and separately loads a library file into the shared mHZtoSM
''' instance. ReturnSM works on its own and does not use mHZtoSM. StartGBConv builds the library
''' path, loads the file and reports LoadLibSuccess, and ReleaseGBConv drops the reference.
''' </summary>
Module mdlChartSet

    '****************************************************************
    '汉字转码方法
    '****************************************************************

    Public Const ERR_RESULT As String = "?" '错误返回信息
    Public mHZtoSM As New cHztoSM
#Region "汉字转码单体获取"
    ''' <summary>
    ''' 汉字转码
    ''' </summary>
    ''' <param name="Str_Renamed">汉字字符串</param>
    ''' <returns>Str_Renamed转码后的字母</returns>
    Public Function ReturnSM(ByVal Str_Renamed As String) As String
        Dim result As String = ""
        Dim result1 As Integer
        Dim TempStr As String
        ' Only the first character is examined; an empty or Nothing input leaves TempStr empty, so
        ' the function returns an empty string rather than ERR_RESULT.
        TempStr = Left(Str_Renamed, 1)
        If Len(TempStr) > 0 Then
            result1 = Asc(TempStr)
            ' Ranges are tested top to bottom and each maps to one letter: a code of -20300 lies
            ' in -20319 To -20284 and gives "A". No case yields I, U or V, and a code outside
            ' every range, such as the positive code of a plain ASCII letter, gives "?".
            Select Case result1
                Case -20319 To -20284 : result = "A"
                Case -20283 To -20226, -20063 To -19970, -19807 To -19776 : result = "B"
                Case -19775 To -19714, -19551 To -19458, -19295 To -19219 : result = "C"
                Case -19218 To -19202, -19039 To -18946, -18783 To -18711 : result = "D"
                Case -18710 To -18690, -18527 : result = "E"
                Case -18526 To -18434, -18271 To -18240 : result = "F"
                Case -18239 To -18178, -18015 To -17923 : result = "G"
                Case -17922, -17759 To -17666, -17503 To -17418 : result = "H"
                Case -17417 To -17410, -17247 To -17154, -16991 To -16898, -16735 To -16642, -16479 To -16475 : result = "J"
                Case -16474 To -16386, -16223 To -16213 : result = "K"
                Case -16212 To -16130, -15967 To -15874, -15711 To -15641 : result = "L"
                Case -15640 To -15618, -15455 To -15362, -15199 To -15166 : result = "M"
                Case -15165 To -15106, -14943 To -14923 : result = "N"
                Case -14922 To -14915 : result = "O"
                Case -14914 To -14850, -14687 To -14631 : result = "P"
                Case -14630 To -14594, -14431 To -14338, -14175 To -14150 : result = "Q"
                Case -14149 To -14091 : result = "R"
                Case -14090 To -14082, -13919 To -13826, -13663 To -13570, -13407 To -13319 : result = "S"
                Case -13318 To -13314, -13151 To -13058, -12895 To -12839 : result = "T"
                Case -12838 To -12802, -12639 To -12557 : result = "W"
                Case -12556 To -12546, -12383 To -12290, -12127 To -12034, -11871 To -11848 : result = "X"
                Case -11847 To -11778, -11615 To -11522, -11359 To -11266, -11103 To -11056 : result = "Y"
                Case -11055 To -11010, -10847 To -10754, -10591 To -10498, -10335 To -10247 : result = "Z"
                Case Else
                    result = ERR_RESULT
            End Select
        End If
        Return result
    End Function
#End Region


    '启动字转码功能
    Public Function StartGBConv() As Boolean
        '判断是否存在汉字库
        Dim strTmp As String
        strTmp = main_ParamList.m_strAppPath
        ' A separator is added only when the application path lacks a trailing backslash, so
        ' "C:\App" and "C:\App\" both resolve to "C:\App\GB2312SM.Lib".
        If Microsoft.VisualBasic.Right(strTmp, 1) = "\" Then
            strTmp = strTmp & "GB2312SM.Lib"
        Else
            strTmp = strTmp & "\" & "GB2312SM.Lib"
        End If
        mHZtoSM.LoadLibFile(strTmp)
        ' The result is read from LoadLibSuccess after the load call, not from a return value of
        ' LoadLibFile.
        If mHZtoSM.LoadLibSuccess = False Then
            Return False
        Else
            Return True
        End If
    End Function

    '释放字转码功能
    Public Sub ReleaseGBConv()
        ' From here on mHZtoSM is Nothing for the rest of the run.
        mHZtoSM = Nothing
    End Sub


End Module
