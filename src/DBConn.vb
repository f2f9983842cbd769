' Opens and caches a SqlConnection per DBConn instance, builds connection strings from appSettings
' entries, closes and disposes connections, and appends error text to a log file. GetDBConnection
' calls GetConnectString when handed the "NO" marker. In every method, failures are caught by On
' Error handlers that return a fallback value instead of raising.
Imports System.Data.SqlClient

Public Class DBConn
    Private m_conn As SqlConnection
    Public Function GetDBConnection(ByRef p_strConnectionString As String) As Data.SqlClient.SqlConnection

        On Error GoTo hErr
        If m_conn Is Nothing Then
            m_conn = New SqlConnection
        End If

        ' "NO" asks for the configured string. Because the parameter is ByRef, the caller's
        ' variable is replaced by the built string.
        If Trim(p_strConnectionString) = "NO" Then
            p_strConnectionString = GetConnectString(0)
        End If

        If m_conn.State = ConnectionState.Closed Then
            m_conn.ConnectionString = p_strConnectionString
            m_conn.Open()
        ElseIf m_conn.State <> ConnectionState.Open Then
            m_conn.Close()
            m_conn.ConnectionString = p_strConnectionString
            m_conn.Open()
        End If
        Return m_conn
hErr:
        Dim l_connRet As SqlConnection

        l_connRet = m_conn
        ' On failure the caller's string is reset to "NO", and the possibly unopened connection is
        ' still returned.
        p_strConnectionString = "NO"
        Call Err.Clear()
        Return l_connRet
    End Function

    Public Function GetConnectString(Optional ByVal p_intConnectType As Integer = 0) As String
        On Error GoTo hErr

        Dim l_strRetCon As String

        Dim l_strAcSec As String = "HotelQUAVOTIX"

        Dim l_strServerName As String
        Dim l_strServerPSW As String

        l_strServerName = System.Configuration.ConfigurationManager.AppSettings("LocalServerIP")
        l_strServerPSW = System.Configuration.ConfigurationManager.AppSettings("SERVER_DBPSW")

        ' A blank server entry returns "NO", which then makes the open in GetDBConnection fail.
        If Len(Trim(l_strServerName)) < 1 Then
            Return "NO"
        End If


        ' Type 1 builds an OLE DB string with a Provider part. Any other value builds a SqlClient
        ' string.
        If p_intConnectType = 1 Then
            l_strRetCon = "Provider=SQLOLEDB;Server=" & Trim(l_strServerName) & ";uid=sa;pwd=" & Trim(l_strServerPSW) & ";database=" & Trim(l_strAcSec)
        Else
            l_strRetCon = "Server=" & Trim(l_strServerName) & ";database=" & Trim(l_strAcSec) & ";uid=sa;pwd=" & Trim(l_strServerPSW)

        End If


        Return l_strRetCon
hErr:
        Call Err.Clear()
        Return l_strRetCon
    End Function

    Public Function DisposeDBConnection(ByVal p_conn As SqlConnection) As Boolean
        On Error GoTo hErr
        Dim l_blnRet As Boolean = False
        ' A Nothing connection raises an error here, so the method returns False.
        If p_conn.State <> ConnectionState.Closed Then
            p_conn.Close()
        End If
        p_conn.Dispose()
        Return True
hErr:
        Call Err.Clear()
        Return l_blnRet
    End Function

    Public Function SaveErrorToFile(ByVal p_strError As String) As Boolean
        On Error GoTo hErr
        Dim sw As IO.StreamWriter
        Dim l_blnRet As Boolean = False


        Dim l_strFile As String
        l_strFile = "C:\ChainQUAVOTIXClientLog.txt"
        ' True opens the log in append mode.
        sw = New IO.StreamWriter(l_strFile, True)

        sw.Write(p_strError)
        sw.Close()
        If Not sw Is Nothing Then
            sw = Nothing
        End If

        Return True
hErr:
        ' Resetting the active error lets Resume Next take effect, so a failing Close during
        ' cleanup is ignored.
        On Error GoTo -1
        On Error Resume Next
        If Not sw Is Nothing Then
            sw.Close()
            sw = Nothing
        End If

        Call Err.Clear()
        Return l_blnRet

    End Function

End Class
