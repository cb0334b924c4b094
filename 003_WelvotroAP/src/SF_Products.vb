' Moves product master data between the local database and a remote REST service, using a token
' obtained from SF_Token for each call. Inbound, the three filter properties are serialised into a
' request body and posted to the products endpoint, and each returned product is written through
' the SF_spItemList_Save stored procedure on the shared JS_Common.JS_SVR command object. Outbound,
' ProductData reads rows from SF_spItemList_Get for ItemID and edits the serialised table text so
' that part of each row becomes a nested object, and ProductPost sends that text to the
' upsertproducts endpoint. Server errors and save failures are shown through JS_MsgBox rather than
' thrown.
Option Compare Text

Imports Newtonsoft.Json
Imports RestSharp

Imports Welvotro.Libs


''' <summary>
''' Callers set the public filter properties first and then call ProductGet or ProductPost; the
''' private nested classes only shape the JSON going out and coming back.
''' </summary>
Public Class SF_Products

    ''' <summary>
    ''' When True, the first product that fails to save ends the import and ProductGet returns
    ''' False; when False, the failure is shown and the loop goes on to the next product.
    ''' </summary>
    Public Property IsBreak As Boolean = False

    ''' <summary>
    ''' Sent as the request type and also chosen in ProductSave, where the value "create" (compared
    ''' without case under Option Compare Text) selects save mode 2 and any other value selects 3.
    ''' </summary>
    Public Property type As String = "create"
    ''' <summary>
    ''' The default range covers the whole of the day the instance was created, fixed at that
    ''' moment; month and day are not zero-padded, so single-digit values stay one character long.
    ''' </summary>
    Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
    Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"
    Public Property ItemID As String

    ''' <summary>
    ''' Request body for the products endpoint; ProductSet overwrites every field from the outer
    ''' instance, so the defaults here are never what gets sent.
    ''' </summary>
    Private Class ProductInput
        Public Property type As String = "create"
        Public Property from As String = $"{Today.Year}-{Today.Month}-{Today.Day} 00:00:00"
        Public Property [to] As String = $"{Today.Year}-{Today.Month}-{Today.Day} 23:59:59"

    End Class

    ''' <summary>
    ''' Shape of the products reply; property names must match the JSON keys for Newtonsoft to fill
    ''' them.
    ''' </summary>
    Private Class ProductOutput
        ''' <summary>
        ''' The Integer 0 is converted to the string "0", so a reply with no total key still reads
        ''' as zero in both CDbl and Val.
        ''' </summary>
        Public Property total As String = 0
        Public Property Products As New List(Of Product)
    End Class
    ''' <summary>
    ''' One product from the reply; any key the JSON lacks leaves the property Nothing, which
    ''' ProductSave replaces with its own defaults.
    ''' </summary>
    Private Class Product
        Public Property product_code As String
        Public Property product_name As String
        Public Property product_id As String
        Public Property product_family As String
        Public Property product_description As String
        Public Property old_product_code As String
        Public Property sales_unit As String
        Public Property unit_1 As String
        Public Property unit_2 As String
        Public Property unit_3 As String
        Public Property convert_1_2 As String
        Public Property convert_1_3 As String
        ''' <summary>
        ''' A JSON number outside 0 to 255 cannot be read into these Byte fields and makes
        ''' deserialisation of the whole reply fail, which ProductGet catches and reports.
        ''' </summary>
        Public Property iDecUM As Byte
        Public Property iDecUM1 As Byte
        Public Property iDecUM2 As Byte
        Public Property iDecUM3 As Byte
        Public Property item_product As Byte

        Public Property input_vat As String
        Public Property output_vat As String

        Public Property revenue_account As String
        Public Property inventory_account As String
        Public Property cost_of_goods_gold_account As String
        Public Property expense_account As String

        Public Property default_inventory_warehous As String
        Public Property production_stage As String
        Public Property cost_calculation_method As String
        Public Property origin As String
        Public Property hs_code As String
        Public Property partners_product_code As String
        Public Property created_date As Date

        Public Property lock_erp As Boolean
        Public Property IsFixed As Byte
        Public Property created_by_name As String
        Public Property created_by As String
        Public Property category_name As String
        Public Property category_code As String
        Public Property external_id As String
        ''' <summary>
        ''' Nested object in the reply; it may be absent, which ProductSave handles by creating an
        ''' empty instance.
        ''' </summary>
        Public Property Attribute As AttributeList

    End Class

    Private Class AttributeList
        Public Property box_stacking_on_weaving_machine As String
        Public Property edge_tearing As String
        Public Property manual_box_stacking As String
        Public Property risk_of_print_design_confusion As String
        Public Property clean_product_control As String
        Public Property automatic_perforations As String
        Public Property new_design As String
        Public Property fabric_type As String
        Public Property weaving_method As String
        Public Property coating_method As String
        Public Property film_type As String
        Public Property anti_slip_printing_COF As String
        Public Property number_of_printed_sides As String
        Public Property bag_type As String
        Public Property bag_opening_type As String
        Public Property packaging_unit_1 As String
        Public Property finished_product_weight_pp_item As String
        Public Property total_finished_weightg_item As String
        Public Property uv As String
        Public Property fabric_weight_g_m As String
        Public Property fabric_width_cm As String
        Public Property coating_weight_g_m As String
        Public Property film_weight_g_m As String
        Public Property bag_weight_g_item As String
        Public Property cutting_length_cm As String
        Public Property finished_product_dimensions_cm As String
        Public Property general_information As String
        Public Property new_thread_width_mm As String
        Public Property new_thread_weight_denier As String
        Public Property pp_thread_color As String
        Public Property other_thread_requirements As String
        Public Property fabric_code As String
        Public Property weave_density As String
        Public Property other_weaving_requirements As String
        Public Property new_pinch_bag As String
        Public Property other_coating_requirements As String
        Public Property other_film_requirements As String
        Public Property other_flexo_printing_requirements As String
        Public Property perforation_position_bag_insertion As String
        Public Property bag_dimensionscm As String
        Public Property other_pe_bag_requirements As String
        Public Property line_insertation As String
        Public Property bottom_wewing As String
        Public Property top_sewing As String
        Public Property handle As String
        Public Property additional_label As String
        Public Property packaging_code As String
        Public Property other_packaging_requirements_notes As String
        Public Property other_requirements_notes As String
        Public Property other_cutting_finishing_requirements As String
        Public Property package_specification As String
        Public Property pallet_specification As String
        Public Property number_of_packages_per_pallet As String

    End Class

    ''' <summary>
    ''' Builds the request body from the current type, from and to, giving JSON with the keys type,
    ''' from and to.
    ''' </summary>
    Private Function ProductSet() As String
        Dim JS As New ProductInput
        With JS
            .type = type
            .from = from
            .to = [to]
        End With

        ' The bracketed [to] property serialises under the plain key "to".
        Dim JSONext As String = JsonConvert.SerializeObject(JS)

        Return JSONext
    End Function

    ''' <summary>
    ''' The form CZ_frmApiSF calls: the reply comes back through getJson and the number of records it
    ''' held is returned (0 when the call failed).
    ''' </summary>
    Public Function ProductGet(ByRef getJson As String) As Integer
        ' An empty literal is passed for the ByRef request argument, so the caller never sees the
        ' request body here.
        If Not ProductGet("", getJson) Then Return 0
        ' The reply is deserialised a second time just to read total; Val turns a non-numeric
        ' total into 0 rather than throwing.
        Return CInt(Val(JsonConvert.DeserializeObject(Of ProductOutput)(getJson).total))
    End Function
    ''' <summary>
    ''' Fetches products from the service and saves each one locally; on return setJson holds the
    ''' request body sent and getJson holds the raw reply text, whatever the status.
    ''' </summary>
    Public Function ProductGet(ByRef setJson As String, ByRef getJson As String) As Boolean
        Dim result As Boolean = False
        Dim SFTK As New SF_Token
        ' A new token is requested on every call, before anything is sent.
        SFTK.AccessTokenGet()

        ' Exit Function returns the default False, leaving setJson and getJson unchanged.
        If SFTK.accessToken.Equals("Error") Then Exit Function

        setJson = ProductSet()

        Dim clientsearch As New RestClient(SF_Token.Url)
        Dim request2search As New RestRequest($"products")
        With request2search
            .Method = Method.POST
            .AddHeader("Content-Type", "application/json")
            .AddHeader("accessToken", SFTK.accessToken)
            .AddParameter("application/json", setJson, ParameterType.RequestBody)
        End With

        Dim searchResult As RestResponse

        searchResult = clientsearch.Execute(request2search)
        ' The reply is stored before the status check so callers can inspect error bodies as well.
        getJson = searchResult.Content

        If searchResult.StatusCode = System.Net.HttpStatusCode.OK Then

            Try
                Dim userObject As ProductOutput = JsonConvert.DeserializeObject(Of ProductOutput)(getJson)

                ' The loop runs over the Products list, not over total; a positive total with an
                ' empty list saves nothing and still reports success.
                If CDbl(userObject.total) > 0 Then
                    For Each ac In userObject.Products
                        ' Products without a code or family are skipped silently, since these fill
                        ' @ItemID and @ItemGrpID, the only parameters with no default.
                        If ac.product_code Is Nothing Then Continue For
                        If ac.product_family Is Nothing Then Continue For
                        Try
                            ' A save that returns False shows only the product code; an exception
                            ' from the save shows the code with its message, and both cases honour
                            ' IsBreak the same way.
                            If Not ProductSave(ac) Then
                                JS_MsgBox($"{ac.product_code}", vbCritical, JS_MsgImage.Default, JS_MsgButton.Default)
                                ' Jumping to FINISH returns the still-False result, so the caller
                                ' cannot tell how many products were saved before the stop.
                                If IsBreak Then GoTo FINISH
                            End If
                        Catch ex As Exception
                            JS_MsgBox($"{ac.product_code} : {ex.Message}", vbCritical, JS_MsgImage.Default, JS_MsgButton.Default)
                            If IsBreak Then GoTo FINISH
                        End Try
                    Next
                End If
                ' Reached when the loop ends without IsBreak stopping it, so True here does not
                ' mean every product saved.
                result = True

            Catch ex As Exception
                JS_MsgBox(ex.Message, vbCritical, JS_MsgImage.Default, JS_MsgButton.Default)
            End Try
        Else
            ' Any non-200 status shows the raw reply body and returns False.
            JS_MsgBox(getJson, vbOKOnly, JS_MsgImage.Default, JS_MsgButton.Default)
        End If
FINISH:
        Return result
    End Function

    ''' <summary>
    ''' Uploads the rows from ProductData; passing the exact string "IsGetJsonOnly" (case-sensitive,
    ''' since String.Equals is not affected by Option Compare) only builds the JSON into setJson and
    ''' returns False without sending it.
    ''' </summary>
    Public Function ProductPost(ByRef setJson As String) As Boolean
        ' The sentinel is read before setJson is overwritten a few steps later.
        Dim IsGetJsonOnly As Boolean = IIf(setJson.Equals("IsGetJsonOnly"), True, False)

        Dim SFTK As New SF_Token
        SFTK.AccessTokenGet()

        ' The token check comes before the JSON is built, so a token failure leaves setJson
        ' unchanged even in the IsGetJsonOnly mode.
        If SFTK.accessToken.Equals("Error") Then Return False
        setJson = ProductData()
        ' False here means "not sent" and is also what the caller gets on real failure, so the
        ' sentinel mode is told apart only by setJson now holding the JSON.
        If IsGetJsonOnly Then Return False

        Dim client As New RestClient(SF_Token.Url)
        Dim request As New RestRequest("upsertproducts")
        Dim response As RestResponse
        With request
            .Method = Method.POST
            .AddHeader("Content-Type", "application/json")
            .AddHeader("accessToken", SFTK.accessToken)
            .AddParameter("application/json", setJson, ParameterType.RequestBody)
        End With
        response = client.Execute(request)
        ' Only status 200 counts as success; other statuses show the reply body.
        If response.StatusCode = System.Net.HttpStatusCode.OK Then
            Return True
        Else
            JS_MsgBox(response.Content, vbOKOnly, JS_MsgImage.Default, JS_MsgButton.Default)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Produces the upload body {"products":[...]} from the rows of SF_spItemList_Get for ItemID,
    ''' with part of each row moved into a nested object.
    ''' </summary>
    Public Function ProductData() As String
        Dim result As String

        Dim JS_Data As New DataTable

        ' JS_SVR is shared with ProductSave, so parameters are cleared before being added to keep
        ' values from an earlier call out of this one.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SF_spItemList_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            JS_Data = .ReturnDataTable
        End With

        ' Each DataTable row becomes one JSON object in an indented array; an empty table gives
        ' "[]", which no replacement below matches, so the result is {"products":[]}.
        result = JsonConvert.SerializeObject(JS_Data, Formatting.Indented)

        '// WorkConv
        Dim I_Str As String = """attributed"","
        ' A cell whose string value is "attributed" is the marker: the text "key": "attributed",
        ' becomes "key": {, so every column after it in that row moves into a nested object under
        ' that column's name. For example "product_code": "A", "attribute": "attributed",
        ' "fabric_type": "X" becomes "product_code": "A", "attribute": {"fabric_type": "X"}. Each
        ' row needs exactly one marker cell for the brace counts to balance.
        Dim R_Str As String = "{"
        result = Replace(result, I_Str, R_Str)

        ' This depends on Formatting.Indented putting a line break between the last row's closing brace
        ' and the closing bracket. The extra brace closes the object opened above, and the result
        ' is then wrapped as {"products":[...]}.
        I_Str = "}" + Environment.NewLine + "]"
        R_Str = "}}]"
        result = Replace(result, I_Str, R_Str)
        ' Closes the nested object for every row but the last, whose closing brace is followed by
        ' a bracket rather than a comma and is handled above.
        I_Str = "}," + Environment.NewLine
        R_Str = "}}," + Environment.NewLine
        result = Replace(result, I_Str, R_Str)
        ' Wraps the edited array under the key "products", the shape the upsert endpoint is sent.
        result = "{""products"":" + result + "}"

        Return result
    End Function


    ''' <summary>
    ''' Writes one product through SF_spItemList_Save, replacing each missing value with a fixed
    ''' default, and returns whatever ExecNonTrans reports.
    ''' </summary>
    Private Function ProductSave(ac As Product) As Boolean
        ' With type "create" the procedure gets @iSave 2; "Create" also gives 2 because Option
        ' Compare Text makes = ignore case, and any other value gives 3.
        Dim createType As Byte = IIf(type = "create", 2, 3)
        ' An empty attribute object lets every attribute parameter below fall back to its default
        ' instead of failing on a null reference.
        If ac.Attribute Is Nothing Then ac.Attribute = New AttributeList

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SF_spItemList_Save"
            .SqlParaClear()

            .SqlParaAdd("@ItemID", ac.product_code)
            .SqlParaAdd("@ItemGrpID", ac.product_family)

            ' IIf evaluates both branches, which is harmless here because each branch is only a
            ' property read or a constant.
            .SqlParaAdd("@ItemName1", IIf(ac.product_name Is Nothing, "", ac.product_name))
            .SqlParaAdd("@ItemName2", IIf(ac.product_id Is Nothing, "", ac.product_id))

            ' Units, warehouse, accounts and VAT codes are sent as database NULL when missing,
            ' while names and texts become empty strings.
            .SqlParaAdd("@UMID", IIf(ac.sales_unit Is Nothing, DBNull.Value, ac.sales_unit))
            .SqlParaAdd("@UMID1", IIf(ac.unit_1 Is Nothing, DBNull.Value, ac.unit_1))
            .SqlParaAdd("@UMID2", IIf(ac.unit_2 Is Nothing, DBNull.Value, ac.unit_2))
            .SqlParaAdd("@UMID3", IIf(ac.unit_3 Is Nothing, DBNull.Value, ac.unit_3))

            ' A missing conversion factor defaults to 1; the value is otherwise passed as the text
            ' received.
            .SqlParaAdd("@Factor1", IIf(ac.convert_1_2 Is Nothing, 1, ac.convert_1_2))
            .SqlParaAdd("@Factor3", IIf(ac.convert_1_3 Is Nothing, 1, ac.convert_1_3))

            .SqlParaAdd("@iDecUM", ac.iDecUM)
            .SqlParaAdd("@iDecUM1", ac.iDecUM1)
            .SqlParaAdd("@iDecUM2", ac.iDecUM2)
            .SqlParaAdd("@iDecUM3", ac.iDecUM3)

            .SqlParaAdd("@StoreID", IIf(ac.default_inventory_warehous Is Nothing, DBNull.Value, ac.default_inventory_warehous))

            .SqlParaAdd("@IvmAcctID", IIf(ac.inventory_account Is Nothing, DBNull.Value, ac.inventory_account))
            .SqlParaAdd("@OffAcctID", IIf(ac.expense_account Is Nothing, DBNull.Value, ac.expense_account))
            .SqlParaAdd("@SaleAcctID", IIf(ac.revenue_account Is Nothing, DBNull.Value, ac.revenue_account))
            .SqlParaAdd("@CostAcctID", IIf(ac.cost_of_goods_gold_account Is Nothing, DBNull.Value, ac.cost_of_goods_gold_account))

            .SqlParaAdd("@VatID1", IIf(ac.input_vat Is Nothing, DBNull.Value, ac.input_vat)) 'Input VAT Rate
            .SqlParaAdd("@VatID2", IIf(ac.output_vat Is Nothing, DBNull.Value, ac.output_vat)) 'Output VAT Rate

            ' A missing stage or cost method is sent as "ZZZ".
            .SqlParaAdd("@StageID", IIf(ac.production_stage Is Nothing, "ZZZ", ac.production_stage))
            .SqlParaAdd("@JobID", IIf(ac.cost_calculation_method Is Nothing, "ZZZ", ac.cost_calculation_method))
            .SqlParaAdd("@Origin", IIf(ac.origin Is Nothing, "", ac.origin))
            .SqlParaAdd("@PartNo", IIf(ac.partners_product_code Is Nothing, "", ac.partners_product_code))
            .SqlParaAdd("@HScode", IIf(ac.hs_code Is Nothing, "", ac.hs_code))
            .SqlParaAdd("@Oldcode", IIf(ac.old_product_code Is Nothing, "", ac.old_product_code))
            .SqlParaAdd("@Remark", IIf(ac.product_description Is Nothing, "", ac.product_description))
            .SqlParaAdd("@IsLocked", ac.lock_erp)
            ' Sent as is; see created_date for the value used when the reply lacks it.
            .SqlParaAdd("@CreatedDate", ac.created_date)

            ' Attribute parameters are coded B, L, N and T; the B, L and T ones default to "" when
            ' the attribute is missing.
            .SqlParaAdd("@B01", IIf(ac.Attribute.box_stacking_on_weaving_machine Is Nothing, "", ac.Attribute.box_stacking_on_weaving_machine))
            .SqlParaAdd("@B02", IIf(ac.Attribute.edge_tearing Is Nothing, "", ac.Attribute.edge_tearing))
            .SqlParaAdd("@B04", IIf(ac.Attribute.manual_box_stacking Is Nothing, "", ac.Attribute.manual_box_stacking))
            .SqlParaAdd("@B05", IIf(ac.Attribute.risk_of_print_design_confusion Is Nothing, "", ac.Attribute.risk_of_print_design_confusion))
            .SqlParaAdd("@B06", IIf(ac.Attribute.clean_product_control Is Nothing, "", ac.Attribute.clean_product_control))
            .SqlParaAdd("@B07", IIf(ac.Attribute.automatic_perforations Is Nothing, "", ac.Attribute.automatic_perforations))

            .SqlParaAdd("@L01", IIf(ac.Attribute.new_design Is Nothing, "", ac.Attribute.new_design))
            .SqlParaAdd("@L02", IIf(ac.Attribute.fabric_type Is Nothing, "", ac.Attribute.fabric_type))
            .SqlParaAdd("@L03", IIf(ac.Attribute.weaving_method Is Nothing, "", ac.Attribute.weaving_method))
            .SqlParaAdd("@L04", IIf(ac.Attribute.coating_method Is Nothing, "", ac.Attribute.coating_method))
            .SqlParaAdd("@L05", IIf(ac.Attribute.film_type Is Nothing, "", ac.Attribute.film_type))
            .SqlParaAdd("@L06", IIf(ac.Attribute.anti_slip_printing_COF Is Nothing, "", ac.Attribute.anti_slip_printing_COF))
            .SqlParaAdd("@L07", IIf(ac.Attribute.number_of_printed_sides Is Nothing, "", ac.Attribute.number_of_printed_sides))

            .SqlParaAdd("@L09", IIf(ac.Attribute.bag_type Is Nothing, "", ac.Attribute.bag_type))
            .SqlParaAdd("@L10", IIf(ac.Attribute.bag_opening_type Is Nothing, "", ac.Attribute.bag_opening_type))

            .SqlParaAdd("@L20", IIf(ac.Attribute.packaging_unit_1 Is Nothing, "", ac.Attribute.packaging_unit_1))

            ' The numeric N attributes stay strings and default to "0.0000" rather than "".
            .SqlParaAdd("@N01", IIf(ac.Attribute.finished_product_weight_pp_item Is Nothing, "0.0000", ac.Attribute.finished_product_weight_pp_item))
            .SqlParaAdd("@N03", IIf(ac.Attribute.total_finished_weightg_item Is Nothing, "0.0000", ac.Attribute.total_finished_weightg_item))
            .SqlParaAdd("@N04", IIf(ac.Attribute.uv Is Nothing, "0.0000", ac.Attribute.uv))
            .SqlParaAdd("@N05", IIf(ac.Attribute.fabric_weight_g_m Is Nothing, "0.0000", ac.Attribute.fabric_weight_g_m))
            .SqlParaAdd("@N06", IIf(ac.Attribute.fabric_width_cm Is Nothing, "0.0000", ac.Attribute.fabric_width_cm))
            .SqlParaAdd("@N07", IIf(ac.Attribute.coating_weight_g_m Is Nothing, "0.0000", ac.Attribute.coating_weight_g_m))
            .SqlParaAdd("@N08", IIf(ac.Attribute.film_weight_g_m Is Nothing, "0.0000", ac.Attribute.film_weight_g_m))

            .SqlParaAdd("@N10", IIf(ac.Attribute.bag_weight_g_item Is Nothing, "0.0000", ac.Attribute.bag_weight_g_item))
            .SqlParaAdd("@N11", IIf(ac.Attribute.cutting_length_cm Is Nothing, "0.0000", ac.Attribute.cutting_length_cm))

            .SqlParaAdd("@T01", IIf(ac.Attribute.finished_product_dimensions_cm Is Nothing, "", ac.Attribute.finished_product_dimensions_cm))
            .SqlParaAdd("@T02", IIf(ac.Attribute.general_information Is Nothing, "", ac.Attribute.general_information))
            .SqlParaAdd("@T03", IIf(ac.Attribute.new_thread_width_mm Is Nothing, "", ac.Attribute.new_thread_width_mm))
            .SqlParaAdd("@T04", IIf(ac.Attribute.new_thread_weight_denier Is Nothing, "", ac.Attribute.new_thread_weight_denier))
            .SqlParaAdd("@T05", IIf(ac.Attribute.pp_thread_color Is Nothing, "", ac.Attribute.pp_thread_color))
            .SqlParaAdd("@T06", IIf(ac.Attribute.other_thread_requirements Is Nothing, "", ac.Attribute.other_thread_requirements))
            .SqlParaAdd("@T07", IIf(ac.Attribute.fabric_code Is Nothing, "", ac.Attribute.fabric_code))
            .SqlParaAdd("@T08", IIf(ac.Attribute.weave_density Is Nothing, "", ac.Attribute.weave_density))
            .SqlParaAdd("@T09", IIf(ac.Attribute.other_weaving_requirements Is Nothing, "", ac.Attribute.other_weaving_requirements))
            .SqlParaAdd("@T10", IIf(ac.Attribute.new_pinch_bag Is Nothing, "", ac.Attribute.new_pinch_bag))

            .SqlParaAdd("@T12", IIf(ac.Attribute.other_coating_requirements Is Nothing, "", ac.Attribute.other_coating_requirements))
            .SqlParaAdd("@T13", IIf(ac.Attribute.other_film_requirements Is Nothing, "", ac.Attribute.other_film_requirements))
            .SqlParaAdd("@T14", IIf(ac.Attribute.other_flexo_printing_requirements Is Nothing, "", ac.Attribute.other_flexo_printing_requirements))

            .SqlParaAdd("@T16", IIf(ac.Attribute.perforation_position_bag_insertion Is Nothing, "", ac.Attribute.perforation_position_bag_insertion))
            .SqlParaAdd("@T17", IIf(ac.Attribute.bag_dimensionscm Is Nothing, "", ac.Attribute.bag_dimensionscm))
            .SqlParaAdd("@T18", IIf(ac.Attribute.other_pe_bag_requirements Is Nothing, "", ac.Attribute.other_pe_bag_requirements))

            .SqlParaAdd("@T19", IIf(ac.Attribute.line_insertation Is Nothing, "", ac.Attribute.line_insertation))
            .SqlParaAdd("@T20", IIf(ac.Attribute.bottom_wewing Is Nothing, "", ac.Attribute.bottom_wewing))
            .SqlParaAdd("@T21", IIf(ac.Attribute.top_sewing Is Nothing, "", ac.Attribute.top_sewing))
            .SqlParaAdd("@T22", IIf(ac.Attribute.handle Is Nothing, "", ac.Attribute.handle))
            .SqlParaAdd("@T23", IIf(ac.Attribute.additional_label Is Nothing, "", ac.Attribute.additional_label))

            .SqlParaAdd("@T24", IIf(ac.Attribute.packaging_code Is Nothing, "", ac.Attribute.packaging_code))
            .SqlParaAdd("@T25", IIf(ac.Attribute.other_packaging_requirements_notes Is Nothing, "", ac.Attribute.other_packaging_requirements_notes))

            .SqlParaAdd("@T26", IIf(ac.Attribute.other_requirements_notes Is Nothing, "", ac.Attribute.other_requirements_notes))

            .SqlParaAdd("@T27", IIf(ac.Attribute.other_cutting_finishing_requirements Is Nothing, "", ac.Attribute.other_cutting_finishing_requirements))

            .SqlParaAdd("@T33", IIf(ac.Attribute.package_specification Is Nothing, "", ac.Attribute.package_specification))
            .SqlParaAdd("@T34", IIf(ac.Attribute.pallet_specification Is Nothing, "", ac.Attribute.pallet_specification))
            .SqlParaAdd("@T35", IIf(ac.Attribute.number_of_packages_per_pallet Is Nothing, "", ac.Attribute.number_of_packages_per_pallet))

            ' Every row saved by this import is marked with the fixed creator "API".
            .SqlParaAdd("@CreatorID", "API")

            ' Chooses the save mode computed from type at the top of this method.
            .SqlParaAdd("@iSave", createType)
            ' Runs the procedure on the shared command object; its result is the method's result,
            ' and ProductGet shows the product code when it is False.
            Return .ExecNonTrans

        End With
    End Function
End Class
