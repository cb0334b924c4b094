' Keeps a list of purchase voucher headers and the detail lines of the current header, and moves
' them between bound controls and the server. ListLoad fills ListData through the find procedure
' and points ListBind at it. ListPosition then supplies the current header row, which edit, copy,
' save, delete, print and DetailLoad all act on. DetailData holds the lines of one header;
' DetailNew and DetailSave work on that table. Trans must be set before querying or adding, and
' SessionID and iSave are passed with saves. Option Compare Text makes string comparisons,
' including the Select Case in ListPrint, ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Data
Imports Welvotro.SVR
Imports Welvotro.AP
Public Class FA_clsPurchase
    ''' <summary>
    ''' Sent unchanged by ListSave, DetailSave and the report parameters in ListPrint.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Passed to the header save procedure; ListExists only queries when this equals 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Read by ListQuery, ListAdd, ListCopy and ListPrint for TransID, iData and IsApp, so it must
    ''' be assigned before any of them runs.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Replaced by a new table on every ListLoad, so hold references through ListBind rather than
    ''' to a particular table object.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Replaced by DetailLoad and Detail_Excel; DetailNew and DetailSave expect the column names
    ''' they write and read to exist.
    ''' </summary>
    Public Property DetailData As New DataTable
    
    ''' <summary>
    ''' Runs in two modes. A full query replaces ListData. A temp query copies only the first
    ''' returned row into the current row, matching on MRowID, so the other rows keep their state.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchase_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            ' An empty or Nothing result leaves the current row as it was.
            If IsTemp Then
                Dim TmpData As New DataTable
                TmpData = .ReturnDataTable
                If TmpData IsNot Nothing AndAlso TmpData.Rows.Count > 0 Then
                    JS_UpdateRow(TmpData.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    ''' <summary>
    ''' The caller builds _Where, which is passed to the procedure as a string.
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub


    
    ''' <summary>
    ''' Re-reads just the current header from the server after it has been edited elsewhere. The
    ''' clause is written against alias G.
    ''' </summary>
    Public Sub ListEdit()
        Dim Row As DataRow = ListPosition()
        ' Single quotes are doubled so the value stays inside the literal: an MRowID of A'1
        ' becomes 'A''1'.
        Dim _Where As String = " WHERE (G.MRowID='" & Row("MRowID").ToString().Replace("'", "''") & "')"

        ListQuery(_Where, True)
    End Sub



    ''' <summary>
    ''' Writes straight into the data row and then calls ListRead so the bound controls show the new
    ''' value. When the list is empty, ListPosition returns a row that belongs to no table, so the
    ''' value is not kept.
    ''' </summary>
    Public Sub ListSet(_FieldName As String, _Value As Object)
        '1 Set gia tri
        Dim Row As DataRow = ListPosition()
        Row(_FieldName) = _Value

        '2 Cap nhat du lieu
        ListRead()

    End Sub


