' Requests an access token by POSTing an empty JSON body to the "accesstoken" route of the
' configured web API. On a 200 response, the JSON body is deserialized into a second SF_Token and
' its accessToken is copied over. On any other status, the response body is shown in a message box
' and accessToken is set to "Error".
Imports Welvotro.Libs
Imports Newtonsoft.Json
Imports RestSharp

Public Class SF_Token
    Public Property accessToken As String = ""
    ''' <summary>The web API's address: the setting SF_Url of Welvotro.AP.dll.config.</summary>
    Public Shared Function Url() As String
        Return Configuration.ConfigurationManager.OpenExeConfiguration(GetType(SF_Token).Assembly.Location).AppSettings.Settings("SF_Url")?.Value
    End Function
    Public Sub AccessTokenGet()
        Dim client = New RestClient(SF_Token.Url)
        Dim request = New RestRequest("accesstoken")
        With request
            .Method = Method.POST
            .AddHeader("Content-Type", "application/json")
            .AddParameter("application/json", "", ParameterType.RequestBody)
        End With
        Dim response As RestResponse = client.Execute(request)
        If response.StatusCode = System.Net.HttpStatusCode.OK Then
            Dim mytext = response.Content
            Dim myToken As SF_Token = JsonConvert.DeserializeObject(Of SF_Token)(mytext)
            ' A 200 response whose JSON has no accessToken field leaves this as Nothing.
            accessToken = myToken.accessToken
        Else
            Call JS_MsgBox(response.Content, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
            ' Callers must check for this literal text, since it is set in place of a real token.
            accessToken = "Error"
        End If
    End Sub
End Class
