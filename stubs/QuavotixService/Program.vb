' QuavotixService: a stand-in for the hotel chain's web service (ZennoLio.asmx) whose server
' cannot be had. It answers, as SOAP 1.1 on 127.0.0.1, the three operations the program calls
' through ZennoLio.ZennoLioSoapClient (namespace http://hotelsync.example/):
'   QUAVOTIXConnect                          -> a 14-character time token (yyyyMMddHHmmss)
'   QUAVOTIXGetDateFromWeb(auth, sql)        -> the rows as a DataSet, one table per result
'   QUAVOTIXUpdateSqlToWeb(auth, "<*sql*>")  -> True when the statements ran, else False
' The SQL is the program's T-SQL; TSql.vb rewrites it and it runs on PostgreSQL (the database
' of db/HotelQUAVOTIX.sql). A failed query is written to the console and answered with an empty
' DataSet, which the program's callers pass over (Tables.Count = 0); a fault would make
' mdlDataBase.GetDateSet show "网络配置错误" and hand back Nothing.
' Usage: QuavotixService.exe [port] [Npgsql connection string]; the defaults are in App.config.
' start.sh starts PostgreSQL, makes the database and starts this program.

Imports System.Configuration
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports Npgsql

Module Program

    Private Const NS As String = "http://hotelsync.example/"
    Private Const SOAP_NS As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private m_strConnectionString As String

    Sub Main(ByVal args As String())
        Dim strPort As String = ConfigurationManager.AppSettings("Port")
        m_strConnectionString = ConfigurationManager.ConnectionStrings("HotelQUAVOTIX").ConnectionString
        If args.Length > 0 Then strPort = args(0)
        If args.Length > 1 Then m_strConnectionString = args(1)

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & strPort & "/")
        listener.Start()
        Console.WriteLine("QuavotixService listening on http://127.0.0.1:" & strPort & "/ZennoLio.asmx")
        While True
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " request failed: " & ex.Message)
            Finally
                context.Response.Close()
            End Try
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim response As HttpListenerResponse = context.Response
        If context.Request.HttpMethod <> "POST" Then
            Send(response, 200, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes("QuavotixService" & vbLf))
            Exit Sub
        End If
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim nsm As New XmlNamespaceManager(request.NameTable)
        nsm.AddNamespace("soap", SOAP_NS)
        Dim body As XmlNode = request.SelectSingleNode("/soap:Envelope/soap:Body", nsm)
        Dim call1 As XmlElement = Nothing
        If body IsNot Nothing Then call1 = body.ChildNodes.OfType(Of XmlElement)().FirstOrDefault()
        Dim strOperation As String = If(call1 Is Nothing, "", call1.LocalName)

        Dim output As New MemoryStream
        Using w As XmlWriter = XmlWriter.Create(output, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SOAP_NS)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            w.WriteStartElement("soap", "Body", SOAP_NS)
            Select Case strOperation
                Case "QUAVOTIXConnect"
                    w.WriteStartElement("QUAVOTIXConnectResponse", NS)
                    w.WriteElementString("QUAVOTIXConnectResult", NS, Now.ToString("yyyyMMddHHmmss"))
                Case "QUAVOTIXGetDateFromWeb"
                    w.WriteStartElement("QUAVOTIXGetDateFromWebResponse", NS)
                    w.WriteStartElement("QUAVOTIXGetDateFromWebResult", NS)
                    Dim ds As DataSet = GetDataSet(Arg(call1, "p_strSql"))
                    ds.WriteXmlSchema(w)
                    ds.WriteXml(w, XmlWriteMode.DiffGram)
                    w.WriteEndElement()
                Case "QUAVOTIXUpdateSqlToWeb"
                    w.WriteStartElement("QUAVOTIXUpdateSqlToWebResponse", NS)
                    w.WriteElementString("QUAVOTIXUpdateSqlToWebResult", NS, If(RunSql(Arg(call1, "p_strSql")), "true", "false"))
                Case Else
                    w.WriteStartElement("soap", "Fault", SOAP_NS)
                    w.WriteElementString("faultcode", "soap:Client")
                    w.WriteElementString("faultstring", "QuavotixService does not offer '" & strOperation & "'")
            End Select
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Dim blnKnown As Boolean = Array.IndexOf({"QUAVOTIXConnect", "QUAVOTIXGetDateFromWeb", "QUAVOTIXUpdateSqlToWeb"}, strOperation) >= 0
        Send(response, If(blnKnown, 200, 500), "text/xml; charset=utf-8", output.ToArray())
    End Sub

    Private Function Arg(ByVal p_call As XmlElement, ByVal p_strName As String) As String
        Dim node As XmlElement = p_call.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(e) e.LocalName = p_strName)
        Return If(node Is Nothing, "", node.InnerText)
    End Function

    Private Sub Send(ByVal p_response As HttpListenerResponse, ByVal p_intStatus As Integer, ByVal p_strType As String, ByVal p_bytBody As Byte())
        p_response.StatusCode = p_intStatus
        ' One request per connection: Mono's client hangs until its timeout when it reuses a kept-alive
        ' connection that the listener has meanwhile closed.
        p_response.KeepAlive = False
        p_response.ContentType = p_strType
        p_response.ContentLength64 = p_bytBody.Length
        p_response.OutputStream.Write(p_bytBody, 0, p_bytBody.Length)
    End Sub

    ''' <summary>Runs the statements of one query text; each result set becomes a table.</summary>
    Private Function GetDataSet(ByVal p_strSql As String) As DataSet
        Dim ds As New DataSet
        Dim strStatement As String = ""
        Try
            Using conn As New NpgsqlConnection(m_strConnectionString)
                conn.Open()
                For Each strStatement In TSql.Translate(p_strSql)
                    Using adapter As New NpgsqlDataAdapter(strStatement, conn)
                        adapter.Fill(ds, "Table" & If(ds.Tables.Count = 0, "", ds.Tables.Count.ToString()))
                    End Using
                Next
            End Using
        Catch ex As Exception
            LogError(ex, p_strSql, strStatement)
            ds = New DataSet
        End Try
        Return ds
    End Function

    ''' <summary>Runs the statements of one command text (marked &lt;* *&gt; by the client) in one
    ''' transaction.</summary>
    Private Function RunSql(ByVal p_strSql As String) As Boolean
        Dim strSql As String = p_strSql.Trim()
        Dim strStatement As String = ""
        If strSql.StartsWith("<*") AndAlso strSql.EndsWith("*>") Then strSql = strSql.Substring(2, strSql.Length - 4)
        Try
            Using conn As New NpgsqlConnection(m_strConnectionString)
                conn.Open()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    For Each strStatement In TSql.Translate(strSql)
                        Using cmd As New NpgsqlCommand(strStatement, conn, tr)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogError(ex, strSql, strStatement)
            Return False
        End Try
    End Function

    Private Sub LogError(ByVal ex As Exception, ByVal p_strSql As String, ByVal p_strStatement As String)
        Console.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " error: " & ex.Message)
        Console.WriteLine("  sent: " & p_strSql)
        If p_strStatement.Length > 0 Then Console.WriteLine("  ran:  " & p_strStatement)
    End Sub

End Module
