' Exchanges invoices with the BKAV e-invoice service for one branch. CallApi builds an
' authenticated JSON POST from the branch's stored settings and turns the reply into a Bkav_Result
' or an error text. The publish, cancel and info calls each use InvPub.EVMRowID as the key, show
' the outcome to the user and hand the returned data to the matching InvPub Confirm method.
' Publishing also needs InvPub.InvPrepared to succeed first.
Imports System.Text
Imports Welvotro.Libs
Imports Newtonsoft.Json
Imports RestSharp

''' <summary>
''' The reply of the BKAV e-invoice service: Status 0 is success, otherwise Message tells why;
''' on success the invoice's key, form, series and number.
''' </summary>
Public Class Bkav_Result
    ''' <summary>
    ''' Starting at -1 means a reply without Status reads as a failure.
    ''' </summary>
    Public Property Status As Integer = -1
    Public Property Message As String = ""
    Public Property Fkey As String = ""
    Public Property InvForm As String = ""
    Public Property InvSeri As String = ""
    ''' <summary>
    ''' Callers convert this with CInt, so it defaults to "0" rather than empty text.
    ''' </summary>
    Public Property InvNo As String = "0"
End Class

''' <summary>
''' Issues, cancels and reads back invoices at the BKAV e-invoice service of the branch's account
''' (EV_clsApiWS: UrlWS, Userid, Userpass, Taxcode). Each call posts JSON to UrlWS + an action; the
''' invoice data is the XML that Hilo_Invoice builds from the prepared tables.
''' </summary>
Public Class Bkav_Push
    ''' <summary>
    ''' Selects which branch's API settings CallApi loads, so set it before any call.
    ''' </summary>
    Public Property BranchID As String
    Public Property InvPub As EV_clsInvoiceList

    Public Sub New()
        InvPub = New EV_clsInvoiceList
    End Sub

    ''' <summary>
    ''' Returns Nothing and fills msg when the body is empty (HTTP status plus error text), when it
    ''' parses to null, or when Status is not 0. On success msg is left as it was.
    ''' </summary>
    Private Function CallApi(ByVal action As String, ByVal body As Object, ByRef msg As String) As Bkav_Result
        Dim api = New EV_clsApiWS With {.BranchID = BranchID}
        api.ApiLoad()
        Dim client As New RestClient(CStr(api.ApiGet("UrlWS")))
        Dim req As New RestRequest(action, Method.POST)
        ' Userid and Userpass are joined by a colon, UTF-8 encoded and then Base64 encoded; for
        ' example, "a" and "b" give "a:b", which becomes "YTpi".
        Dim auth = Convert.ToBase64String(Encoding.UTF8.GetBytes(api.ApiGet("Userid") & ":" & api.ApiGet("Userpass")))
        req.AddHeader("Authorization", "Basic " & auth)
        req.AddHeader("TaxCode", CStr(api.ApiGet("Taxcode")))
        req.AddParameter("application/json", JsonConvert.SerializeObject(body), ParameterType.RequestBody)
        Dim res = client.Execute(req)
        If String.IsNullOrEmpty(res.Content) Then
            msg = res.StatusCode.ToString & " " & res.ErrorMessage
            Return Nothing
        End If
        Dim rs As Bkav_Result = JsonConvert.DeserializeObject(Of Bkav_Result)(res.Content)
        If rs Is Nothing OrElse rs.Status <> 0 Then
            ' A null parse shows the raw content; otherwise the service's own Message is shown.
            msg = If(rs Is Nothing, res.Content, rs.Message)
            Return Nothing
        End If
        Return rs
    End Function

    Private Sub Msg(ByVal text As String)
        ' Empty text shows nothing, so callers can pass an empty string without any effect.
        If Not text.Equals("") Then JS_MsgBox(text, MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)
    End Sub

    Public Function InvExcel() As Boolean
        Return True
    End Function

    Public Function InvPus() As Boolean
        If Not InvPub.InvPrepared() Then Return False
        Dim err As String = ""
        ' The key sent is EVMRowID, the same key later used by cancel and info.
        Dim rs = CallApi("invoice/publish", New With {.Fkey = InvPub.EVMRowID, .InvForm = InvPub.InvForm,
                         .InvSeri = InvPub.InvSeri, .XmlData = New Hilo_Invoice().XmlInvoice()}, err)
        If rs Is Nothing Then Msg("Phát hành hóa đơn gặp lỗi: " & err) : Return False
        ' The service's Fkey is stored as VanGuiID, and InvNo text such as "123" becomes 123.
        Dim inv As New EV_InvInfo With {.VanGuiID = rs.Fkey, .InvForm = rs.InvForm, .InvSeri = rs.InvSeri, .InvNo = CInt(rs.InvNo)}
        Dim ok = InvPub.ConfirmPus(inv)
        ' This message shows whatever ConfirmPus returned; the function's result is ConfirmPus's.
        Msg("Đã phát hành hóa đơn số: " & rs.InvNo)
        Return ok
    End Function

    Public Function InvDes(ByVal desNoted As String) As Boolean
        Dim err As String = ""
        ' Cancelling does not call InvPrepared first. desNoted is sent as the reason and is also
        ' passed to ConfirmDes.
        Dim rs = CallApi("invoice/cancel", New With {.Fkey = InvPub.EVMRowID, .Reason = desNoted}, err)
        If rs Is Nothing Then Msg("Hủy hóa đơn gặp lỗi: " & err) : Return False
        Msg("Đã HỦY hóa đơn số: " & rs.InvNo)
        Return InvPub.ConfirmDes(desNoted)
    End Function

    Public Function InvInfoGet() As Boolean
        Dim err As String = ""
        Dim rs = CallApi("invoice/info", New With {.Fkey = InvPub.EVMRowID}, err)
        If rs Is Nothing Then Msg("Lấy thông tin hóa đơn gặp lỗi: " & err) : Return False
        ' Unlike publishing, only form, series and number are passed on, and VanGuiID is not set.
        Dim inv As New EV_InvInfo With {.InvForm = rs.InvForm, .InvSeri = rs.InvSeri, .InvNo = CInt(rs.InvNo)}
        Dim ok = InvPub.ConfirmGet(inv)
        Msg("Đã cập nhật thông tin hóa đơn số: " & CStr(inv.InvNo))
        Return ok
    End Function
End Class
