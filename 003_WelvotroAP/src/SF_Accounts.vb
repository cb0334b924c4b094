' Pulls account records from the remote API's "accounts" endpoint for a date window and writes
' each one, with its detail rows, to the database through two stored procedures. The caller sets
' type, from, to and IsBreak, then calls AccountGet. That call gets an access token, posts the
' JSON built by AccountSet, and deserializes the reply into AccountOutput. It then passes each
' Account to AccountSave, which calls AccountDetailsSave for every detail row. Option Compare Text
' makes the type = "create" test in AccountSave case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Net
Imports Welvotro.AP.SF_Token
Imports Welvotro.Libs
Imports Newtonsoft.Json
Imports RestSharp


Public Class SF_Accounts
    ''' <summary>
    ''' Request body shape; the property names become the JSON keys. Single-digit months and days
    ''' are written without a leading zero.
    ''' </summary>
    Private Class AccountInput
        Public Property type As String = "create"
        Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
        Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"
    End Class
    ''' <summary>
    ''' Reply shape. total stays a string and is turned into a number by Val in the Integer overload
    ''' and by implicit conversion at the "&gt; 0" test.
    ''' </summary>
    Private Class AccountOutput
        Public Property total As String = 0
        Public Property accounts As New List(Of Account)
    End Class
    ''' <summary>
    ''' The string defaults only survive when a key is absent; an explicit JSON null still gives
    ''' Nothing, which is why AccountSave tests each field. owner_id and creatorID have no default,
    ''' so a missing key also leaves Nothing.
    ''' </summary>
    Private Class Account
        Public Property account_receivable As String = ""
        Public Property account_payable As String = ""
        Public Property account_number As String = ""
        Public Property account_name As String = ""
        Public Property account_id_crm As String = ""
        Public Property account_group As String = ""
        Public Property account_currency As String = ""
        Public Property payment_terms As String = ""
        Public Property owner_id As String
        Public Property isVendor As Boolean = False
        Public Property isEmployee As Boolean = False
        Public Property isDepartment As Boolean = False
        Public Property isCustomer As Boolean = False
        Public Property isBank As Boolean = False
        Public Property isDenyPayment As Boolean = False
        Public Property isDenySelling As Boolean = False
        Public Property isOversea As Boolean = False
        Public Property isNoneVat As Boolean = False
        Public Property isBorrow As Boolean = False
        Public Property isFixed As Boolean = False
        Public Property isLocked As Boolean = False
        Public Property createdDate As DateTime
        Public Property creatorID As String
        Public Property account_details As New List(Of Account_details)
    End Class
    Private Class Account_details
        Public name As String
        Public account_detail_id_crm As String
        Public receive_address As String
        Public phone As String
        Public fax As String
        Public notes As String
    End Class

    ''' <summary>
    ''' When True, the first account that fails to save ends AccountGet, which then returns False.
    ''' </summary>
    Public Property IsBreak() As Boolean = False
    Public Property type As String = "create"
    Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
    Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"

    Private Function AccountSet() As String
        ' Copies the public window and type into the request object, so they must be set before
        ' AccountGet is called.
        Dim AccSet As New AccountInput With {.type = type, .from = from, .to = [to]}
        Return JsonConvert.SerializeObject(AccSet)
    End Function
    ''' <summary>
    ''' The form CZ_frmApiSF calls: the reply comes back through getJson and the number of records it
    ''' held is returned (0 when the call failed).
    ''' </summary>
    Public Function AccountGet(ByRef getJson As String) As Integer
        ' A literal is passed to the ByRef setJson, so the body that was sent is not handed back
        ' here. On failure getJson keeps whatever the caller passed in.
        If Not AccountGet("", getJson) Then Return 0
        ' Returns the total reported by the reply, not the number of rows saved; a non-numeric
        ' total gives 0 through Val.
        Return CInt(Val(JsonConvert.DeserializeObject(Of AccountOutput)(getJson).total))
    End Function
    Public Function AccountGet(ByRef setJson As String, ByRef getJson As String) As Boolean
        AccountGet = False

        Dim Api As New SF_Token
        Api.AccessTokenGet()
        ' On the "Error" sentinel the method leaves with False before any request is made.
        If Api.accessToken.Equals("Error") Then Exit Function

        setJson = AccountSet()
        Dim client = New RestClient(SF_Token.Url)
        Dim request = New RestRequest("accounts")
        With request
            .Method() = Method.POST
            .AddHeader("Content-Type", "application/json")
            .AddHeader("accessToken", Api.accessToken)
            .AddParameter("application/json", setJson, ParameterType.RequestBody)
        End With
        Dim restResponse As RestResponse = client.Execute(request)
        ' Falls back to the transport error message, then to an empty string, so getJson is never
        ' Nothing and can be shown at 113.
        getJson = If(restResponse.Content, If(restResponse.ErrorMessage, ""))
        If restResponse.StatusCode = HttpStatusCode.OK Then
            Try
                Dim AccOut As AccountOutput = JsonConvert.DeserializeObject(Of AccountOutput)(getJson)
                ' A total of 0 skips the loop but still counts as success.
                If AccOut.total > 0 Then
                    For Each acc As Account In AccOut.accounts
                        ' Accounts without an account number cannot be keyed in the database and
                        ' are skipped silently.
                        If acc.account_number Is Nothing Then Continue For
                        Try
                            If Not AccountSave(acc) Then
                                JS_MsgBox($"{acc.account_number}", MsgBoxStyle.Critical)
                                ' When IsBreak is False, failures are only reported and AccountGet
                                ' can still return True.
                                If IsBreak Then Exit Function
                            End If
                        Catch ex As Exception
                            JS_MsgBox($"{acc.account_number} : {ex.Message}", MsgBoxStyle.Critical)
                            If IsBreak Then Exit Function
                        End Try
                    Next
                End If
                AccountGet = True
            Catch ex As Exception
                JS_MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            JS_MsgBox(getJson)
        End If
    End Function
    Private Function AccountSave(ac As Account) As Boolean
        AccountSave = False

        ' 2 for "create" in any letter case and 3 for anything else, passed to the procedure as
        ' @iSave.
        Dim iSave As Byte = IIf(type = "create", 2, 3)

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SF_spObjectList_Save"
            ' JS_SVR is shared with AccountDetailsSave, so the command type, text and parameter
            ' list are reset on every call.
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ac.account_number)
            .SqlParaAdd("@ObjGrpID", IIf(ac.account_group Is Nothing, "", ac.account_group))
            .SqlParaAdd("@ObjectName1", IIf(ac.account_name Is Nothing, "", ac.account_name))
            .SqlParaAdd("@ObjectName2", IIf(ac.account_id_crm Is Nothing, "", ac.account_id_crm))
            .SqlParaAdd("@DebtRecAcctID", IIf(ac.account_receivable Is Nothing, "", ac.account_receivable))
            .SqlParaAdd("@DebtPayAcctID", IIf(ac.account_payable Is Nothing, "", ac.account_payable))
            .SqlParaAdd("@StaffID", IIf(ac.owner_id Is Nothing, "", ac.owner_id))
            ' A null currency becomes "VND"; an absent one stays "" from the class default.
            .SqlParaAdd("@OrglID", IIf(ac.account_currency Is Nothing, "VND", ac.account_currency))
            .SqlParaAdd("@PaymentID", IIf(ac.payment_terms Is Nothing, "", ac.payment_terms))
            .SqlParaAdd("@IsCustomer", ac.isCustomer)
            .SqlParaAdd("@IsVendor", ac.isVendor)
            .SqlParaAdd("@IsBank", ac.isBank)
            .SqlParaAdd("@IsEmployee", ac.isEmployee)
            .SqlParaAdd("@IsDepartment", ac.isDepartment)
            .SqlParaAdd("@IsDenySelling", ac.isDenySelling)
            .SqlParaAdd("@IsDenyPayment", ac.isDenyPayment)
            .SqlParaAdd("@IsOversea", ac.isOversea)
            .SqlParaAdd("@IsNoneVat", ac.isNoneVat)
            .SqlParaAdd("@IsBorrow", ac.isBorrow)
            .SqlParaAdd("@IsFixed", ac.isFixed)
            .SqlParaAdd("@IsLocked", ac.isLocked)
            .SqlParaAdd("@CreatorID", IIf(ac.creatorID Is Nothing, "API", ac.creatorID))
            .SqlParaAdd("@CreatedDate", ac.createdDate)
            .SqlParaAdd("@iSave", iSave)
            If Not .ExecNonTrans() Then Exit Function
        End With

        ' Detail rows are written only after the account row succeeds, and the first failing row
        ' makes the whole account count as failed.
        For Each addr In ac.account_details
            If Not AccountDetailsSave(ac, addr) Then Exit Function
        Next

        AccountSave = True
    End Function
    Private Function AccountDetailsSave(ac As Account, addr As Account_details) As Boolean
        AccountDetailsSave = False

        ' Rows without a CRM id are skipped but reported as success, so they never stop the
        ' account.
        If addr.account_detail_id_crm Is Nothing Then Return True

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SF_spObjectAddr_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", addr.account_detail_id_crm)
            .SqlParaAdd("@ObjectID", ac.account_number)
            .SqlParaAdd("@Name", addr.name)
            .SqlParaAdd("@Addr", addr.receive_address)
            ' No contact value comes from the API, so an empty string is always sent.
            .SqlParaAdd("@Contact", "")
            .SqlParaAdd("@Tel", addr.phone)
            .SqlParaAdd("@Fax", addr.fax)
            .SqlParaAdd("@Remark", addr.notes)
            .SqlParaAdd("@CreatorID", IIf(ac.creatorID Is Nothing, "API", ac.creatorID))
            AccountDetailsSave = .ExecNonTrans()
        End With
    End Function

End Class
