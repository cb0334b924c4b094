' Manages invoice header rows in a bound DataTable and their item lines, working through the
' shared JS_SVR command object. ListLoad fills ListData and binds it to ListBind. Every later
' List, Info and Item call acts on the row that ListPosition returns as current, so the binding
' position decides which record is edited, saved, deleted or printed. ListSave writes the
' server-assigned MRowID and DocumentID back into that row, and later item, print and delete calls
' send that MRowID. Trans is dereferenced by queries, new rows and printing, so it must be
' assigned before any of them run.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class PM_clsInvoice
    ''' <summary>
    ''' The same SessionID value is sent to the save, item save, item fetch, print and
    ''' invoice-number procedures, so all of them see whatever the server keys by it.
    ''' </summary>
    Property SessionID As String
    Property iSave As Byte
    ''' <summary>
    ''' Supplies the FixedID, LenNo and IsFront numbering values passed to the save procedure.
    ''' </summary>
    Property Code As New AP.AD_clsTransCode
    ''' <summary>
    ''' Must be set before ListLoad, ListAdd, ListSave, InvNoCheck or ListPrint, because each of
    ''' them reads members of it.
    ''' </summary>
    Property Trans As JS_clsTrans
    ''' <summary>
    ''' Replaced with a new table on every ListLoad, so any reference held to an earlier table stops
    ''' tracking the grid.
    ''' </summary>
    Property ListData As New DataTable
    Property ListBind As BindingSource
    ''' <summary>
    ''' Replaced by ItemLoad, extended by ItemPI_Get and sent row by row by ItemSave.
    ''' </summary>
    Property ItemData As New DataTable

    ''' <summary>
    ''' Only ListBind is created here; ListData starts as an empty table with no columns until
    ''' ListLoad fills it.
    ''' </summary>
    Sub New()
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' With isTemp True the result is not bound. Its first row is passed with the current row to
    ''' JS_UpdateRow on the MRowID key, so the bound table and position stay as they are. An empty
    ''' result leaves the current row unchanged.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoice_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp = True Then
                Dim dt_Temp As DataTable = .ReturnDataTable()
                If Not dt_Temp Is Nothing AndAlso dt_Temp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dt_Temp.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Sub ListLoad(ByVal where As String)
        Call ListQuery(where, False)
    End Sub
    Sub ListEdit()
        Dim dr_Edit As DataRow = ListPosition()
        ' Single quotes are doubled before concatenation, so an MRowID of A'1 becomes the literal
        ' 'A''1' in the filter.
        Dim where2 As String = " WHERE (G.MRowID='" & dr_Edit.Item("MRowID").ToString().Replace("'", "''") & "')"
        Call ListQuery(where2, True)
    End Sub
    Function ListAdd() As DataRow
        Dim dr_Add As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr_Add)

        With dr_Add
            ' Both start empty; ListSave overwrites them with the values the save procedure
            ' returns.
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("DebtDate") = JS_CurrentDate
            .Item("DebtAcctID") = AP_Shared.DefaultPM.DebtAcctID2
            .Item("VatAcctID") = AP_Shared.DefaultPM.VatAcctID
            .Item("ProjID") = AP_Shared.DefaultPM.ProjID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            .Item("InvDate") = JS_CurrentDate
            .Item("InvMode") = "CK/TM"
            .Item("InvRemark") = AP_Shared.DefaultPM.InvRemark
            .Item("CusDate") = JS_CurrentDate
            .Item("iData") = Trans.iData
            ' A Trans with IsApp True gives iApp 1; any other value gives 3.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr_Add)
        ' Moving to the new last row makes it current, so ListPosition, ListSave and ListRead act
        ' on it. ListRead then pushes its defaults into the bound controls.
        ListBind.MoveLast()
        Call ListRead()

        Return dr_Add
    End Function
    Function ListDel() As Boolean
        Dim dr_Del As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoice_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr_Del.Item("MRowID"))
            ' Only the server delete runs here. The row stays in ListData, and ListPosition calls
            ' AcceptChanges later if the current row turns out to be deleted or detached.
            Return .ExecNonTrans
        End With
    End Function
    Function ListSave() As Boolean
        Dim dr_Save As DataRow = ListPosition()
        Dim dt_Return As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr_Save.Item("MRowID"))
            .SqlParaAdd("@DocumentID", dr_Save.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr_Save.Item("DocumentDate"))
            .SqlParaAdd("@Memo1", dr_Save.Item("Memo1"))
            .SqlParaAdd("@Memo2", dr_Save.Item("Memo2"))
            .SqlParaAdd("@ObjectID", dr_Save.Item("ObjectID"))
            .SqlParaAdd("@BranchID", dr_Save.Item("BranchID"))
            .SqlParaAdd("@TransID", dr_Save.Item("TransID"))
            .SqlParaAdd("@OrglID", dr_Save.Item("OrglID"))
            .SqlParaAdd("@OrglRate", dr_Save.Item("OrglRate"))
            .SqlParaAdd("@iData", dr_Save.Item("iData"))
            .SqlParaAdd("@iApp", dr_Save.Item("iApp"))
            .SqlParaAdd("@DebtDate", dr_Save.Item("DebtDate"))
            .SqlParaAdd("@DebtObjID", dr_Save.Item("DebtObjID"))
            .SqlParaAdd("@StaffID", dr_Save.Item("StaffID"))
            .SqlParaAdd("@PaymentID", dr_Save.Item("PaymentID"))
            .SqlParaAdd("@DebtAcctID", dr_Save.Item("DebtAcctID"))
            .SqlParaAdd("@VatAcctID", dr_Save.Item("VatAcctID"))
            .SqlParaAdd("@ProjID", dr_Save.Item("ProjID"))
            ' The creator is always the current login, not the CreatorID stored in the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dt_Return = .ReturnDataTable
        End With
        ' The result must carry MRowID, DocumentID and IsReturn columns. An empty or missing
        ' result returns False and leaves the row's keys untouched.
        If Not dt_Return Is Nothing AndAlso dt_Return.Rows.Count > 0 Then
            ' Writing the returned keys back lets later ItemLoad, ListEdit, ListDel and print
            ' calls use the saved record.
            dr_Save.Item("MRowID") = dt_Return.Rows(0).Item("MRowID")
            dr_Save.Item("DocumentID") = dt_Return.Rows(0).Item("DocumentID")
            ListRead()
            ' IsReturn is converted to Boolean implicitly, so a DBNull here would throw rather
            ' than return False.
            Return dt_Return.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    Function ListExists() As Boolean
        ' Outside iSave mode 2 this always reports that no duplicate exists.
        If iSave <> 2 Then Return False
        Dim dr_Save As DataRow = ListPosition()
        Dim dt_Return As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameterized lookup that returns True when any GA_tblEntry row has the same
            ' DocumentID as the current row.
            .SqlText = "SELECT DocumentID FROM GA_tblEntry" & _
                       " WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr_Save.Item("DocumentID"))
            dt_Return = .ReturnDataTable
        End With
        If Not dt_Return Is Nothing AndAlso dt_Return.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' An empty list (Position -1) yields a fresh detached row with JS_FixNull applied, so callers
    ''' always get a row, but writes to it reach no table. A deleted or detached current row
    ''' triggers AcceptChanges, which drops pending deletions, and then the lookup recurses to get
    ''' the new current row.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim dr_Return As DataRow

        If ListBind.Position < 0 Then
            dr_Return = ListData.NewRow
            JS_Data.JS_FixNull(dr_Return)
        Else
            dr_Return = CType(ListBind.Current, DataRowView).Row
            If dr_Return.RowState = DataRowState.Deleted OrElse dr_Return.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr_Return = ListPosition()
            End If
        End If

        Return dr_Return
    End Function
    Sub ListRead()
        ' EndEdit commits pending edits first; each ReadValue then copies the data-source value
        ' back into its bound control.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ' The reverse of ListRead: each WriteValue copies the control's current value into the
        ' bound row.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' ListBind is created in the constructor, so this guard only matters if the property is
        ' later set to Nothing.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Sub ListPrint(ByVal allow As JS_MenuAllow)
        ' The print-preparation procedure must succeed first; on failure no report is shown.
        If RunSP() = False Then Exit Sub
        Dim dr_Print As DataRow = ListPosition()
        With allow.ParaFR
            ' Report GJ1 is always used, with the menu taken from TransID and the record
            ' identified by the current row's MRowID and DocumentID.
            .ReportID = "GJ1"
            .MenuID = Trans.TransID
            .MRowID = dr_Print.Item("MRowID")
            .EntryID = dr_Print.Item("DocumentID")
        End With

        FR_MenuFR.ReportShow(allow.ParaFR)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' OffsetID is always sent as an empty string.
            .SqlParaAdd("@OffsetID", "")
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    '[Info]
    Sub InfoPI_Get(ByVal _PIID As String)
        Dim dt_PO As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoice_Get"
            .SqlParaClear()
            .SqlParaAdd("@PIID", _PIID)
            dt_PO = .ReturnDataTable
        End With

        ' A missing or empty result leaves the current row untouched.
        If dt_PO Is Nothing Then Exit Sub
        If dt_PO.Rows.Count <= 0 Then Exit Sub
        Dim dr_PO As DataRow = dt_PO.Rows(0)

        Dim dr_Save As DataRow = ListPosition()
        With dr_Save
            .Item("ObjectID") = dr_PO.Item("ObjectID")
            .Item("DebtObjID") = dr_PO.Item("DebtObjID")
            .Item("OrglID") = dr_PO.Item("OrglID")
            .Item("OrglRate") = dr_PO.Item("OrglRate")
            .Item("PaymentID") = dr_PO.Item("PaymentID")
            .Item("StaffID") = dr_PO.Item("StaffID")
            ' A configured default DebtAcctID2 takes precedence; the fetched account is copied
            ' only when that default is empty.
            If AP_Shared.DefaultPM.DebtAcctID2.Equals("") = True Then .Item("DebtAcctID") = dr_PO.Item("DebtAcctID")
            .Item("VatAcctID") = dr_PO.Item("VatAcctID")
            .Item("ProjID") = dr_PO.Item("ProjID")
            .Item("DevShipper") = dr_PO.Item("DevShipper")
            .Item("DevReceiver") = dr_PO.Item("DevReceiver")
            .Item("DevDriver") = dr_PO.Item("DevDriver")
            .Item("DevAddr") = dr_PO.Item("DevAddr")
            .Item("DevTel") = dr_PO.Item("DevTel")
        End With
        ' Refreshes the bound controls so they show the copied values.
        ListRead()
    End Sub
    '[Item]
    Sub ItemLoad()
        Dim dr_Item As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoiceItem_Load"
            .SqlParaClear()
            ' Items are fetched for the current row's MRowID. A row not yet saved still has an
            ' empty MRowID here.
            .SqlParaAdd("@MRowID", dr_Item.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
    Function ItemSave() As Boolean
        Dim iR As Integer
        ' Every non-deleted row that is Unchanged is forced to Added, so TableSave sends all
        ' lines, not only edited ones. For example, with one unchanged, one modified and one
        ' deleted row, the first becomes Added, the second stays Modified and the third is
        ' skipped.
        For iR = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(iR).RowState = DataRowState.Deleted Then
            Else
                If ItemData.Rows(iR).RowState = DataRowState.Unchanged Then ItemData.Rows(iR).SetAdded()
                ItemData.Rows(iR).EndEdit()
            End If
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoiceItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Apart from @SessionID, each parameter names a source column, so TableSave fills it
            ' from each row in turn.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@CostUM", SqlDbType.Decimal, 18, "CostUM")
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
            .SqlParaAdd("@IsPT", SqlDbType.Bit, 2, "IsPT")
            ' The overall result is whatever TableSave reports for the whole table.
            Return .TableSave(ItemData)
        End With
    End Function
    Function ItemPI_Get() As String
        Dim dr_Return As DataRow = ListPosition()
        Dim strRe As String = ""

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spInvoiceItem_GPI"
            .SqlParaClear()
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", dr_Return.Item("iData"))
            .SqlParaAdd("@IsLoad", 1)
            Dim dt_Temp As DataTable = .ReturnDataTable
            ' AcceptChanges marks the existing lines Unchanged before the merge. Merging with
            ' preserveChanges True and MissingSchemaAction.Ignore drops incoming columns that
            ' ItemData does not have.
            ItemData.AcceptChanges()
            ItemData.Merge(dt_Temp, True, MissingSchemaAction.Ignore)
        End With

        ' Returns the PIID of the first row in ItemData, which may be an earlier line rather than
        ' a merged one, or an empty string when there are no rows.
        If ItemData.Rows.Count > 0 Then strRe = ItemData.Rows(0).Item("PIID")

        Return strRe
    End Function
    ''' <summary>
    ''' Returns False when the procedure finds no rows. Otherwise the rows are shown with a message
    ''' saying the invoices below were already declared on another voucher. The result is then False
    ''' if the dialog's Result is 2 and True for any other value.
    ''' </summary>
    Function InvNoCheck() As Boolean
        Dim dr_Save As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Inv1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", dr_Save.Item("MRowID"))
            Dim dt_Temp As DataTable = .ReturnDataTable()
            If Not dt_Temp Is Nothing AndAlso dt_Temp.Rows.Count > 0 Then
                ' Using disposes the dialog even though both Return statements leave from inside
                ' the block.
                Using frm As New AP.AP_frmShowData
                With frm
                    .GridID = "INVDC"
                    .Data = dt_Temp
                    .CanIgnore = True
                    .Msg = "Những Hóa đơn bên dưới là đã được khai báo ở phiếu khác rồi."
                    .ShowDialog()
                    If .Result = 2 Then Return False
                    Return True
                End With
                End Using
            Else
                Return False
            End If
        End With
    End Function

End Class
