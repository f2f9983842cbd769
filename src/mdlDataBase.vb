Imports System.Data.SqlClient
Imports System.Data.OleDb

Module mdlDataBase

    ''' <summary>
    ''' Fixed database name placed into both connection strings built by GetDataConnString.
    ''' </summary>
    Public Const main_strDataBaseName As String = "HotelQUAVOTIX" '服务器数据库名称
    ''' <summary>
    ''' Supplies a replacement connection string when a stored one is the "NO" marker (argument 1
    ''' for the OleDb string, 0 for the SqlClient string), and hands out and disposes the
    ''' SqlConnection used by RunCommSqlDB3.
    ''' </summary>
    Public objDBConn As New DBConn
    ''' <summary>
    ''' Module-wide connection shared by RunCommSqlDB3 calls; each call replaces it and passes it
    ''' back to objDBConn for disposal.
    ''' </summary>
    Friend WithEvents conn As SqlConnection '数据连接
    Public mds As New System.data.DataSet, sqlstr As String '数据和SQL操作字符串
    Public main_user As New System.data.DataSet
    ''' <summary>
    ''' Time of the last web service re-initialisation; GetDateSet and RunCommSql compare it with
    ''' main_NewDBLinkTime and update it only when they reconnect.
    ''' </summary>
    Public main_LastDBLinkTime As DateTime
    Public main_NewDBLinkTime As DateTime


    '读取本地服务器连接字符串
    Public Function GetDataConnString() As Boolean

        GetDataConnString = False

        ' String 1 carries Provider=SQLOLEDB because the OleDb classes consume it; string 2 omits
        ' the provider because SqlConnection rejects that keyword. Both are rebuilt from the
        ' stored server name and password, and the function always returns True.
        main_ParamList.m_strConnectionString1 = "Provider=SQLOLEDB;" _
                              & "Server=" & Trim(main_ParamList.m_strLocalServerName) _
                              & ";uid=sa;pwd=" & Trim(main_ParamList.m_strLocalDBPswd) _
                              & ";database=" & Trim(main_strDataBaseName)


        main_ParamList.m_strConnectionString2 = "Server=" & Trim(main_ParamList.m_strLocalServerName) _
                                                & ";database=" & Trim(main_strDataBaseName) _
                                                & ";uid=sa;pwd=" & Trim(main_ParamList.m_strLocalDBPswd)

        GetDataConnString = True

    End Function


    '****************************************************
    '取数据库函数
    '功能：根据SQL生成DTABLE
    '****************************************************
    Public Function GetDateFromDB(ByVal p_strSql As String) As System.Data.Dataset
        ' Any failure jumps to L0, shows the error text and returns Nothing, because the function
        ' value is assigned only on the success path.
        On Error GoTo L0
        Dim ds As New System.data.DataSet
        Dim DataAdapter As OleDbDataAdapter
        Dim strSql As String = p_strSql

        ' The literal "NO" marks a connection string that has not been set; it is then fetched
        ' from objDBConn and kept for later calls.
        If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
            main_ParamList.m_strConnectionString1 = objDBConn.GetConnectString(1)
        End If

        DataAdapter = New OleDbDataAdapter(strSql, main_ParamList.m_strConnectionString1)
        ' Fill opens the adapter's closed connection itself and closes it again, so the state
        ' check below normally finds it closed and only Dispose has work to do.
        DataAdapter.Fill(ds)

        GetDateFromDB = ds
        If DataAdapter.SelectCommand.Connection.State = ConnectionState.Open Then
            DataAdapter.SelectCommand.Connection.Close()
        End If
        DataAdapter.SelectCommand.Connection.Dispose()
        ' The returned reference is this same DataSet; Dispose does not clear its tables, so the
        ' caller still receives the filled data.
        If Not ds Is Nothing Then ds.Dispose()
        Exit Function

