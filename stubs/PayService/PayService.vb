' Stand-in for the QR-code payment service (scan-to-pay billing) that the program's setting
' strWeiXinPayUrl names; the real billing service can't be had. It answers the program's payment
' request (RunPayForDoWith: an HTTP POST with ItemName, OrderNo, Remarks, PayForVal in cents,
' MchBillNo, ChainNo) with one line "<id>|<text>": always "0|未支付" (not paid). Only code in the
' same process can make it answer paid, by setting m_blnAnswerPaid; it then answers
' "1|<payment reference>".
' Alone: mono PayService.exe [port] (default 59882), then strWeiXinPayUrl = http://127.0.0.1:<port>/
Imports System.Net
Imports System.Text
Imports System.Threading

Namespace Global.PayService

    Public Class PayServiceHost
        ''' <summary>Set only by code in the same process (a test); False answers every request unpaid.</summary>
        Public m_blnAnswerPaid As Boolean
        ''' <summary>The form fields of the last request.</summary>
        Public m_objLastRequest As Specialized.NameValueCollection
        Private ReadOnly m_listener As New HttpListener

        Public Sub New(ByVal p_intPort As Integer)
            m_listener.Prefixes.Add("http://127.0.0.1:" & p_intPort & "/")
        End Sub

        Public Sub Start()
            m_listener.Start()
            Dim worker As New Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start()
        End Sub

        Public Sub [Stop]()
            m_listener.Close()
        End Sub

        Private Sub Serve()
            While m_listener.IsListening
                Dim context As HttpListenerContext
                Try
                    context = m_listener.GetContext()
                Catch ex As Exception
                    Exit While
                End Try
                Try
                    Dim strBody As String
                    Using reader As New IO.StreamReader(context.Request.InputStream, Encoding.UTF8)
                        strBody = reader.ReadToEnd()
                    End Using
                    Dim objRequest As New Specialized.NameValueCollection
                    For Each strPair As String In strBody.Split("&"c)
                        Dim strItem As String() = strPair.Split("="c)
                        If strItem.Length = 2 Then objRequest.Add(Uri.UnescapeDataString(strItem(0).Replace("+", " ")), Uri.UnescapeDataString(strItem(1).Replace("+", " ")))
                    Next
                    m_objLastRequest = objRequest
                    Dim strReply As String
                    If m_blnAnswerPaid Then
                        strReply = "1|PAY" & Now.ToString("yyyyMMddHHmmssfff")
                    Else
                        strReply = "0|未支付"
                    End If
                    Dim bytReply As Byte() = Encoding.UTF8.GetBytes(strReply)
                    context.Response.KeepAlive = False
                    context.Response.ContentType = "text/plain; charset=utf-8"
                    context.Response.ContentLength64 = bytReply.Length
                    context.Response.OutputStream.Write(bytReply, 0, bytReply.Length)
                    context.Response.Close()
                Catch ex As Exception
                    Console.WriteLine("PayService: " & ex.Message)
                End Try
            End While
        End Sub
    End Class

    Module Program
        Sub Main(ByVal args As String())
            Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 59882)
            Dim host As New PayServiceHost(intPort)
            host.Start()
            Console.WriteLine("PayService stand-in at http://127.0.0.1:" & intPort & "/ (answers unpaid)")
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

End Namespace
