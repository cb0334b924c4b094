' Holds one row of messaging settings, loaded from and saved to the database, and sends one
' message either as a Zalo template over a REST call or as an SMS over a form-encoded POST. Both
' send paths take the recipient phone from Para.CustomText. The Zalo path also fills template
' fields from other Para members and serializes them to JSON. Set Para before sending: SendZalo
' loads settings itself when ZaloAcctID is empty, but SendSms never loads them. Failures show the
' response body or exception text in a message box.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Threading.Tasks
Imports Welvotro.Libs

Public Class AP_clsSmsBrand
    Public Property ZaloAcctID As String
    Public Property ZaloTempID As String
    Public Property BrandName As String
    Public Property ApiUrl As String
    Public Property Token As String
    Public Property Type_send As String
    Public Property Messages As String
    Public Property Para As JS_ParaFR
    ''' <summary>
    ''' Shared by every instance and every SendSms call, so requests reuse one client; SendZalo uses
    ''' RestSharp instead.
    ''' </summary>
    Private Shared ReadOnly SmsHttpClient As New HttpClient()


    ''' <summary>
    ''' Every string starts empty rather than Nothing, so the .Equals("") guards in the send methods
    ''' can run before ListLoad.
    ''' </summary>
    Public Sub New()
        BrandName = ""
        ApiUrl = ""
        Token = ""
        Type_send = ""
        Messages = ""
        ZaloAcctID = ""
        ZaloTempID = ""
        Para = New JS_ParaFR
    End Sub
    ''' <summary>
    ''' Copies the first returned row into the properties. When the table is Nothing or has no rows,
    ''' the properties keep their earlier values.
    ''' </summary>
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM AP_tblSmsBrand"
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable
            If dt Is Nothing Then Exit Sub
            If dt.Rows.Count < 1 Then Exit Sub
            With dt.Rows(0)
                BrandName = .Item("BrandName")
                ApiUrl = .Item("ApiUrl")
                Token = .Item("Token")
                Type_send = .Item("Type_send")
                Messages = .Item("Messages")
                ZaloAcctID = .Item("ZaloAcctID")
                ZaloTempID = .Item("ZaloTempID")
            End With
        End With
    End Sub
    ''' <summary>
    ''' Sends all seven settings to the stored procedure and returns the result of ExecNonTrans.
    ''' Para is not saved.
    ''' </summary>
    Public Function ListSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spSmsBrand_Save"
            .SqlParaClear()
            .SqlParaAdd("@BrandName", BrandName)
            .SqlParaAdd("@ApiUrl", ApiUrl)
            .SqlParaAdd("@Token", Token)
            .SqlParaAdd("@Type_send", Type_send)
            .SqlParaAdd("@Messages", Messages)
            .SqlParaAdd("@ZaloAcctID", ZaloAcctID)
            .SqlParaAdd("@ZaloTempID", ZaloTempID)
            Return .ExecNonTrans
        End With
    End Function
    Private Sub ListUpdate()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "UPDATE CL_tblObjectList
                SET Mobile = @Mobile
                WHERE ((ObjectID = @ObjectID) AND (Mobile <> @Mobile))"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", Para.ObjectID)
            .SqlParaAdd("@Mobile", Para.CustomText)

            .ExecNonTrans()
        End With
    End Sub
    ''' <summary>
    ''' Maps Para members into the template, for example Para.ObjGrpID into customer_name and
    ''' Para.Date1 into order_date in the current culture's short date form. tracking_id stays
    ''' empty.
    ''' </summary>
    Private Function ZaloMsg() As String
        Dim tItem As New AD_clsZaloMsg
        With tItem
            .oa_id = ZaloAcctID
            .template_id = ZaloTempID
            .phone = Para.CustomText
            .template_data.customer_name = Para.ObjGrpID
            .template_data.order_code = Para.EntryID
            .template_data.order_date = Para.Date1.ToShortDateString
            .template_data.address = Para.BranchID
            .template_data.cost = Para.OptionText
        End With
        ZaloMsg = Newtonsoft.Json.JsonConvert.SerializeObject(tItem)
    End Function
    Public Function SendZalo() As Boolean
        ' Settings load only when ZaloAcctID is empty. If ApiUrl or Token are still empty
        ' afterwards, no request is made.
        If ZaloAcctID.Equals("") Then ListLoad()
        If ApiUrl.Equals("") Then Return False
        If Token.Equals("") Then Return False

        Dim client As New RestSharp.RestClient(ApiUrl)
        Dim request As New RestSharp.RestRequest("v1/zalo/send")
        With request
            .Method = RestSharp.Method.POST
            .AddHeader("Content-Type", "application/json")
            .AddParameter("application/json", ZaloMsg, RestSharp.ParameterType.RequestBody)
            .AddHeader("Authorization", $"Basic {Token}")
        End With
        Dim response As RestSharp.IRestResponse = client.Execute(request)
        ' Success is either HTTP 200 or a body containing "success" anywhere. Any other response
        ' is shown to the user, and the method returns False.
        If response.StatusCode = Net.HttpStatusCode.OK Then Return True
        If response.Content.Contains("success") Then Return True
        Call JS_Funs.JS_MsgBox(response.Content, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
        Return False
    End Function
    ''' <summary>
    ''' Returns False without sending if any of the five settings is empty. The receiver taken from
    ''' Para.CustomText is not checked.
    ''' </summary>
    Public Async Function SendSms() As Task(Of Boolean)
        If BrandName.Equals("") Then
            Return False
        End If
        If ApiUrl.Equals("") Then
            Return False
        End If
        If Token.Equals("") Then
            Return False
        End If
        If Type_send.Equals("") Then
            Return False
        End If
        If Messages.Equals("") Then
            Return False
        End If
        Try
            ' Chuẩn bị Body
            Dim body As New Dictionary(Of String, String)()
            ' The body goes as form fields sender, receiver, type_send and message, with the Basic
            ' Authorization header added to this request only.
            Using request As New HttpRequestMessage(HttpMethod.Post, ApiUrl)
            body.Add("sender", BrandName)
            body.Add("receiver", Para.CustomText)
            body.Add("type_send", Type_send)
            body.Add("message", Messages)

            '     : Thêm Authorization: Basic
            request.Headers.Add("Authorization", $"Basic {Token}")

            '     : Thiết lập Body
            request.Content = New FormUrlEncodedContent(body)

            ' Gửi yêu cầu
            Dim client As HttpClient = SmsHttpClient
            Using response As HttpResponseMessage = Await client.SendAsync(request)

            ' Kiểm tra kết quả
            If response.StatusCode = Net.HttpStatusCode.OK Then
                Return True
            Else
                ' The body is read only on a non-200 status so the reply can be shown.
                Dim Result As String = Await response.Content.ReadAsStringAsync()
                Call JS_Funs.JS_MsgBox(Result, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
                Return False
            End If
            End Using
            End Using
        Catch ex As Exception
            ' Xử lý lỗi nếu có
            Call JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
            ' Any exception, including a network failure during SendAsync, ends here with its
            ' message shown.
            Return False
        End Try
        '*Chuẩn bị body: JSON Payload hoặc URL-encoded Form Data.
        '*Thêm header: Đặc biệt là Authorization: Basic.

    End Function
End Class
''' <summary>
''' Serialized by JsonConvert with property names as written, so they become the JSON keys.
''' </summary>
Public Class AD_clsZaloMsg
    Public Property oa_id As String
    Public Property phone As String
    Public Property template_id As String
    Public Property tracking_id As String
    Public Property template_data As AD_clsZaloTemp

    Public Sub New()
        oa_id = ""
        phone = ""
        template_id = ""
        tracking_id = ""
        template_data = New AD_clsZaloTemp
    End Sub
End Class
Public Class AD_clsZaloTemp
    Public Property customer_name As String
    Public Property order_code As String
    Public Property order_date As String
    Public Property address As String
    Public Property cost As String

    Public Sub New()
        customer_name = ""
        order_code = ""
        order_date = Today.ToShortDateString
        address = ""
        ' The Integer 0 is converted to the string "0", so cost defaults to "0".
        cost = 0
    End Sub
End Class