L0:
        ' DataAdapter is still Nothing if its constructor failed, so its connection is touched
        ' only when the adapter exists.
        If Not DataAdapter Is Nothing Then
            If DataAdapter.SelectCommand.Connection.State = ConnectionState.Open Then
                DataAdapter.SelectCommand.Connection.Close()
            End If
            DataAdapter.SelectCommand.Connection.Dispose()
        End If
        If Not ds Is Nothing Then ds.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()
    End Function

    '****************************************************
    '功能：运行SQL命令
    '***************************************************
    Public Function RunCommSqlDB3(ByVal p_strSql As String) As Boolean
        ' Runs the statement through SqlClient with the second connection string; the result is
        ' set to True only at the end, so any failure shows a message and returns False.
        On Error GoTo L0
        Dim cmd As SqlCommand = Nothing
        RunCommSqlDB3 = False
        Dim strSql As String = p_strSql

        If Trim(main_ParamList.m_strConnectionString2) = "NO" Then
            main_ParamList.m_strConnectionString2 = objDBConn.GetConnectString(0)
        End If

        ' No Open call follows, so the connection is used in whatever state GetDBConnection
        ' returns it.
        conn = objDBConn.GetDBConnection(main_ParamList.m_strConnectionString2)

        cmd = New SqlCommand(strSql, conn)
        cmd.ExecuteNonQuery()
        If Not cmd Is Nothing Then
            cmd.Dispose()
        End If

        objDBConn.DisposeDBConnection(conn)
        RunCommSqlDB3 = True
        Exit Function
L0:
        If Not cmd Is Nothing Then
            cmd.Dispose()
        End If
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()
        ' The shared connection is handed back for disposal on the error path as well.
        objDBConn.DisposeDBConnection(conn)
    End Function

    Public Function RunCommSqlDB(ByVal p_strSql As String) As Boolean
        ' OleDb counterpart using the first connection string and a new connection per call;
        ' returns True on success and False after a message on any error.
        On Error GoTo L0

        Dim cmd As OleDbCommand, connTemp As OleDbConnection
        RunCommSqlDB = False
        Dim strSql As String = p_strSql

        If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
            main_ParamList.m_strConnectionString1 = objDBConn.GetConnectString(1)
        End If

        connTemp = New OleDbConnection(main_ParamList.m_strConnectionString1)
        cmd = New OleDbCommand(strSql, connTemp)
        connTemp.Open()
        cmd.ExecuteNonQuery()
        If connTemp.State <> ConnectionState.Closed Then connTemp.Close()
        If Not cmd Is Nothing Then cmd.Dispose()
        If Not connTemp Is Nothing Then connTemp.Dispose()
        connTemp = Nothing
        cmd = Nothing
        ' Returning here keeps the success path out of the L0 handler below.
        Return True
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        If Not cmd Is Nothing Then
            cmd.Dispose()
        End If
        ' Close is attempted only when the connection exists and is still open, which covers
        ' failures both before and after Open.
        If Not connTemp Is Nothing AndAlso connTemp.State <> ConnectionState.Closed Then connTemp.Close()
        Err.Clear()

    End Function

#Region "数据获取与保存(优化版)"
    ''' <summary>
    ''' 取数据库函数
    ''' </summary>
    ''' <param name="p_strSql">SQL语句</param>
    ''' <param name="p_blnKeyFlg">标识关键信息的重要性</param>
    ''' <returns>返回数据集</returns>
    Public Function GetDateSet(ByVal p_strSql As String, Optional ByVal p_blnKeyFlg As Boolean = True) As System.Data.DataSet
        ' Local mode (data source type 0) reads straight from the database, while any other type
        ' goes through the web service. On an exception the message depends on the mode and the
        ' function returns Nothing.
        On Error GoTo L0

        If main_ParamList.m_intDataSourceType = 0 Then '系统状态为本地状态时
            Return GetDateFromDB(p_strSql)
        Else
            main_NewDBLinkTime = Now
            ' DateDiff by minute counts minute boundaries crossed, not elapsed minutes: from
            ' 10:00:30 to 10:02:10 gives 2, so the service is re-initialised, while 10:00:00 to
            ' 10:01:59 gives 1 and the existing service is reused.
            If DateDiff(DateInterval.Minute, main_LastDBLinkTime, main_NewDBLinkTime) > 1 Then
                If ConnectWebService() Then '初始化webservice
                    GetDateSet = webQUAVOTIXService.QUAVOTIXGetDateFromWeb(main_strWebAuthIdTemp, p_strSql) '系统状态为联网运行时
                Else
                    ' A failed reconnect yields an empty DataSet rather than Nothing, so callers
                    ' see no tables instead of a null reference.
                    GetDateSet = New System.Data.DataSet
                End If
                main_LastDBLinkTime = main_NewDBLinkTime
                Exit Function
            Else
                '当执行的是无关紧要的任务时采用如下执行方式
                Return webQUAVOTIXService.QUAVOTIXGetDateFromWeb(main_strWebAuthIdTemp, p_strSql) '系统状态为联网运行时
            End If
        End If
L0:
        If main_ParamList.m_intDataSourceType = 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Else
            MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
        End If
        Err.Clear()
    End Function
