' Stand-in for the brand-name SMS / Zalo message gateway that AP_clsSmsBrand calls (SendZalo: POST v1/zalo/send with a JSON
' template message; SendSms: POST of the form sender, receiver, type_send, message), both with "Authorization: Basic <token>":
' a small HTTP service on this machine that numbers and keeps every message it accepts in a JSON file and lists them back on
' GET ?phone=<number>. AP_tblSmsBrand.ApiUrl and Token point the program at it.
' Start: mono SmsApiService.exe [port] [token] [file] (no token: any is taken)
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module SmsApiService
    Private Messages As New JArray, StoreFile As String, Token As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8091")
        Token = If(args.Length > 1, args(1), "")
        StoreFile = If(args.Length > 2, args(2), Path.Combine(Path.GetTempPath(), "sms-" & port & ".json"))
        If File.Exists(StoreFile) Then Messages = JArray.Parse(File.ReadAllText(StoreFile))
        Dim http As New HttpListener
        http.Prefixes.Add("http://localhost:" & port & "/")
        http.Start()
        Console.WriteLine("SMS stand-in on http://localhost:" & port & "/")
        Do
            Dim ctx = http.GetContext()
            Dim reply As JObject
            Try
                reply = Handle(ctx.Request)
            Catch ex As Exception
                reply = New JObject From {{"status", "error"}, {"message", ex.Message}}
            End Try
            If CStr(reply("status")) <> "success" Then ctx.Response.StatusCode = If(CStr(reply("status")) = "unauthorized", 401, 400)
            Dim bytes = Encoding.UTF8.GetBytes(reply.ToString(Formatting.None))
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Handle(req As HttpListenerRequest) As JObject
        Dim auth = Replace(If(req.Headers("Authorization"), ""), "Basic ", "")
        If auth = "" OrElse (Token <> "" AndAlso auth <> Token) Then Return New JObject From {{"status", "unauthorized"}, {"message", "Invalid token."}}
        If req.HttpMethod = "GET" Then
            Dim phone = If(req.QueryString("phone"), "")
            Return New JObject From {{"status", "success"}, {"data", New JArray(Messages.Where(Function(m) phone = "" OrElse CStr(m("receiver")) = phone))}}
        End If
        Dim body = New StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd()
        Dim msg As New JObject From {{"id", Messages.Count + 1}, {"time", Now.ToString("s")}}
        If body.TrimStart().StartsWith("{") Then
            Dim j = JObject.Parse(body)
            msg("channel") = "zalo" : msg("sender") = j("oa_id") : msg("receiver") = j("phone")
            msg("template") = j("template_id") : msg("content") = j("template_data")
        Else
            Dim form = Web.HttpUtility.ParseQueryString(body)
            msg("channel") = "sms" : msg("sender") = form("sender") : msg("receiver") = form("receiver")
            msg("template") = form("type_send") : msg("content") = form("message")
        End If
        If String.IsNullOrEmpty(CStr(msg("receiver"))) Then Return New JObject From {{"status", "error"}, {"message", "No receiver."}}
        Messages.Add(msg)
        File.WriteAllText(StoreFile, Messages.ToString())
        Return New JObject From {{"status", "success"}, {"message_id", msg("id")}}
    End Function
End Module
