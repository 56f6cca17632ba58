' Stands in for the outside HTTP services that the program talks to, on 127.0.0.1:
' - the SMS gateway that MakeWebRequest (MainModule, the thread classes, AlertThread,
'   AutoReplyClass) calls with a GET on the settings' URL template: /sms?to=<mobileno>&text=<message>;
'   each request's numbers and message are added to sms.log and answered with the reply text;
' - the live-rate service that LiveRatesClass.ReadURL reads: /live answers with the "Data" header
'   built from rates.txt, read anew at each request;
' - the post server that PostSMSOnServer posts "PostSMS=<message>" to: /post adds it to posts.log;
' - the web pages that WebScriptUpdate and frmWebSetting read: any other path is the file of that
'   name in the folder.
' sms.log holds one line a request, numbers, a tab, the message; posts.log one line a post. A line
' break inside a message is written as \r or \n so that each record stays on one line.
Public Class StandIn
    Private ReadOnly listener As New HttpListener
    Private ReadOnly folder As String
    Private ReadOnly reply As String

    Public Sub New(ByVal port As Integer, ByVal folder As String, ByVal reply As String)
        Me.folder = Path.GetFullPath(folder)
        Me.reply = reply
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Start()
        Directory.CreateDirectory(folder)
        listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While True
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
            ctx.Response.Close()
        End While
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim name As String = HttpUtility.UrlDecode(ctx.Request.Url.AbsolutePath)
        Dim raw As String = ctx.Request.RawUrl
        Dim query = HttpUtility.ParseQueryString(If(raw.Contains("?"), raw.Substring(raw.IndexOf("?") + 1), ""))
        Dim body As String = "OK"
        Select Case name.ToLowerInvariant()
            Case "/sms"
                Record("sms.log", query("to") & vbTab & query("text"))
                body = reply
            Case "/live"
                ' LiveRatesClass skips the first two pieces and the last one between "<br />".
                Dim data As String = "Live Rates<br />Name,Last Trade,Change,Open,High,Low,Prev Close,Volume,Time<br />"
                For Each line As String In File.ReadAllLines(Path.Combine(folder, "rates.txt"))
                    If line.Trim() <> "" Then data &= line.Trim() & "<br />"
                Next
                ctx.Response.AddHeader("Data", data)
            Case "/post"
                Dim form = HttpUtility.ParseQueryString(New StreamReader(ctx.Request.InputStream).ReadToEnd())
                Record("posts.log", form("PostSMS"))
            Case Else
                Dim file As String = Path.GetFullPath(Path.Combine(folder, name.TrimStart("/"c)))
                If Not file.StartsWith(folder) OrElse Not IO.File.Exists(file) Then
                    ctx.Response.StatusCode = 404
                    body = "Not found"
                Else
                    body = IO.File.ReadAllText(file)
                End If
        End Select
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
        ctx.Response.ContentType = "text/html; charset=utf-8"
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub Record(ByVal log As String, ByVal text As String)
        text = text.Replace(vbCr, "\r").Replace(vbLf, "\n")
        File.AppendAllText(Path.Combine(folder, log), text & vbLf)
    End Sub
End Class

Module Program
    Sub Main(ByVal args As String())
        If args.Length < 3 Then
            Console.WriteLine("usage: mono HttpStandIn.exe <port> <folder> <gateway reply text>")
            Environment.Exit(1)
        End If
        Dim s As New StandIn(CInt(args(0)), args(1), args(2))
        s.Start()
        Dim root As String = "http://127.0.0.1:" & args(0)
        Console.WriteLine("gateway:   " & root & "/sms?to=<mobileno>&text=<message>  (log: sms.log)")
        Console.WriteLine("live rate: " & root & "/live  (from rates.txt)")
        Console.WriteLine("post:      " & root & "/post  (log: posts.log)")
        Console.WriteLine("web pages: " & root & "/<file in " & Path.GetFullPath(args(1)) & ">")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