#End Region

#Region "更新远程数据库运行SQL语句"
    ''' <summary>
    ''' 功能：运行SQL命令
    ''' </summary>
    ''' <param name="p_strSql">SQL指令</param>
    ''' <param name="p_blnKeyFlg">是否是关键性信息</param>
    ''' <param name="p_blnHaveWhere">是否考虑指令中一定存在Where</param>
    Public Function RunCommSql(ByVal p_strSql As String, Optional ByVal p_blnKeyFlg As Boolean = True, Optional ByVal p_blnHaveWhere As Boolean = False) As Boolean
        On Error GoTo L0
        Dim blnRtn As Boolean = False
        If p_blnHaveWhere = True Then
            ' CompareMethod.Text makes the match case-insensitive, and WHERE anywhere in the text,
            ' even inside a literal, passes; without it the statement is refused and False
            ' returned before any database or service call.
            If InStr(p_strSql, "WHERE", CompareMethod.Text) = 0 Then 'SQl语句不完整 
                MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中指令不完整！" & vbCr & vbCr & p_strSql, MsgBoxStyle.Exclamation, "提示-远程服务器")
                Return blnRtn
            End If
        End If
        If main_ParamList.m_intDataSourceType = 0 Then '单机或局域网版本
            Return RunCommSqlDB(p_strSql)
        Else '联网版本
            ' The remote service receives the statement wrapped in <* and *> markers; both remote
            ' branches send this wrapped form, while the local branch sends the statement
            ' unwrapped.
            p_strSql = "<*" & p_strSql & "*>"

            '获取系统时间
            main_NewDBLinkTime = Now

            '判断系统时间是否在一分钟之后，如果超过则重新检测webservice引用
            If DateDiff(DateInterval.Minute, main_LastDBLinkTime, main_NewDBLinkTime) > 1 Then
                If ConnectWebService() Then '初始化webservice
                    blnRtn = webQUAVOTIXService.QUAVOTIXUpdateSqlToWeb(main_strWebAuthIdTemp, p_strSql)
                    ' A False reply from the service is reported with a message naming ' and % as
                    ' characters to avoid, then passed back to the caller.
                    If blnRtn = False Then
                        MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中不能包含以下符号: ' %" & vbCr & vbCr & p_strSql, MsgBoxStyle.Exclamation, "提示-远程服务器")
                    End If
                Else
                    MsgBox("连接远程服务器失败！", MsgBoxStyle.Exclamation, "提示-远程服务器")
                    blnRtn = False
                End If
                ' Only the reconnect branch records the new time, so the reuse branch keeps
                ' measuring from the last reconnect.
                main_LastDBLinkTime = main_NewDBLinkTime
                Return blnRtn
            Else
                '当执行的是无关紧要的任务时采用如下执行方式
                blnRtn = webQUAVOTIXService.QUAVOTIXUpdateSqlToWeb(main_strWebAuthIdTemp, p_strSql)
                If blnRtn = False Then
                    MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中不能包含以下符号: ' %" & vbCr & vbCr & p_strSql, MsgBoxStyle.Exclamation, "提示-远程服务器")
                End If
                Return blnRtn
            End If
        End If
L0:
        If main_ParamList.m_intDataSourceType = 0 Then '单机或局域网版本
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Else '联网版本
            MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
        End If
        Err.Clear()
    End Function
#End Region

