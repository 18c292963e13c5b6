' Stand-in for the SendGrid mail API that Form4's support request sends to; the real service is
' not reached from here. It answers POST /v3/mail/send on 127.0.0.1: 401 without a Bearer key,
' 400 for a mail without from, to, subject or content, and for a good mail appends from, to,
' subject and text to an outbox file and answers 202.
' Usage: SendGridStandIn.exe [prefix, default http://127.0.0.1:5025/] [outbox, default outbox.txt]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json.Linq

Public Module SendGridStandIn

    Sub Main(ByVal args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:5025/")
        Start(prefix, If(args.Length > 1, args(1), "outbox.txt"))
        Console.WriteLine("SendGrid stand-in listening on " & prefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts answering on the prefix (an http://127.0.0.1:port/ address); Stop ends it.</summary>
    Public Function Start(ByVal prefix As String, ByVal outbox As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim listenLoop As New Thread(Sub()
                                         While listener.IsListening
                                             Try
                                                 Answer(listener.GetContext(), outbox)
                                             Catch ex As HttpListenerException
                                             Catch ex As ObjectDisposedException
                                                 Exit While
                                             End Try
                                         End While
                                     End Sub) With {.IsBackground = True}
        listenLoop.Start()
        Return listener
    End Function

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal outbox As String)
        Dim request As HttpListenerRequest = context.Request
        Dim auth As String = If(request.Headers("Authorization"), "")
        Dim status As Integer = 202
        If request.HttpMethod <> "POST" OrElse request.Url.AbsolutePath <> "/v3/mail/send" Then
            status = 404
        ElseIf Not auth.StartsWith("Bearer ") OrElse auth.Substring(7).Trim() = "" Then
            status = 401
        Else
            Dim mail As JObject
            Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                mail = JObject.Parse(reader.ReadToEnd())
            End Using
            Dim from As String = CStr(mail.SelectToken("from.email"))
            Dim [to] As String = CStr(mail.SelectToken("personalizations[0].to[0].email"))
            Dim subject As String = If(CStr(mail("subject")), CStr(mail.SelectToken("personalizations[0].subject")))
            Dim text As String = CStr(mail.SelectToken("content[0].value"))
            If String.IsNullOrEmpty(from) OrElse String.IsNullOrEmpty([to]) OrElse String.IsNullOrEmpty(subject) OrElse String.IsNullOrEmpty(text) Then
                status = 400
            Else
                File.AppendAllText(outbox, "From: " & from & vbLf & "To: " & [to] & vbLf & "Subject: " & subject & vbLf & vbLf & text & vbLf & "." & vbLf)
            End If
        End If
        context.Response.StatusCode = status
        context.Response.Close()
    End Sub

End Module
