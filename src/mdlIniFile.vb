''' <summary>
''' Stores and reads single strings in the ReportConfig section of an ini file under the application
''' path, using Lob_ini.clsFileIni for file access. ReadReportConfigSub builds its key from the
''' enclosing form's name, found by GetListViewConfigName, plus the list view's own name, then turns
''' the stored text into a flag. Each method catches its own errors and returns an empty string or
''' False instead.
''' </summary>
Module mdlIniFile

    Private Const m_strReportConfigName As String = "TVIPReportDORNENIX.ini"

    ''' <summary>
    ''' 读取窗体记录文件
    ''' </summary>
    Public Function ReadReportConfig(ByVal p_strItemName As String) As String
        Dim strReportConfigName As String = ""
        Dim objIniFile As Lob_ini.clsFileIni
        Dim strDefPath As String = ""
        Dim strValue As String = ""

        On Error GoTo L001

        ' m_strAppPath is joined to the file name without inserting a separator, so it must
        ' already end with one.
        strReportConfigName = main_ParamList.m_strAppPath & m_strReportConfigName
        objIniFile = New Lob_ini.clsFileIni(strReportConfigName)
        strValue = ""
        ' A missing key returns the "" default, and the value is trimmed before it is returned.
        strDefPath = objIniFile.ReadValue("ReportConfig", Trim(p_strItemName), "")
        strValue = Trim(strDefPath)

        objIniFile = Nothing

        Return strValue

L001:
        Err.Clear()
        Return strValue

    End Function


    Public Function SaveReportConfig(ByVal p_strItemName As String, ByVal p_strItemValue As String) As Boolean
        Dim strReportConfigName As String = ""
        Dim objIniFile As Lob_ini.clsFileIni
        Dim blnValue As Boolean = False
        On Error GoTo L001

        strReportConfigName = main_ParamList.m_strAppPath & m_strReportConfigName
        objIniFile = New Lob_ini.clsFileIni(strReportConfigName)
        blnValue = False
        ' The item name is trimmed but the value is written unchanged; True is returned only when
        ' WriteValue completes without raising an error.
        objIniFile.WriteValue("ReportConfig", Trim(p_strItemName), p_strItemValue)
        blnValue = True
        objIniFile = Nothing

        Return blnValue

L001:
        Err.Clear()
        Return blnValue

    End Function

    Public Function ReadReportConfigSub(ByVal p_lvListView As System.Windows.Forms.ListView) As Boolean
        Dim blnValue As Boolean = False
        Dim int_p As Integer
        Dim strLine As String
        Dim strConfigName As String
        Dim strValue As String

        On Error GoTo L001

        strConfigName = GetListViewConfigName(p_lvListView)
        ' No enclosing form name means no key, so the flag is False.
        If strConfigName.Length < 1 Then Return blnValue
        strLine = Trim(ReadReportConfig(strConfigName & p_lvListView.Name))

        If Len(strLine) < 1 Then Return blnValue
        ' The flag is read only from values containing a comma, using their first character:
        ' "1,250" gives True, "0,250" gives False, and "1" alone gives False because it has no
        ' comma. The key joins form and list view names, so frmGuest and lvList give
        ' frmGuestlvList.
        int_p = InStr(1, strLine, ",")
        If int_p > 0 Then
            strValue = Mid(Trim(strLine), 1, 1)
        Else
            strValue = "0"
        End If
        If strValue = "1" Then
            Return True
        End If
        Return blnValue
L001:
        Err.Clear()
        Return blnValue
    End Function

    Private Function GetListViewConfigName(ByVal p_lvListView As System.Windows.Forms.ListView) As String
        Dim strConfigName As String = ""
        Dim strControlName As String = ""
        On Error GoTo L001
        ' Up to five ancestors are checked in turn, returning the first name longer than three
        ' characters that starts with FRM in any case; a name of just "frm" is rejected. For a
        ' list view in Panel1 on frmGuest, Panel1 fails and frmGuest is returned.
        strControlName = Trim(p_lvListView.Parent.Name)
        If strControlName.Length > 3 Then
            If UCase(Mid(strControlName, 1, 3)) = "FRM" Then
                Return strControlName
            End If
        End If

        strControlName = Trim(p_lvListView.Parent.Parent.Name)
        If strControlName.Length > 3 Then
            If UCase(Mid(strControlName, 1, 3)) = "FRM" Then
                Return strControlName
            End If
        End If

        strControlName = Trim(p_lvListView.Parent.Parent.Parent.Name)
        If strControlName.Length > 3 Then
            If UCase(Mid(strControlName, 1, 3)) = "FRM" Then
                Return strControlName
            End If
        End If

        strControlName = Trim(p_lvListView.Parent.Parent.Parent.Parent.Name)
        If strControlName.Length > 3 Then
            If UCase(Mid(strControlName, 1, 3)) = "FRM" Then
                Return strControlName
            End If
        End If

        strControlName = Trim(p_lvListView.Parent.Parent.Parent.Parent.Parent.Name)
        If strControlName.Length > 3 Then
            If UCase(Mid(strControlName, 1, 3)) = "FRM" Then
                Return strControlName
            End If
        End If


        ' No match within five levels returns ""; a missing ancestor raises a null reference that
        ' L001 turns into the same empty result.
        Return strConfigName
L001:
        Err.Clear()
        Return strConfigName
    End Function

End Module
