' Stand-in for Lob_ini.clsFileIni, the INI-file library mdlIniFile uses (not served by any registry).
' It hands the reading and writing on to the ini-parser package: a missing file or key gives the
' default, and a write creates the file.
Imports System.IO
Imports IniParser
Imports IniParser.Model

Namespace Global.Lob_ini

    Public Class clsFileIni
        Private ReadOnly m_strFileName As String

        Public Sub New(ByVal p_strFileName As String)
            m_strFileName = p_strFileName
        End Sub

        Public Function ReadValue(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strDefault As String) As String
            If Not File.Exists(m_strFileName) Then Return p_strDefault
            Dim data As IniData = New FileIniDataParser().ReadFile(m_strFileName)
            Dim strValue As String = data(p_strSection)(p_strKey)
            If strValue Is Nothing Then Return p_strDefault
            Return strValue
        End Function

        Public Sub WriteValue(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strValue As String)
            Dim parser As New FileIniDataParser()
            Dim data As IniData = If(File.Exists(m_strFileName), parser.ReadFile(m_strFileName), New IniData())
            data(p_strSection)(p_strKey) = p_strValue
            parser.WriteFile(m_strFileName, data)
        End Sub
    End Class

End Namespace
