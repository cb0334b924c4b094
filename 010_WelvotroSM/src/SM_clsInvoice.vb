' Loads, edits, saves and deletes sales invoice headers and their item lines through the shared
' JS_Common.JS_SVR command object, and keeps bound controls in step through ListBind. ListLoad
' fills ListData, and ListPosition picks the current header row that ListEdit, ListAdd, ListSave,
' ListDel, ListPrint and InfoSI_Get act on. Each step that changes the row calls ListRead to
' refresh the controls. Item lines live in ItemData: ItemLoad reads them by the header's MRowID,
' ItemSI_Get merges in lines fetched by SessionID, and ItemSave sends them back under the same
' SessionID. Every query clears the server object's parameters before adding its own.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.Data.SqlClient

Public Class SM_clsInvoice
    Public Property SessionID As String

    Public Property iSave As Byte
    ''' <summary>
    ''' Its FixedID, LenNo and IsFront go to SM_spInvoice_Save alongside Trans.IsAuto.
    ''' </summary>
    Public Property Code As New AP.AD_clsTransCode

    ''' <summary>
    ''' Must be set before any list call, since TransID, iData, IsApp and IsAuto are read from it.
    ''' </summary>
    Public Property Trans As JS_clsTrans

    ''' <summary>
    ''' ListLoad replaces this table outright, so ListBind must be pointed at the new instance each
    ''' time.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' ItemLoad replaces this table, while ItemSI_Get merges rows into it.
    ''' </summary>
    Public Property ItemData As New DataTable

    '========================= BEGIN PRIVATE FUNCTION ======================

    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoice_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            ' With isTemp, only the first returned row is used. It goes to JS_Data.JS_UpdateRow
            ' together with the current row and the key column MRowID. The list is not rebound, so
            ' the position is kept.
            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ' A new table comes back on each load, so DataSource has to be reassigned or the
                ' binding keeps showing the old table.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If

        End With
    End Sub

    '===================== BEGIN PUBLIC FUNCTION ==================================

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal; an MRowID of A'1
        ' becomes 'A''1'.
        Dim where As String = " WHERE (G.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
        ListRead()
    End Sub

    Public Function ListAdd() As DataRow
        ' The new row starts from JS_FixNull and is then filled with defaults from AP_Shared
        ' settings, the login, the branch and Trans.
        Dim dr As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("DebtDate") = JS_Common.JS_CurrentDate
            .Item("DebtAcctID") = AP.AP_Shared.DefaultSM.DebtAcctID2
            .Item("VatAcctID") = AP.AP_Shared.DefaultSM.VatAcctID
            .Item("ProjID") = AP.AP_Shared.DefaultSM.ProjID
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            .Item("InvForm") = AP.AP_Shared.SetupAD.InvForm
            .Item("InvSeri") = AP.AP_Shared.SetupAD.InvSeri
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvMode") = "CK/TM"
            .Item("InvRemark") = AP.AP_Shared.DefaultSM.InvRemark
            .Item("CusDate") = JS_Common.JS_CurrentDate
            .Item("iData") = Trans.iData
            ' iApp is 1 when the transaction type is IsApp, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ' Moving to the last row makes the new row current, so ListPosition and the following
        ' ListRead work on it.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Deletes on the server only; the row stays in ListData and the result of ExecNonTrans is
    ''' returned as is.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoice_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current header's fields plus iSave, Code, Trans.IsAuto and SessionID. The first
    ''' result row carries the MRowID and DocumentID the server settled on, and these are written
    ''' back into the local row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@DocumentID", dr("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr("DocumentDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@TransID", dr("TransID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            .SqlParaAdd("@OrglRate", dr("OrglRate"))
            .SqlParaAdd("@iData", dr("iData"))
            .SqlParaAdd("@iApp", dr("iApp"))

            .SqlParaAdd("@DebtDate", dr("DebtDate"))
            .SqlParaAdd("@DebtObjID", dr("DebtObjID"))
            .SqlParaAdd("@PaymentID", dr("PaymentID"))
            .SqlParaAdd("@DebtAcctID", dr("DebtAcctID"))
            .SqlParaAdd("@VatAcctID", dr("VatAcctID"))
            .SqlParaAdd("@StaffID", dr("StaffID"))
            .SqlParaAdd("@ProjID", dr("ProjID"))

            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)

            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)

            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            dr("MRowID") = dt.Rows(0)("MRowID")
            dr("DocumentID") = dt.Rows(0)("DocumentID")
            ListRead()
            ' IsReturn from the procedure is the result; no returned row means False.
            Return dt.Rows(0)("IsReturn")
        End If
        Return False
    End Function

    Public Function ListExists() As Boolean
        ' Any other iSave value returns False without touching the database.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Checks whether the current DocumentID already appears in GA_tblEntry.
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr("DocumentID"))
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' With no current position, such as an empty list, a detached blank row is returned.
        ' Values written to it never reach ListData.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is dropped by AcceptChanges, and the method calls
            ' itself again to get whatever row is current afterwards.
            If dr.RowState = DataRowState.Deleted Or dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit first, then ReadValue pulls each bound column from the
        ' row into its control.
        ListBind.EndEdit()
        For Each ctl As Binding In ListBind.CurrencyManager.Bindings
            ctl.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Reverse of ListRead: WriteValue pushes each control's value back into the bound row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each ctl As Binding In ListBind.CurrencyManager.Bindings
            ctl.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Opens the voucher print form modally for the current row, passing the transaction, MRowID,
    ''' DocumentID and SessionID through MenuAllow.ParaFR. The form is disposed once closed.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim dr As DataRow = ListPosition()
        Dim fprint As New SM_prtVoucherSV
        With fprint
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = dr("MRowID")
            .MenuAllow.ParaFR.EntryID = dr("DocumentID")
            .MenuAllow.ParaFR.SessionID = SessionID

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Copies customer, currency, payment, staff, delivery and invoice fields from the first row of
    ''' SM_spInvoice_Get into the current header. If no row comes back, nothing changes.
    ''' </summary>
    Public Sub InfoSI_Get(_SIID As String)
        Dim dt As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoice_Get"
            .SqlParaClear()
            .SqlParaAdd("@SIID", _SIID)
            dt = .ReturnDataTable()
        End With
        If dt Is Nothing Then Return
        If dt.Rows.Count <= 0 Then Return
        Dim drI As DataRow = dt.Rows(0)

        Dim drT As DataRow = ListPosition()
        With drT
            .Item("ObjectID") = drI("ObjectID")
            .Item("DebtObjID") = drI("DebtObjID")
            .Item("OrglID") = drI("OrglID")
            .Item("OrglRate") = drI("OrglRate")
            .Item("PaymentID") = drI("PaymentID")
            .Item("VatAcctID") = drI("VatAcctID")
            .Item("StaffID") = drI("StaffID")
            .Item("ProjID") = drI("ProjID")

            .Item("DevShipper") = drI("DevShipper")
            .Item("DevReceiver") = drI("DevReceiver")
            .Item("DevDriver") = drI("DevDriver")
            .Item("DevAddr") = drI("DevAddr")
            .Item("DevTel") = drI("DevTel")
            .Item("InvName") = drI("InvName")
            .Item("InvAddr") = drI("InvAddr")
            .Item("InvCode") = drI("InvCode")
            .Item("InvBuyer") = drI("InvBuyer")

            ' DebtAcctID is taken from the lookup only when the module default DebtAcctID2 is
            ' empty; otherwise the default set by ListAdd stays.
            If AP.AP_Shared.DefaultSM.DebtAcctID2.Equals("") Then
                .Item("DebtAcctID") = drI("DebtAcctID")
            End If
        End With
        ListRead()

    End Sub
    '====================== ITEM FUNCTION ======================

    Public Sub ItemLoad()
        ' Loads the saved lines of the current header by MRowID, with @IsTemp 0, replacing
        ' ItemData.
        Dim drL As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoiceItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drL("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Function ItemSave() As Boolean
        ' Every non-deleted row is made pending so TableSave sends all lines, not just edited
        ' ones.
        For Each dri As DataRow In ItemData.Rows
            If dri.RowState = DataRowState.Deleted Then Continue For
            If dri.RowState = DataRowState.Unchanged Then dri.SetAdded() ' Ép để lưu
            dri.EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoiceItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the ItemData column each parameter reads row by row during
            ' TableSave.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")

            .SqlParaAdd("@PercentDis", SqlDbType.Decimal, 18, "PercentDis")
            .SqlParaAdd("@OrglAmtDis", SqlDbType.Decimal, 18, "OrglAmtDis")
            .SqlParaAdd("@BaseAmtDis", SqlDbType.Decimal, 18, "BaseAmtDis")
            .SqlParaAdd("@OrglAmtBefVat", SqlDbType.Decimal, 18, "OrglAmtBefVat")
            .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID")
            .SqlParaAdd("@OrglAmtVat", SqlDbType.Decimal, 18, "OrglAmtVat")
            .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")

            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@SaleAcctID", SqlDbType.VarChar, 20, "SaleAcctID")
            .SqlParaAdd("@DisAcctID", SqlDbType.VarChar, 20, "DisAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsImp", SqlDbType.Bit, 2, "IsImp")

            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Returns the SIID of the first item row, or an empty string when ItemData has no rows.
    ''' </summary>
    Public Function ItemSI_Get() As String
        Dim drL As DataRow = ListPosition()
        Dim SIID As String = ""
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spInvoiceItem_GSI"
            .SqlParaClear()
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", drL("iData"))
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable()

            ' AcceptChanges before the merge marks existing lines unchanged. The merge keeps local
            ' changes and ignores returned columns that ItemData lacks.
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With
        If ItemData.Rows.Count > 0 Then
            SIID = ItemData.Rows(0)("SIID")
        End If
        Return SIID
    End Function
End Class
