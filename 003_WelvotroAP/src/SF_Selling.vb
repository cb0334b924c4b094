' Builds one delivery note from database rows and posts it as JSON to a Salesforce REST endpoint.
' SellingPost first gets an access token, then calls SellingData, which runs two queries through
' JS_SVR, maps the results into the nested SellingList and SellingItem classes and serializes them
' under a good_delivery_note key. MRowID must be set before SellingPost is called. TransID chooses
' the endpoint path. A caller passing "IsGetJsonOnly" gets the JSON back without posting.
Imports System.Net.Http
Imports Welvotro.Libs
Imports Newtonsoft.Json
Imports RestSharp

Public Class SF_Selling
    ''' <summary>
    ''' Keys both queries in SellingData; if the header query returns no row, Rows(0) raises an
    ''' exception.
    ''' </summary>
    Public Property MRowID As String = ""
    ''' <summary>
    ''' Only "ST" selects the stockreturn path; any other value, including the default "SI", selects
    ''' stockout.
    ''' </summary>
    Public Property TransID As String = "SI"

    ''' <summary>
    ''' Returns the JSON body for the document named by MRowID, with one header object and one item
    ''' per delivery line.
    ''' </summary>
    Private Function SellingData() As String
        Dim theResult As String

        '------------------------------------------------------ Lay du lieu GA
        Dim zDtM As DataTable = New DataTable
        Dim zDtDev As DataTable = New DataTable

        With JS_SVR
            '------------------------------------------------------
            .SqlCmdType = CommandType.Text
            ' Inner joins mean a header row comes back only when the entry has matching rows in
            ' all three tables.
            .SqlText = "SELECT G.MRowID, G.DocumentID, G.DocumentDate, G.EntryTime, G.Memo1, G.ObjectID, G.BranchID, G.OrglID, G.OrglRate,
                D.InvNo, D.InvDate, D.InvRemark, S.DebtObjID, S.PaymentID, S.StaffID, S.DeliverID, S.DebtAcctID, S.VatAcctID
                FROM GA_tblEntry G
                INNER JOIN GA_tblEntryDev D ON D.MRowID = G.MRowID
                INNER JOIN SM_tblDelivery S ON S.MRowID = D.MRowID
                WHERE (G.MRowID = @MRowID)"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.MRowID)
            zDtM = .ReturnDataTable()

            ' Quantities come from the item table; SO references and remarks come from the sub
            ' table, joined on RowID.
            .SqlText = "SELECT S.RowID, S.SOMRowID, S.SODRowID, V.QtyUM, V.QtyUM1, V.QtyUM2, V.QtyUM3, S.Remark1, S.Remark2
                FROM SM_tblDeliveryItem V
                INNER JOIN SM_tblDeliverySub S ON S.RowID = V.RowID
                WHERE (V.MRowID = @MRowID)"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.MRowID)
            zDtDev = .ReturnDataTable()
        End With

        '------------------------------------------------------
        Dim objH As New SellingList()
        With objH
            ' Only the first header row is read; any further rows produced by the joins are
            ' ignored.
            .external_id = zDtM.Rows(0).Item("MRowID")
            .document_no = zDtM.Rows(0).Item("DocumentID")
            ' Date parts are joined without zero padding, so month 3, day 5 at 9:07:02 gives "-3-5
            ' 9:7:2".
            .document_date = $"{zDtM.Rows(0).Item("EntryTime").Year}-{zDtM.Rows(0).Item("EntryTime").Month}-{zDtM.Rows(0).Item("EntryTime").Day} {zDtM.Rows(0).Item("EntryTime").Hour}:{zDtM.Rows(0).Item("EntryTime").Minute}:{zDtM.Rows(0).Item("EntryTime").Second}"
            .soa_date = $"{zDtM.Rows(0).Item("DocumentDate").Year}-{zDtM.Rows(0).Item("DocumentDate").Month}-{zDtM.Rows(0).Item("DocumentDate").Day}"
            .account_gd = zDtM.Rows(0).Item("ObjectID")
            .account_hd = zDtM.Rows(0).Item("DebtObjID")
            .business_unit = zDtM.Rows(0).Item("BranchID")
            .currency_actual = zDtM.Rows(0).Item("OrglID")
            .exchange_rate_vnd = zDtM.Rows(0).Item("OrglRate")
            .invoice_no = zDtM.Rows(0).Item("InvNo")
            .invoice_date = $"{zDtM.Rows(0).Item("InvDate").Year}-{zDtM.Rows(0).Item("InvDate").Month}-{zDtM.Rows(0).Item("InvDate").Day}"
            .invoice_remark = zDtM.Rows(0).Item("InvRemark")
            .description = zDtM.Rows(0).Item("Memo1")
            .payment_terms = zDtM.Rows(0).Item("PaymentID")
            .sales_man = zDtM.Rows(0).Item("StaffID")
            .delivery_staff = zDtM.Rows(0).Item("DeliverID")
            .account_receivable = zDtM.Rows(0).Item("DebtAcctID")
            .vat_account = zDtM.Rows(0).Item("VatAcctID")
        End With

        For Each dr As DataRow In zDtDev.Rows
            Dim oL As New SellingItem
            With oL
                ' Each delivery line row becomes one SellingItem; the query has no ORDER BY, so
                ' item order follows the database's row order.
                .external_id = dr.Item("RowID")
                .so_number = dr.Item("SODRowID")
                .quantity_sales_unit = dr.Item("QtyUM")
                .quantity_unit1 = dr.Item("QtyUM1")
                .quantity_unit2 = dr.Item("QtyUM2")
                .quantity_unit3 = dr.Item("QtyUM3")
                .notes_1 = dr.Item("Remark1")
                .notes_2 = dr.Item("Remark2")
            End With
            objH.delivery_note_items.Add(oL)
        Next

        '------------------------------------------------------
        theResult = JsonConvert.SerializeObject(objH)
        ' Wraps the object as {"good_delivery_note": {...}} by string concatenation around the
        ' serialized header.
        theResult = "{""good_delivery_note"": " & theResult & "}"
        Return theResult
    End Function

    ' Bán hàng
    Public Function SellingPost(ByRef setJson As String) As Boolean
        ' setJson is both the flag and the output: the sentinel text turns posting off, and the
        ' built JSON is written back into it.
        Dim IsGetJsonOnly As Boolean = IIf(setJson.Equals("IsGetJsonOnly"), True, False)

        '------------------------------------------------------ Lấy access token từ Salesforce
        Dim tok As New SF_Token
        ' The token is fetched even in JSON-only mode, so a token error returns False before
        ' setJson is overwritten.
        tok.AccessTokenGet()
        If tok.accessToken.Equals("Error") Then
            Return False
        End If

        '------------------------------------------------------ Lay Data
        setJson = SellingData()
        ' In JSON-only mode False comes back with setJson filled, so False alone does not mean the
        ' data failed.
        If IsGetJsonOnly Then Return False

        '------------------------------------------------------ Chuẩn bị request
        Dim client = New RestClient(SF_Token.Url & "upsertdeliverynote/")
        ' The resource is appended to the base URL plus "upsertdeliverynote/".
        Dim request = New RestRequest($"{IIf(TransID.Equals("ST"), "stockreturn", "stockout")}")
        request.Method = Method.Post

        request.AddHeader("Content-Type", "application/json")
        ' The token goes in a custom accessToken header, not in Authorization.
        request.AddHeader("accessToken", tok.accessToken)
        request.AddParameter("application/json", setJson, ParameterType.RequestBody)

        '------------------------------------------------------ Post
        Dim response As RestResponse = client.Execute(request)
        ' Only status 200 counts as success; a 201 or 204 still shows the message box and returns
        ' False.
        If response.StatusCode = Net.HttpStatusCode.OK Then
            Return True
        Else
            ' The raw response body is shown to the user as the error text.
            Dim bm As String = response.Content
            JS_MsgBox(bm, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
            Return False
        End If
    End Function

#Region "Class nested"
    ''' <summary>
    ''' Property names are the JSON field names; transport_schedule, approval_status and
    ''' document_status are not set here, so they serialize as null.
    ''' </summary>
    Private Class SellingList
        Public Property external_id As String
        Public Property document_no As String
        Public Property document_date As String
        Public Property soa_date As String
        Public Property invoice_date As String
        Public Property account_gd As String
        Public Property account_hd As String
        Public Property sales_man As String
        Public Property transport_schedule As String
        Public Property delivery_staff As String
        Public Property invoice_no As String
        Public Property description As String
        Public Property invoice_remark As String
        Public Property business_unit As String
        Public Property account_receivable As String
        Public Property approval_status As String
        Public Property document_status As String
        Public Property currency_actual As String
        Public Property payment_terms As String
        Public Property vat_account As String
        Public Property exchange_rate_vnd As Decimal
        ''' <summary>
        ''' The list is created with the object, so SellingData can Add items without a null check.
        ''' </summary>
        Public Property delivery_note_items As New List(Of SellingItem)()
    End Class

    Private Class SellingItem
        Public Property external_id As String
        Public Property so_number As String
        Public Property quantity_sales_unit As Decimal
        Public Property quantity_unit1 As Decimal
        Public Property quantity_unit2 As Decimal
        Public Property quantity_unit3 As Decimal
        Public Property notes_1 As String
        Public Property notes_2 As String
    End Class
#End Region
End Class
