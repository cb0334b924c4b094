' Sends REST requests to a web service whose address, credentials and tax code come from
' EV_clsApiWS for BranchID. CallApi loads these settings on first use, adds a TaxCode header, an
' optional JSON body and a fresh Authentication header, then returns the response body and sets
' status. BranchID must be set before the first call.
Imports System.Net
Imports RestSharp
Imports System.Text

Public Class Hilo_ApiResult
    Public Property Success As Boolean = False
    Public Property Messages As String = ""
    Public Property Data As Object = Nothing
End Class
Public Class Hilo_Api

    Public Property BranchID As String

    Private Property Api_Uri As String = ""
    Private Property Api_User As String = ""
    Private Property Api_Pass As String = ""
    Private Property Api_Taxcode As String = ""

    Private Sub ApiGet()
        Dim _clsApi = New EV_clsApiWS
        _clsApi.BranchID = BranchID
        _clsApi.ApiLoad()
        Me.Api_Uri = _clsApi.ApiGet("UrlWS")
        Me.Api_User = _clsApi.ApiGet("Userid")
        Me.Api_Pass = _clsApi.ApiGet("Userpass")
        Me.Api_Taxcode = _clsApi.ApiGet("Taxcode")
    End Sub

    Public Function CallApi(action As String, xmlData As String, ByRef status As HttpStatusCode, med As Method) As String
        ' An empty Api_Uri means the settings are not loaded yet; later calls reuse them, so
        ' changing BranchID afterwards has no effect.
        If Me.Api_Uri.Equals("") Then
            Call ApiGet()
        End If
        Dim _rClient As New RestClient(Me.Api_Uri)
        Dim _restReq As New RestSharp.RestRequest(action)

        With _restReq
            .Method = med
            .AddHeader("TaxCode", Me.Api_Taxcode)
            .AddHeader("Content-Type", "application/json")
        End With

        ' Nothing sends no body; otherwise the string is sent as JSON.
        If xmlData IsNot Nothing Then
            _restReq.AddParameter("application/json", xmlData, RestSharp.ParameterType.RequestBody)
        End If
        _restReq.AddHeader("Authentication", GenAuthentication)
        Dim _result = _rClient.Execute(_restReq)

        status = _result.StatusCode
        Return _result.Content
    End Function
    ' Authentication
    Private Function GenAuthentication() As String
        ' Each call gets a new 32-character lowercase hex nonce, so every header value differs.
        Dim _nonce As String = Guid.NewGuid().ToString("N").ToLower()
        Dim str As String = String.Format("{0}:{1}:{2}", Me.Api_User, Me.Api_Pass, _nonce)
        Return Convert.ToBase64String(Encoding.Default.GetBytes(str))
    End Function
End Class