#Region "  Di chuyen du lieu tren luoi  "
    ''' <summary>
    ''' When nothing is current (Position -1), this returns a new row that is not added to ListData
    ''' and has the table's default column values. Callers then act on blank data instead of
    ''' failing.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow
        Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' If the current row is Deleted or Detached, AcceptChanges commits every pending change in
        ' ListData and removes the deleted rows. The lookup then repeats. This also clears the
        ' Added and Modified states of all other rows.
        If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Row = ListPosition()
        End If
        Return Row
    End Function

    ''' <summary>
    ''' Moves data from the source to the controls. EndEdit commits the pending edit of the current
    ''' item first, and then each binding reloads its control property from the row.
    ''' </summary>
    Public Sub ListRead()

        ' End Edit
        ListBind.EndEdit()
        
        'Doc du lieu
        Dim Bs As Binding
        For Each Bs In ListBind.CurrencyManager.Bindings
            Bs.ReadValue()
        Next

    End Sub

    ''' <summary>
    ''' The reverse of ListRead: control values are pushed into the row. ListSave reads the row
    ''' directly, so values still only in controls are not sent unless this runs first.
    ''' </summary>
    Public Sub ListWrite()

        'End Edit
        ListBind.EndEdit()
        'Ghi du lieu
        Dim Bs As Binding
        For Each Bs In ListBind.CurrencyManager.Bindings
            Bs.WriteValue()
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Builds a new header with blank keys, today's dates and default accounts from
    ''' AP_Shared.DefaultPM. It appends the row, makes it current with MoveLast and refreshes the
    ''' controls. MRowID stays empty until ListSave writes back the server's value.
    ''' </summary>
    Public Function ListAdd(_IsPT As Boolean) As DataRow
        Dim Row As DataRow = ListData.NewRow
        With Row
            'Common
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("DebtDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("DebtObjID") = ""
            .Item("StaffID") = AP_Shared.DefaultPM.StaffID
            .Item("PaymentID") = ""
            .Item("DebtAcctID") = ""
            .Item("VatAcctID") = AP_Shared.DefaultPM.VatAcctID
            .Item("TaxImpAcctID") = AP_Shared.DefaultPM.TaxImpAcctID
            .Item("VatImpAcctID") = AP_Shared.DefaultPM.VatImpAcctID
            .Item("EcsAcctID") = AP_Shared.DefaultPM.EcsAcctID
            .Item("ProjID") = AP_Shared.DefaultPM.ProjID
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            ' The new document starts in VND at a rate of 1.
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            'Invoice
            .Item("InvSeri") = ""
            .Item("InvNo") = ""
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvName") = ""
            .Item("InvAddr") = ""
            .Item("InvCode") = ""
            .Item("InvBuyer") = ""
            .Item("InvMode") = ""
            .Item("InvRemark") = ""
            'Customs
            .Item("CusNo") = ""
            .Item("CusDate") = JS_Common.JS_CurrentDate
            .Item("CusNationID") = ""
            .Item("CusText") = ""
            .Item("CusItem") = ""
            .Item("CusTruck") = ""
            'Delivery
            .Item("DevTruckID") = ""
            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""

            .Item("iData") = Trans.iData
            .Item("IsImport") = 0
            .Item("IsPT") = _IsPT

            ' iApp is 1 when Trans.IsApp is true and 3 otherwise. IIf evaluates both values and
            ' returns an Object.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)

            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function

    ''' <summary>
    ''' Copies the current header into a new row. Identity, document number, invoice number,
    ''' document, debt and invoice dates and the status flags are reset; the other fields are
    ''' carried over. On an empty list, the source is the unattached blank row from ListPosition, so
    ''' the copied fields hold its default values.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim rowOrder As DataRow = ListPosition()
        Dim Row As DataRow = ListData.NewRow
        With Row
            'Common
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("DebtDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = rowOrder.Item("Memo1")
            .Item("Memo2") = rowOrder.Item("Memo2")
            .Item("ObjectID") = rowOrder.Item("ObjectID")
            .Item("DebtObjID") = rowOrder.Item("DebtObjID")
            .Item("StaffID") = rowOrder.Item("StaffID")
            .Item("PaymentID") = rowOrder.Item("PaymentID")
            .Item("DebtAcctID") = rowOrder.Item("DebtAcctID")
            .Item("VatAcctID") = rowOrder.Item("VatAcctID")
            .Item("TaxImpAcctID") = rowOrder.Item("TaxImpAcctID")
            .Item("VatImpAcctID") = rowOrder.Item("VatImpAcctID")
            .Item("EcsAcctID") = rowOrder.Item("EcsAcctID")
            .Item("ProjID") = rowOrder.Item("ProjID")
            .Item("JobID") = rowOrder.Item("JobID")
            .Item("CostID") = rowOrder.Item("CostID")
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglID") = rowOrder.Item("OrglID")
            .Item("OrglRate") = rowOrder.Item("OrglRate")
            'Invoice
            .Item("InvSeri") = rowOrder.Item("InvSeri")
            ' The invoice series is kept but the number is cleared, so each copy needs its own
            ' invoice number.
            .Item("InvNo") = ""
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvName") = rowOrder.Item("InvName")
            .Item("InvAddr") = rowOrder.Item("InvAddr")
            .Item("InvCode") = rowOrder.Item("InvCode")
            .Item("InvBuyer") = rowOrder.Item("InvBuyer")
            .Item("InvMode") = rowOrder.Item("InvMode")
            .Item("InvRemark") = rowOrder.Item("InvRemark")
            'Customs
            .Item("CusNo") = rowOrder.Item("CusNo")
            ' The customs date is copied from the source, unlike the other dates, which are reset
            ' to today.
            .Item("CusDate") = rowOrder.Item("CusDate")
            .Item("CusNationID") = rowOrder.Item("CusNationID")
            .Item("CusText") = rowOrder.Item("CusText")
            .Item("CusItem") = rowOrder.Item("CusItem")
            .Item("CusTruck") = rowOrder.Item("CusTruck")
            'Delivery
            .Item("DevTruckID") = rowOrder.Item("DevTruckID")
            .Item("DevShipper") = rowOrder.Item("DevShipper")
            .Item("DevReceiver") = rowOrder.Item("DevReceiver")
            .Item("DevDriver") = rowOrder.Item("DevDriver")
            .Item("DevAddr") = rowOrder.Item("DevAddr")
            .Item("DevTel") = rowOrder.Item("DevTel")
            .Item("DevMobile") = rowOrder.Item("DevMobile")

            .Item("iData") = rowOrder.Item("iData")
            .Item("IsImport") = rowOrder.Item("IsImport")
            .Item("IsPT") = rowOrder.Item("IsPT")

            ' iApp is recomputed from Trans rather than copied, so a copy starts in the same state
            ' as a new document.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)

            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function


    ''' <summary>
    ''' Deletes the header on the server by MRowID and returns the result of ExecNonQuery. The row
    ''' is not removed from ListData here.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchase_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            Return .ExecNonQuery
        End With

    End Function

    ''' <summary>
    ''' Sends the current header's fields, with iSave, SessionID and the login ID as creator. The
    ''' first returned row supplies the MRowID, which is written back into the row, and the IsReturn
    ''' flag. The invoice, customs and delivery columns set by ListAdd are not among these
    ''' parameters.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Data As New DataTable
        Dim Row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchase_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            .SqlParaAdd("@DocumentID", Row("DocumentID"))
            .SqlParaAdd("@DocumentDate", Row("DocumentDate"))
            .SqlParaAdd("@Memo1", Row("Memo1"))
            .SqlParaAdd("@Memo2", Row("Memo2"))
            .SqlParaAdd("@ObjectID", Row("ObjectID"))
            .SqlParaAdd("@BranchID", Row("BranchID"))
            .SqlParaAdd("@TransID", Row("TransID"))
            .SqlParaAdd("@OrglID", Row("OrglID"))
            .SqlParaAdd("@OrglRate", Row("OrglRate"))
            .SqlParaAdd("@iData", Row("iData"))
            .SqlParaAdd("@iApp", Row("iApp"))
            .SqlParaAdd("@DebtDate", Row("DebtDate"))
            .SqlParaAdd("@DebtObjID", Row("DebtObjID"))
            .SqlParaAdd("@DebtAcctID", Row("DebtAcctID"))
            .SqlParaAdd("@PaymentID", Row("PaymentID"))
            .SqlParaAdd("@StaffID", Row("StaffID"))
            .SqlParaAdd("@VatAcctID", Row("VatAcctID"))
            .SqlParaAdd("@TaxImpAcctID", Row("TaxImpAcctID"))
            .SqlParaAdd("@VatImpAcctID", Row("VatImpAcctID"))
            .SqlParaAdd("@EcsAcctID", Row("EcsAcctID"))
            .SqlParaAdd("@ProjID", Row("ProjID"))
            .SqlParaAdd("@JobID", Row("JobID"))
            .SqlParaAdd("@CostID", Row("CostID"))
            .SqlParaAdd("@IsImport", Row("IsImport"))
            .SqlParaAdd("@IsPT", Row("IsPT"))
            .SqlParaAdd("@SysID", Row("SysID"))
            ' The creator is always the current login, not the CreatorID stored in the row.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            Data = .ReturnDataTable
        End With

        ' A missing or empty result returns False and leaves MRowID unchanged. CBool needs
        ' IsReturn to be a value that converts to Boolean, such as a bit or 0/1.
        If Data IsNot Nothing AndAlso Data.Rows.Count > 0 Then
            Row.Item("MRowID") = Data.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(Data.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reports True when the current DocumentID already appears in GA_tblEntry. This check only
    ''' runs in save mode 2; any other mode returns False without querying. The value is passed as a
    ''' parameter, so no quoting is needed.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim Row As DataRow = ListPosition()
        Dim Data As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", Row("DocumentID"))
            Data = .ReturnDataTable
        End With

        If Data.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ListBind is created with the class, so the Nothing check only matters if a caller assigns
    ''' Nothing. Count is the number of items the binding exposes.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Opens the voucher report that matches TransID ("FN" or "FT"); any other TransID prints
    ''' nothing. Each report is shown modally and disposed once it closes.
    ''' </summary>
    Public Sub ListPrint()
        Dim Row As DataRow = ListPosition()

        Select Case Trans.TransID
            Case "FN"
                Dim rpt As New FA_prtVoucherFN
                With rpt
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = CStr(Row("MRowID"))
                    .ParaFR.EntryID = CStr(Row("DocumentID"))
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With

            Case "FT"
                Dim rpt As New FA_prtVoucherFT
                With rpt
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = CStr(Row("MRowID"))
                    .ParaFR.EntryID = CStr(Row("DocumentID"))
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With

        End Select
    End Sub

    '============================================================================
    '                               DETAIL
    '============================================================================
    Public Sub DetailLoad()
        ' Loads the lines of the current header by its MRowID. An unsaved header passes an empty
        ' MRowID. The result is a new table object, so grids bound to the previous DetailData must
        ' be pointed at the new one.
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchaseDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Renumbers iRow from each row's index and marks unchanged rows as Added, so every non-deleted
    ''' row is sent. It then hands the table to TableSave. For example, with row 0 Deleted, row 1
    ''' Unchanged and row 2 Modified, row 0 is skipped, row 1 becomes Added with iRow 2, and row 2
    ''' stays Modified with iRow 3.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim i As Integer
        For i = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded is only allowed on Unchanged rows, hence the state check. Added and
            ' Modified rows keep their state.
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            'Update iRow
            DetailData.Rows(i).Item("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchaseDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument of each call matches a DetailData column name. MRowID, AssetID,
            ' AssetName and the after-VAT amounts are not among the columns sent.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@CardID", SqlDbType.VarChar, 15, "CardID")
            .SqlParaAdd("@FaLife", SqlDbType.Int, 18, "FaLife")
            .SqlParaAdd("@InvQty", SqlDbType.Decimal, 18, "InvQty")
            .SqlParaAdd("@CostUnit", SqlDbType.Decimal, 18, "CostUnit")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@PercentDis", SqlDbType.Decimal, 18, "PercentDis")
            .SqlParaAdd("@OrglAmtDis", SqlDbType.Decimal, 18, "OrglAmtDis")
            .SqlParaAdd("@BaseAmtDis", SqlDbType.Decimal, 18, "BaseAmtDis")
            .SqlParaAdd("@OrglAmtTax", SqlDbType.Decimal, 18, "OrglAmtTax")
            .SqlParaAdd("@BaseAmtTax", SqlDbType.Decimal, 18, "BaseAmtTax")
            .SqlParaAdd("@OrglAmtEcs", SqlDbType.Decimal, 18, "OrglAmtEcs")
            .SqlParaAdd("@BaseAmtEcs", SqlDbType.Decimal, 18, "BaseAmtEcs")
            .SqlParaAdd("@OrglAmtBefVat", SqlDbType.Decimal, 18, "OrglAmtBefVat")
            .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID")
            .SqlParaAdd("@OrglAmtVat", SqlDbType.Decimal, 18, "OrglAmtVat")
            .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Adds a blank line with zero amounts. iRow is computed before the row is added, so on an
    ''' empty table the first line gets 1. The count includes deleted rows, but DetailSave renumbers
    ''' every line anyway.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim Row As DataRow = DetailData.NewRow
        With Row
            .Item("RowID") = ""
            .Item("MRowID") = ""
            .Item("CardID") = ""
            .Item("AssetID") = ""
            .Item("AssetName") = ""
            .Item("FaLife") = 0
            .Item("InvQty") = 0
            .Item("CostUnit") = 0
            .Item("OrglAmt") = 0
            .Item("BaseAmt") = 0
            .Item("PercentDis") = 0
            .Item("OrglAmtDis") = 0
            .Item("BaseAmtDis") = 0
            .Item("OrglAmtTax") = 0
            .Item("BaseAmtTax") = 0
            .Item("OrglAmtEcs") = 0
            .Item("BaseAmtEcs") = 0
            .Item("OrglAmtBefVat") = 0
            .Item("BaseAmtBefVat") = 0
            .Item("VatID") = ""
            .Item("OrglAmtVat") = 0
            .Item("BaseAmtVat") = 0
            .Item("OrglAmtAftVat") = 0
            .Item("BaseAmtAftVat") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("iRow") = DetailData.Rows.Count + 1
        End With
        DetailData.Rows.Add(Row)
        Return Row
    End Function

    ''' <summary>
    ''' Replaces DetailData with rows from the import procedure, selected by
    ''' JS_Common.JS_OutputName, and then passes the new table to JS_FixNull before it is used.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPurchaseDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub

End Class
