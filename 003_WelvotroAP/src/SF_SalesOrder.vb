' Pulls sales orders for a time window from a remote REST "orders" endpoint and writes them into
' the local database through stored procedures. SalesOrderGet fetches an access token, posts the
' JSON built by SalesOrderSet from the public type/from/to properties, and deserializes the reply.
' Item rows of every order are saved first, all under one fresh SessionID; then each order header
' is saved with that same SessionID. Save failures are reported per row by message box, and
' IsBreak decides whether the first failure ends the whole import.
Option Compare Text

Imports System.Net
Imports Welvotro.CL.JSON_ROOT
Imports Welvotro.CL.JS_Objs
Imports Welvotro.FA.JS_Objs
Imports Welvotro.Libs
Imports Newtonsoft.Json
Imports RestSharp
Imports DevExpress.Utils.Drawing
Imports Welvotro.CL.FR_JS_Objs

Public Class SF_SalesOrder

   ''' <summary>
   ''' When True, the first item or header that fails to save, or throws, makes SalesOrderGet return
   ''' False at once; when False, the error is only shown and the loops go on.
   ''' </summary>
   Public Property IsBreak As Boolean = False
   ''' <summary>
   ''' Set to a new value only when a reply holds at least one order, and passed to both stored
   ''' procedures so an order's item rows and its header carry the same session.
   ''' </summary>
   Public Property SessionID As String
   Public Property type As String = "create"
   ''' <summary>
   ''' Built from Today's year, month and day, joined by dashes with no zero-padding, followed by a
   ''' fixed time, so the default window is the current day.
   ''' </summary>
   Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
   Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"

   ''' <summary>
   ''' Copies the current instance values into the request object, so the defaults declared on
   ''' SalesOrderInput are always overwritten.
   ''' </summary>
   Private Function SalesOrderSet() As String
      Dim myJson = New SalesOrderInput With {
         .type = type,
         .from = from,
         .to = [to]}

      Return JsonConvert.SerializeObject(myJson)
   End Function

   ''' <summary>
   ''' The form CZ_frmApiSF calls: the reply comes back through getJson and the number of records it
   ''' held is returned (0 when the call failed).
   ''' </summary>
   Public Function SalesOrderGet(ByRef getJson As String) As Integer
       If Not SalesOrderGet("", getJson) Then Return 0
       ' The count comes from the reply's "total" field rather than from the orders list; Val
       ' yields 0 for a non-numeric total instead of throwing.
       Return CInt(Val(JsonConvert.DeserializeObject(Of SalesOrderOutput)(getJson).total))
   End Function
   ''' <summary>
   ''' setJson receives the request body that was sent; getJson receives the reply. The result is
   ''' True only when the HTTP status is OK and the reply was processed without an uncaught error or
   ''' an IsBreak exit.
   ''' </summary>
   Public Function SalesOrderGet(ByRef setJson As String, ByRef getJson As String) As Boolean
      Dim kq = False
      Dim IsGetJsonOnly As Boolean = IIf(getJson.Equals("IsGetJsonOnly"), True, False)

      Dim _token = New SF_Token
      ' A new token is requested on every call.
      _token.AccessTokenGet()

      ' Exit Function returns the default False, and getJson keeps whatever the caller passed in.
      If _token.accessToken.Equals("Error") Then Exit Function

      setJson = SalesOrderSet()

      Dim getRes As RestResponse
      Dim client = New RestClient(SF_Token.Url)
      Dim req = New RestRequest("orders")
      With req
         .Method = Method.Post
         .AddHeader("Content-Type", "application/json")
         .AddHeader("accessToken", _token.accessToken)
         .AddParameter("application/json", setJson, ParameterType.RequestBody)
      End With
      getRes = client.Execute(req)

      ' getJson is overwritten before the status check, so the caller and the error box below
      ' see the body, or the transport error when there is no body, for both success and failure.
      getJson = If(getRes.Content, If(getRes.ErrorMessage, ""))

      If getRes.StatusCode = HttpStatusCode.OK Then
         Try
            Dim _SO = JsonConvert.DeserializeObject(Of SalesOrderOutput)(getJson)
            ' total is a String, so this comparison converts it to a number; a non-numeric total
            ' throws and lands in the Catch below, which shows the message and leaves the result
            ' False.
            If _SO.total > 0 Then
               SessionID = JS_NewID()
               '- INSERT ORDER ITEM 
               For Each SO In _SO.orders
                  For Each soi In SO.order_items
                     ' Items without a product code are skipped here, but the rest of that order
                     ' is still processed.
                     If soi.product_code Is Nothing Then Continue For

                     Try
                        If Not SalesOrderItemSave(SO.order_id, soi) Then
                           MsgBox($"Mặt hàng bị lỗi: {SO.order_name} : {soi.product_code}")
                           If IsBreak Then Exit Function
                        End If
                     Catch ex As Exception
                        MsgBox($"{SO.order_name} : {soi.product_code} : {ex.Message}")
                        If IsBreak Then Exit Function
                     End Try
                  Next
               Next
               '- INSERT LIST ORDER  
               For Each SO In _SO.orders
                  ' Orders missing a name, account or trading account get no header row, even
                  ' though their item rows were already sent in the loop above.
                  If SO.order_name Is Nothing Then Continue For
                  If SO.account_id Is Nothing Then Continue For
                  If SO.trading_account_id Is Nothing Then Continue For

                  Try
                     If Not SalesOrderListSave(SO) Then
                        MsgBox($"Đơn hàng bị lỗi: {SO.order_name}")
                        If IsBreak Then Exit Function
                     End If
                  Catch ex As Exception
                     MsgBox($"{SO.order_name} : {ex.Message}")
                     If IsBreak Then Exit Function
                  End Try
               Next

            End If
            ' Reached even when some rows failed while IsBreak was False, so True means the reply
            ' was processed, not that every row was saved.
            kq = True
         Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
         End Try
      Else
         JS_MsgBox(getJson, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
      End If

      Return kq
   End Function

   Private Function SalesOrderListSave(ac As SalesOrder) As Boolean
      Dim kq = False

      ' Example: type "create" sends 2; any other value such as "update" sends 3.
      Dim iSave As Byte = IIf(type = "create", 2, 3)

      With JS_SVR
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "SF_spOrder_Save"
         ' The same JS_SVR is reused for every order and item in the loops, so its parameter list
         ' is cleared before each order's values are added.
         .SqlParaClear()
         .SqlParaAdd("@MRowID", ac.order_id)
         .SqlParaAdd("@OrderID", ac.order_name)
         .SqlParaAdd("@OrderDate", ac.order_date)
         .SqlParaAdd("@Memo1", ac.description)
         .SqlParaAdd("@Memo2", "")
         .SqlParaAdd("@ObjectID", ac.account_id)
         .SqlParaAdd("@DebtObjID", ac.trading_account_id)
         ' Null salesman, payment terms and PO number are sent as empty strings; other string
         ' fields such as description are passed through as they come.
         .SqlParaAdd("@StaffID", IIf(ac.salesman_id Is Nothing, "", ac.salesman_id))
         .SqlParaAdd("@PaymentID", IIf(ac.payment_terms Is Nothing, "", ac.payment_terms))
         .SqlParaAdd("@BranchID", ac.business_unit)
         .SqlParaAdd("@TransID", "SO")
         .SqlParaAdd("@OrglID", ac.currency_actual)
         .SqlParaAdd("@OrglRate", ac.fx_rate_vnd)
         .SqlParaAdd("@DeliverID", "")
         .SqlParaAdd("@DevAddrID", "")
         .SqlParaAdd("@DevObjectPO", IIf(ac.po_number Is Nothing, "", ac.po_number))
         ' The order date is also used as the count and ship dates, since the reply carries no
         ' separate values for them.
         .SqlParaAdd("@DevDateCount", ac.order_date)
         .SqlParaAdd("@DevDateShip", ac.order_date)
         .SqlParaAdd("@DevPortID", ac.standard_portcode)
         .SqlParaAdd("@DevShipper", "")
         .SqlParaAdd("@DevReceiver", "")
         .SqlParaAdd("@DevDriver", "")
         .SqlParaAdd("@DevAddr", "")
         .SqlParaAdd("@DevTel", "")
         .SqlParaAdd("@DevMobile", "")
         .SqlParaAdd("@DevRemark", "")
         .SqlParaAdd("@ContractNo", "")
         .SqlParaAdd("@IsParent", ac.is_parent)
         .SqlParaAdd("@IsWO", 0)
         .SqlParaAdd("@iSOType", ac.isotype)
         .SqlParaAdd("@iApp", 3)	'- Sàn
         .SqlParaAdd("@CreatorID", JS_LoginID)
         .SqlParaAdd("@iSave", iSave)
         .SqlParaAdd("@SessionID", SessionID)
         kq = .ExecNonTrans()
      End With

      Return kq
   End Function

   Private Function SalesOrderItemSave(ByVal order_id As String, item As SalesOrderDetails) As Boolean
      Dim kq As Boolean = False

      With JS_SVR
         .SqlCmdType = CommandType.StoredProcedure
         ' Called once per item before any header is saved; @SessionID and @MRowID (the order_id)
         ' tie each row to its order.
         .SqlText = "SM_spOrderTmp_Save"

         .SqlParaClear()
         .SqlParaAdd("@SessionID", SessionID)
         .SqlParaAdd("@RowID", item.id)
         .SqlParaAdd("@MRowID", order_id)
         .SqlParaAdd("@SOMRowID", "")
         .SqlParaAdd("@SQMRowID", "")
         .SqlParaAdd("@SODRowID", "")
         .SqlParaAdd("@SQDRowID", "")
         .SqlParaAdd("@DevDate", item.delivery_date)
         .SqlParaAdd("@LtdDate", item.deadline)
         .SqlParaAdd("@StoreID", item.store_id)
         .SqlParaAdd("@ItemID", item.product_code)
         ' Color and size are always sent as the fixed value "ZZZ".
         .SqlParaAdd("@ColorID", "ZZZ")
         .SqlParaAdd("@SizeID", "ZZZ")
         ' Both Nothing and "" become "ZZZ"; for example, abc_id "A1" is sent unchanged while an
         ' empty abc_id becomes "ZZZ".
         .SqlParaAdd("@AbcID", If(item.abc_id Is Nothing, "ZZZ", If(item.abc_id.Equals(""), "ZZZ", item.abc_id)))
         .SqlParaAdd("@UMID", item.sales_unit)
         .SqlParaAdd("@QtyUM", item.quantity)
         .SqlParaAdd("@QtyUM1", item.unit1)
         .SqlParaAdd("@QtyUM2", item.unit2)
         .SqlParaAdd("@QtyUM3", item.unit3)
         .SqlParaAdd("@UnitUM", item.sales_price)
         .SqlParaAdd("@OrglAmt", item.total_price_excl_tax)
         .SqlParaAdd("@BaseAmt", item.total_price_excl_tax_vnd)
         ' No discount is taken from the reply, so the pre-VAT amounts equal the line totals
         ' excluding tax.
         .SqlParaAdd("@PercentDis", 0)
         .SqlParaAdd("@OrglAmtDis", 0)
         .SqlParaAdd("@BaseAmtDis", 0)
         .SqlParaAdd("@OrglAmtBefVat", item.total_price_excl_tax)
         .SqlParaAdd("@BaseAmtBefVat", item.total_price_excl_tax_vnd)
         .SqlParaAdd("@VatID", item.vat_id)
         .SqlParaAdd("@OrglAmtVat", item.tax_amount)
         .SqlParaAdd("@BaseAmtVat", item.tax_amount_vnd)
         .SqlParaAdd("@Margin1", item.minimum_level)
         .SqlParaAdd("@Margin2", item.maximum_level)
         .SqlParaAdd("@Remark1", item.note1)
         .SqlParaAdd("@Remark2", item.note2)
         .SqlParaAdd("@SignalID", "")
         .SqlParaAdd("@IsReserve", item.is_reserve)
         .SqlParaAdd("@Label", "")
         .SqlParaAdd("@iRow", item.irow)
         kq = .ExecNonTrans()
      End With

      Return kq
   End Function

#Region "Data class"

   ''' <summary>
   ''' JSON body of the request; property names must match what the endpoint expects, because they
   ''' are serialized as written.
   ''' </summary>
   Private Class SalesOrderInput
      Public Property type As String = "create"
      Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
      Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"
   End Class

   Private Class SalesOrderOutput
      ''' <summary>
      ''' Declared as a String, so the integer default is stored as "0"; the endpoint's total is
      ''' read as text and converted wherever it is used.
      ''' </summary>
      Public Property total As String = 0
      Public Property orders As New List(Of SalesOrder)
   End Class

   ''' <summary>
   ''' One order from the reply, filled by JSON property name; its fields feed the parameters of
   ''' SF_spOrder_Save.
   ''' </summary>
   Private Class SalesOrder
      Public Property order_id As String
      Public Property order_name As String
      Public Property order_date As String
      Public Property business_unit As String
      Public Property account_id As String
      Public Property trading_account_id As String
      Public Property salesman_id As String
      Public Property currency_actual As String
      Public Property fx_rate_vnd As Decimal
      Public Property po_number As String
      Public Property payment_terms As String
      Public Property description As String
      Public Property standard_portcode As String
      Public Property total_price_incl_tax As Decimal
      Public Property total_price_incl_tax_vnd As Decimal
      Public Property isotype As Byte
      Public Property is_parent As Boolean
      Public Property create_by_id As String
      Public Property create_date As String
      Public Property order_items As New List(Of SalesOrderDetails)
   End Class

   ''' <summary>
   ''' One order line from the reply; its fields feed the parameters of SM_spOrderTmp_Save.
   ''' </summary>
   Private Class SalesOrderDetails
      Public Property id As String
      Public Property product_code As String
      Public Property store_id As String
      Public Property abc_id As String
      Public Property vat_id As String
      Public Property delivery_date As String
      Public Property deadline As String
      Public Property sales_unit As String
      Public Property quantity As Decimal
      Public Property minimum_level As Decimal
      Public Property maximum_level As Decimal
      Public Property unit1 As Decimal
      Public Property unit2 As Decimal
      Public Property unit3 As Decimal
      Public Property sales_price As Decimal
      Public Property total_price_excl_tax As Decimal
      Public Property total_price_excl_tax_vnd As Decimal
      Public Property tax_amount As Decimal
      Public Property tax_amount_vnd As Decimal
      Public Property total_price_incl_tax As Decimal
      Public Property total_price_incl_tax_vnd As Decimal
      Public Property is_reserve As Boolean
      Public Property maket_status As String
      Public Property note1 As String
      Public Property note2 As String
      Public Property irow As Integer
      Public Property tax_ratio As Decimal
      Public Property product As String
   End Class

#End Region
End Class
