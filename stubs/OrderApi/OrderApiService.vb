' Stand-in for the CRM's order-exchange web API that AP's SF_* classes call (webhook/accesstoken, accounts, products, orders,
' upsertproducts, upsertdeliverynote/stockout|stockreturn): a small HTTP service on this machine. It issues access tokens,
' keeps every record posted to an upsert path (upsertaccounts, upsertproducts, upsertorders, ...) with the time it was
' created and last changed, and answers a query {type: create|update, from, to} with the records created or changed in that
' window, all kept in a JSON file. The setting SF_Url (Welvotro.AP.dll.config) points the program at it.
' Start: mono OrderApiService.exe [port] [file]
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module OrderApiService
    Private Class Record
        Public Created As Date, Updated As Date, Data As JToken
    End Class
    Private Class Store
        Public Tokens As New List(Of String)
        Public Kinds As New Dictionary(Of String, Dictionary(Of String, Record))
    End Class

    Private Data As New Store, StoreFile As String
    Private ReadOnly Keys As String() = {"product_code", "account_number", "order_id", "external_id", "ItemID", "ObjectID", "id"}

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8090")
        StoreFile = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "orderapi-" & port & ".json"))
        If File.Exists(StoreFile) Then Data = JsonConvert.DeserializeObject(Of Store)(File.ReadAllText(StoreFile))
        Dim http As New HttpListener
        http.Prefixes.Add("http://localhost:" & port & "/")
        http.Start()
        Console.WriteLine("order API stand-in on http://localhost:" & port & "/")
        Do
            Dim ctx = http.GetContext()
            Dim reply As String
            Try
                SyncLock Data
                    reply = Handle(ctx.Request, ctx.Response)
                End SyncLock
            Catch ex As Exception
                ctx.Response.StatusCode = 400 : reply = JsonConvert.SerializeObject(New With {.message = ex.Message})
            End Try
            Dim bytes = Encoding.UTF8.GetBytes(reply)
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Handle(req As HttpListenerRequest, res As HttpListenerResponse) As String
        Dim segments = req.Url.AbsolutePath.ToLowerInvariant().Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim last = If(segments.Length > 0, segments.Last(), "")
        If last = "accesstoken" Then
            Dim token = Guid.NewGuid().ToString("N")
            Data.Tokens.Add(token) : Save()
            Return JsonConvert.SerializeObject(New With {.accessToken = token})
        End If
        If Not Data.Tokens.Contains(If(req.Headers("accessToken"), "")) Then
            res.StatusCode = 401
            Return JsonConvert.SerializeObject(New With {.message = "Invalid or missing access token."})
        End If
        Dim body = New StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd()
        Dim j = If(body.Trim() = "", New JObject, JObject.Parse(body))
        If segments.Any(Function(s) s.StartsWith("upsert")) Then
            ' {"products": [...]} or {"good_delivery_note": {...}}: every record of the body's first member.
            Dim kind = If(last.StartsWith("upsert"), last.Substring(6), last)
            Dim list = j.Properties().Select(Function(p) p.Value).FirstOrDefault()
            Dim items = If(TypeOf list Is JArray, CType(list, JArray).ToList(), If(list Is Nothing, New List(Of JToken), New List(Of JToken) From {list}))
            If Not Data.Kinds.ContainsKey(kind) Then Data.Kinds(kind) = New Dictionary(Of String, Record)
            Dim n = 0
            For Each item In items.OfType(Of JObject)
                Dim keyName = Keys.FirstOrDefault(Function(k) item(k) IsNot Nothing AndAlso item(k).Type <> JTokenType.Null)
                Dim key = If(keyName Is Nothing, Guid.NewGuid().ToString("N"), CStr(item(keyName)))
                Dim rec As Record = Nothing, at = Now
                If Data.Kinds(kind).TryGetValue(key, rec) Then
                    rec.Data = item : rec.Updated = at
                Else
                    Data.Kinds(kind)(key) = New Record With {.Created = at, .Updated = at, .Data = item}
                End If
                n += 1
            Next
            Save()
            Return JsonConvert.SerializeObject(New With {.total = n, .message = "OK"})
        End If
        ' A query: {"type": "create"|"update", "from": "yyyy-M-d H:m:s", "to": ...}
        Dim type = If(CStr(j("type")), "create").ToLowerInvariant()
        Dim from = Date.Parse(If(CStr(j("from")), "0001-01-01"), Globalization.CultureInfo.InvariantCulture)
        Dim [to] = Date.Parse(If(CStr(j("to")), "9999-12-31"), Globalization.CultureInfo.InvariantCulture)
        Dim found As New JArray
        Dim records As Dictionary(Of String, Record) = Nothing
        If Data.Kinds.TryGetValue(last, records) Then
            For Each r In records.Values
                Dim at = If(type = "update", r.Updated, r.Created)
                at = at.AddTicks(-(at.Ticks Mod TimeSpan.TicksPerSecond))
                If at < from OrElse at > [to] Then Continue For
                If type = "update" AndAlso r.Updated = r.Created Then Continue For
                found.Add(r.Data)
            Next
        End If
        Dim reply As New JObject From {{"total", found.Count}, {last, found}}
        Return reply.ToString(Formatting.None)
    End Function

    Private Sub Save()
        File.WriteAllText(StoreFile, JsonConvert.SerializeObject(Data))
    End Sub
End Module