#Region "带参数的数据获取与保存"
    ''' <summary>
    ''' 取数据库函数(带参数)：SQL语句中以?标记参数，参数值按顺序在p_objValues中。
    ''' 本地状态时作为OleDb参数绑定；远程服务只接受SQL文本，故远程状态时写为T-SQL常量
    ''' </summary>
    Public Function GetDateSet(ByVal p_strSql As String, ByVal p_objValues() As Object, Optional ByVal p_blnKeyFlg As Boolean = True) As System.Data.DataSet
        ' Local mode binds the values as positional OleDb parameters; remote mode inlines them
        ' with GetSqlWithValues and passes the text to the plain GetDateSet, so the one-minute
        ' reconnect rule applies there. Errors, including more markers than values in remote mode,
        ' show a message and return Nothing.
        On Error GoTo L0
        Dim ds As New System.Data.DataSet
        Dim DataAdapter As OleDbDataAdapter
        If main_ParamList.m_intDataSourceType = 0 Then '系统状态为本地状态时
            If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
                main_ParamList.m_strConnectionString1 = objDBConn.GetConnectString(1)
            End If
            DataAdapter = New OleDbDataAdapter(p_strSql, main_ParamList.m_strConnectionString1)
            Call AddOleDbValues(DataAdapter.SelectCommand, p_objValues)
            DataAdapter.Fill(ds)
            DataAdapter.SelectCommand.Connection.Dispose()
            Return ds
        Else
            Return GetDateSet(GetSqlWithValues(p_strSql, p_objValues), p_blnKeyFlg)
        End If
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' 运行SQL命令(带参数)：参数用法同带参数的GetDateSet
    ''' </summary>
    Public Function RunCommSql(ByVal p_strSql As String, ByVal p_objValues() As Object, Optional ByVal p_blnKeyFlg As Boolean = True, Optional ByVal p_blnHaveWhere As Boolean = False) As Boolean
        ' Same split as the parameterised GetDateSet; in remote mode the inlined text goes through
        ' the plain RunCommSql, which applies p_blnHaveWhere, the <* *> wrapping and the reconnect
        ' rule. Any error shows a message and returns False.
        On Error GoTo L0
        Dim cmd As OleDbCommand, connTemp As OleDbConnection
        If main_ParamList.m_intDataSourceType = 0 Then '单机或局域网版本
            If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
                main_ParamList.m_strConnectionString1 = objDBConn.GetConnectString(1)
            End If
            connTemp = New OleDbConnection(main_ParamList.m_strConnectionString1)
            cmd = New OleDbCommand(p_strSql, connTemp)
            Call AddOleDbValues(cmd, p_objValues)
            connTemp.Open()
            cmd.ExecuteNonQuery()
            connTemp.Close()
            cmd.Dispose()
            connTemp.Dispose()
            Return True
        Else
            Return RunCommSql(GetSqlWithValues(p_strSql, p_objValues), p_blnKeyFlg, p_blnHaveWhere)
        End If
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' OleDb matches parameters by position, not name, so every one is added as "?" and p_objValues
    ''' must follow the order of the markers; a Nothing element becomes DBNull.Value so it binds as
    ''' SQL NULL. Errors here, such as a Nothing array, surface in the caller's handler.
    ''' </summary>
    Private Sub AddOleDbValues(ByVal p_cmd As OleDbCommand, ByVal p_objValues() As Object)
        Dim objValue As Object
        For Each objValue In p_objValues
            If objValue Is Nothing Then objValue = DBNull.Value
            p_cmd.Parameters.AddWithValue("?", objValue)
        Next
    End Sub

    ''' <summary>
    ''' 将参数值按顺序写入SQL语句中的?处(字符串常量中的?不计)：文本加引号并双写其中的引号，数值与日期按固定格式
    ''' </summary>
    Private Function GetSqlWithValues(ByVal p_strSql As String, ByVal p_objValues() As Object) As String
        Dim sb As New System.Text.StringBuilder
        Dim blnInText As Boolean = False
        Dim intNo As Integer = 0
        Dim objValue As Object
        For Each ch As Char In p_strSql
            ' Each apostrophe flips the in-literal flag, so a doubled '' flips twice and leaves
            ' the state unchanged; a ? inside a literal is copied as plain text.
            If ch = "'"c Then blnInText = Not blnInText
            If ch = "?"c And Not blnInText Then
                ' Values are consumed in order; more unquoted ? markers than values throws
                ' IndexOutOfRangeException to the caller, while surplus values are ignored.
                objValue = p_objValues(intNo)
                intNo = intNo + 1
                If objValue Is Nothing OrElse IsDBNull(objValue) Then
                    sb.Append("NULL")
                ElseIf TypeOf objValue Is String OrElse TypeOf objValue Is Char Then
                    ' Strings are quoted with inner apostrophes doubled, so O'Neil is written as
                    ' 'O''Neil'.
                    sb.Append("'").Append(Replace(CStr(objValue), "'", "''")).Append("'")
                ElseIf TypeOf objValue Is Date Then
                    ' Dates use a fixed invariant pattern, so the written text does not depend on
                    ' the machine's culture settings.
                    sb.Append("'").Append(CDate(objValue).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append("'")
                ElseIf TypeOf objValue Is Boolean Then
                    sb.Append(IIf(CBool(objValue), "1", "0"))
                Else
                    ' Numbers and other values use invariant formatting, so 1.5 is written as 1.5
                    ' even where the local decimal separator is a comma.
                    sb.Append(Convert.ToString(objValue, System.Globalization.CultureInfo.InvariantCulture))
                End If
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString
    End Function
#End Region

End Module
