' Stand-in for the outside e-invoice web services (Hilo and BKAV) that 011_WelvotroEV calls: a small HTTP service on this
' machine that issues, cancels and reports invoices, numbering each form + series from 1, and keeps them in a JSON file.
' EV_tblApiWS.UrlWS points the program at it (e.g. http://localhost:8088/). Start: mono EInvoiceService.exe [port] [user] [pass] [file]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module EInvoiceService
    Private Class Invoice
        Public Fkey As String = "", Pattern As String = "", Serial As String = "", No As Integer, Cancelled As Boolean, XmlData As String = ""
    End Class

    Private Store As New Dictionary(Of String, Invoice)
    Private StoreFile As String, User As String, Pass As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8088")
        User = If(args.Length > 1, args(1), "")
        Pass = If(args.Length > 2, args(2), "")
        StoreFile = If(args.Length > 3, args(3), Path.Combine(Path.GetTempPath(), "einvoice-" & port & ".json"))
        If File.Exists(StoreFile) Then Store = JsonConvert.DeserializeObject(Of Dictionary(Of String, Invoice))(File.ReadAllText(StoreFile))
        Dim http As New HttpListener
        http.Prefixes.Add("http://localhost:" & port & "/")
        http.Start()
        Console.WriteLine("e-invoice stand-in on http://localhost:" & port & "/")
        Do
            Dim ctx = http.GetContext()
            Dim reply As String
            Try
                reply = Handle(ctx.Request)
            Catch ex As Exception
                reply = "" : ctx.Response.StatusCode = 500
            End Try
            If reply Is Nothing Then ctx.Response.StatusCode = 401 : reply = ""
            Dim bytes = Encoding.UTF8.GetBytes(reply)
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ' Hilo sends Authentication = base64("user:pass:nonce"), BKAV Authorization = "Basic " + base64("user:pass").
    Private Function Allowed(req As HttpListenerRequest) As Boolean
        Dim raw = If(req.Headers("Authentication"), Replace(If(req.Headers("Authorization"), ""), "Basic ", ""))
        Dim parts As String()
        Try
            parts = Encoding.UTF8.GetString(Convert.FromBase64String(raw)).Split(":"c)
        Catch ex As FormatException
            Return False
        End Try
        Return parts.Length >= 2 AndAlso parts(0) = User AndAlso parts(1) = Pass
    End Function

    Private Function Handle(req As HttpListenerRequest) As String
        If Not Allowed(req) Then Return Nothing
        Dim body = New StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd()
        Dim j = If(body.Trim().StartsWith("{"), JObject.Parse(body), New JObject)
        Dim fkey = If(CStr(j("Fkey")), If(req.QueryString("fkey"), ""))
        Dim path = req.Url.AbsolutePath.Trim("/"c).ToLowerInvariant()
        Dim inv As Invoice = Nothing, err As String = ""
        Select Case path
            Case "api/hoadon/taohoadon", "invoice/publish"
                Dim xml = CStr(j("XmlData"))
                ' Hilo's invoice XML carries its key in Inv/key.
                If fkey = "" AndAlso xml <> "" Then fkey = CStr(XDocument.Parse(xml).Descendants("key").FirstOrDefault())
                Dim pattern = If(CStr(j("Pattern")), CStr(j("InvForm"))), serial = If(CStr(j("Serial")), CStr(j("InvSeri")))
                If String.IsNullOrEmpty(fkey) OrElse String.IsNullOrEmpty(pattern) OrElse String.IsNullOrEmpty(serial) Then
                    err = "Thiếu khóa, mẫu hoặc ký hiệu hóa đơn."
                ElseIf Store.ContainsKey(fkey) AndAlso Not Store(fkey).Cancelled Then
                    err = "Hóa đơn đã phát hành: " & Store(fkey).No
                Else
                    Dim no = Store.Values.Where(Function(x) x.Pattern = pattern AndAlso x.Serial = serial).Select(Function(x) x.No).DefaultIfEmpty(0).Max() + 1
                    inv = New Invoice With {.Fkey = fkey, .Pattern = pattern, .Serial = serial, .No = no, .XmlData = xml}
                    Store(fkey) = inv
                End If
            Case "api/business/cancelinv", "invoice/cancel"
                If Not Store.TryGetValue(fkey, inv) Then
                    err = "Không tìm thấy hóa đơn."
                ElseIf inv.Cancelled Then
                    err = "Hóa đơn đã hủy." : inv = Nothing
                Else
                    inv.Cancelled = True
                End If
            Case "api/business/invoiceinfo", "invoice/info"
                If Not Store.TryGetValue(fkey, inv) Then err = "Không tìm thấy hóa đơn."
            Case Else
                Return Nothing
        End Select
        If inv IsNot Nothing Then File.WriteAllText(StoreFile, JsonConvert.SerializeObject(Store))
        If path.StartsWith("invoice/") Then
            If inv Is Nothing Then Return JsonConvert.SerializeObject(New With {.Status = 1, .Message = err})
            Return JsonConvert.SerializeObject(New With {.Status = 0, .Message = "", .Fkey = inv.Fkey, .InvForm = inv.Pattern, .InvSeri = inv.Serial, .InvNo = CStr(inv.No)})
        End If
        If inv Is Nothing Then Return JsonConvert.SerializeObject(New With {.Success = False, .Messages = err, .Data = CType(Nothing, Object)})
        Dim one = New With {.Fkey = inv.Fkey, .Pattern = inv.Pattern, .Serial = inv.Serial, .No = inv.No.ToString("0000000")}
        Return JsonConvert.SerializeObject(New With {.Success = True, .Messages = "", .Data = {one}})
    End Function
End Module
