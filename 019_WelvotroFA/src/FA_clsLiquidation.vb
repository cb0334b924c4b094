' Keeps one fixed-asset liquidation voucher in memory as a bound header list plus a detail table,
' and moves both between the screen and the database through the shared JS_SVR command object.
' ListLoad fills ListData and points ListBind at it. Most later header calls act on whatever row
' ListPosition reports, so the binding position decides which voucher is saved, deleted, printed
' or has its details loaded. ListRead and ListWrite copy values between the bound controls and the
' current row. ListSave and DetailSave both send SessionID, which is the only value that links the
' header save to the detail rows.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports Welvotro.AP.AP_Shared

Public Class FA_clsLiquidation
    ''' <summary>
    ''' Sent with the header save, the detail save and the print form; the detail save passes
    ''' nothing else besides row columns, so both saves need the same value.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Passed straight to the header save procedure; ListExists only queries the database when this
    ''' is 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies TransID for the search, new rows and printing, and iData and IsApp for defaults, so
    ''' it must be set before ListLoad or ListAdd.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Replaced by each ListLoad; ListBind is re-pointed at the new table, so controls bound to
    ''' ListBind follow it.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' Replaced as a whole by DetailLoad and Detail_Excel, so anything holding the old table must
    ''' read this property again after those calls.
    ''' </summary>
    Public Property DetailData As New DataTable

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Runs the find procedure with the login, TransID and a raw WHERE fragment. When IsTemp is
    ''' False, the result replaces ListData. When it is True, only the first returned row is merged
    ''' into the current row by JS_UpdateRow, matched on MRowID, which keeps the position and the
    ''' other rows.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidation_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim tblData As New DataTable()
                tblData = .ReturnDataTable
                If Not tblData Is Nothing Then
                    ' An empty or missing result leaves the current row as it was.
                    If tblData.Rows.Count > 0 Then JS_UpdateRow(tblData.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Refreshes only the current voucher from the server. Single quotes in the key are doubled so
    ''' it stays inside the literal; for example, A'1 becomes 'A''1'.
    ''' </summary>
    Public Sub ListEdit()
        Dim drv As DataRow = ListPosition()
        Dim _Where As String = " WHERE (G.MRowID='" & Replace(drv("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' The field name must be a ListData column. ListRead then pushes the new value out to the
    ''' bound controls.
    ''' </summary>
    Public Sub ListSet(_FieldName As String, _Value As Object)
        Dim drv As DataRow = ListPosition()
        drv(_FieldName) = _Value
        ListRead()
    End Sub
    ''' <summary>
    ''' When nothing is current (Position -1, such as an empty list), it returns a new row that is
    ''' never added to ListData, so writes to it are lost. A current row that is deleted or detached
    ''' is cleared out by AcceptChanges, and the lookup runs again on the row that becomes current.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim drv As DataRow
            drv = CType(ListBind.Current, DataRowView).Row
            If drv.RowState = DataRowState.Deleted OrElse drv.RowState = DataRowState.Detached Then
                ' AcceptChanges also marks every pending edit in ListData as Unchanged, not just
                ' the deleted row.
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return drv
            End If
        End If
    End Function
    ''' <summary>
    ''' Commits any pending edit, then has each binding reload its control from the data source, so
    ''' changes made in code appear on screen.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        Dim myEnum As System.Collections.IEnumerator
        myEnum = ListBind.CurrencyManager.Bindings.GetEnumerator
        Do While myEnum.MoveNext
            Dim ctl As Binding
            ctl = myEnum.Current
            ctl.ReadValue()
        Loop
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each binding pushes its control value into the row. Calling it
    ''' before ListSave ensures typed but uncommitted values reach the row being saved.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim myEnum As System.Collections.IEnumerator
        myEnum = ListBind.CurrencyManager.Bindings.GetEnumerator
        Do While myEnum.MoveNext
            Dim ctl As Binding
            ctl = myEnum.Current
            ctl.WriteValue()
        Loop
    End Sub
    ''' <summary>
    ''' Builds a blank header. Dates are today, staff, VAT account and project come from DefaultPM,
    ''' branch and creator come from the session, and the currency is VND at rate 1. iApp becomes 1
    ''' when Trans.IsApp is set, otherwise 3.
    ''' </summary>
    Public Function ListAdd(_IsST As Boolean) As DataRow
        Dim drNewRow As DataRow = ListData.NewRow
        With drNewRow
            ' An empty MRowID marks an unsaved voucher; ListSave replaces it with the key the
            ' server returns.
            .Item("MRowID") = ""
            .Item("DocumentID") = ""

            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("DebtDate") = JS_Common.JS_CurrentDate

            .Item("Memo1") = ""
            .Item("Memo2") = ""

            .Item("ObjectID") = ""
            .Item("DebtObjID") = ""
            .Item("StaffID") = DefaultPM.StaffID
            .Item("PaymentID") = ""

            .Item("DebtAcctID") = ""
            .Item("VatAcctID") = DefaultPM.VatAcctID
            .Item("ProjID") = DefaultPM.ProjID
            .Item("JobID") = ""

            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"

            .Item("InvSeri") = ""
            .Item("InvNo") = ""
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvName") = ""
            .Item("InvAddr") = ""
            .Item("InvCode") = ""
            .Item("InvBuyer") = ""
            .Item("InvMode") = ""
            .Item("InvRemark") = ""

            .Item("CusNo") = ""
            .Item("CusDate") = JS_Common.JS_CurrentDate
            .Item("CusNationID") = ""
            .Item("CusText") = ""
            .Item("CusItem") = ""
            .Item("CusTruck") = ""


            .Item("DevTruckID") = ""
            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""

            .Item("iData") = Trans.iData
            .Item("IsTransfer") = 0
            .Item("IsST") = _IsST
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID

        End With
        ListData.Rows.Add(drNewRow)
        ' Moving to the last row makes the new row current, so later ListPosition calls target it;
        ' ListRead then shows its defaults.
        ListBind.MoveLast()
        ListRead()
        Return drNewRow
    End Function
    ''' <summary>
    ''' Clones the current header into a new row. The key, document number, invoice number and
    ''' document, debt and invoice dates are reset. Branch, TransID, creator and iApp come from the
    ''' current session, and Inherited, iClosed and SysID are cleared. DetailData is not touched.
    ''' </summary>
    Public Function DataCopy() As DataRow
        ' The source row is taken before the new row is added, because MoveLast below changes
        ' which row is current.
        Dim drv As DataRow = ListPosition()
        Dim drNewRow As DataRow = ListData.NewRow
        With drNewRow
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("DebtDate") = JS_Common.JS_CurrentDate

            .Item("Memo1") = drv("Memo1")
            .Item("Memo2") = drv("Memo2")

            .Item("ObjectID") = drv("ObjectID")
            .Item("DebtObjID") = drv("DebtObjID")
            .Item("StaffID") = drv("StaffID")
            .Item("PaymentID") = drv("PaymentID")

            .Item("DebtAcctID") = drv("DebtAcctID")
            .Item("VatAcctID") = drv("VatAcctID")
            .Item("ProjID") = drv("ProjID")
            .Item("JobID") = drv("JobID")

            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglID") = drv("OrglID")
            .Item("OrglRate") = drv("OrglRate")

            .Item("InvSeri") = drv("InvSeri")
            .Item("InvNo") = ""
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvName") = drv("InvName")
            .Item("InvAddr") = drv("InvAddr")
            .Item("InvCode") = drv("InvCode")
            .Item("InvBuyer") = drv("InvBuyer")
            .Item("InvMode") = drv("InvMode")
            .Item("InvRemark") = drv("InvRemark")

            .Item("CusNo") = drv("CusNo")
            .Item("CusDate") = drv("CusDate")
            .Item("CusNationID") = drv("CusNationID")
            .Item("CusText") = drv("CusText")
            .Item("CusItem") = drv("CusItem")
            .Item("CusTruck") = drv("CusTruck")


            .Item("DevTruckID") = drv("DevTruckID")
            .Item("DevShipper") = drv("DevShipper")
            .Item("DevReceiver") = drv("DevReceiver")
            .Item("DevDriver") = drv("DevDriver")
            .Item("DevAddr") = drv("DevAddr")
            .Item("DevTel") = drv("DevTel")
            .Item("DevMobile") = drv("DevMobile")

            .Item("iData") = drv("iData")
            .Item("IsTransfer") = drv("IsTransfer")
            .Item("IsST") = drv("IsST")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)

            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID

        End With
        ListData.Rows.Add(drNewRow)
        ListBind.MoveLast()
        ListRead()
        Return drNewRow
    End Function
    ''' <summary>
    ''' Deletes on the server by the current row's MRowID and returns the command's result; ListData
    ''' itself is left unchanged.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim drv As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidation_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drv("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current header's columns together with the login, iSave and SessionID. The
    ''' procedure's first returned row supplies the new MRowID, which is written back so DetailLoad,
    ''' ListEdit and ListPrint use it; IsReturn from that row is the result. With no returned row,
    ''' it returns False and the row keeps its old key.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tblData As New DataTable()
        Dim drv As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidation_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drv("MRowID"))
            .SqlParaAdd("@DocumentID", drv("DocumentID"))
            .SqlParaAdd("@DocumentDate", drv("DocumentDate"))
            .SqlParaAdd("@Memo1", drv("Memo1"))
            .SqlParaAdd("@Memo2", drv("Memo2"))
            .SqlParaAdd("@ObjectID", drv("ObjectID"))

            .SqlParaAdd("@BranchID", drv("BranchID"))
            .SqlParaAdd("@TransID", drv("TransID"))
            .SqlParaAdd("@OrglID", drv("OrglID"))
            .SqlParaAdd("@OrglRate", drv("OrglRate"))
            .SqlParaAdd("@iData", drv("iData"))
            .SqlParaAdd("@iApp", drv("iApp"))

            .SqlParaAdd("@DebtDate", drv("DebtDate"))
            .SqlParaAdd("@DebtObjID", drv("DebtObjID"))
            .SqlParaAdd("@DebtAcctID", drv("DebtAcctID"))

            .SqlParaAdd("@PaymentID", drv("PaymentID"))
            .SqlParaAdd("@StaffID", drv("StaffID"))
            .SqlParaAdd("@VatAcctID", drv("VatAcctID"))
            .SqlParaAdd("@ProjID", drv("ProjID"))
            .SqlParaAdd("@JobID", drv("JobID"))
            .SqlParaAdd("@IsTransfer", drv("IsTransfer"))
            .SqlParaAdd("@IsST", drv("IsST"))

            .SqlParaAdd("@SysID", drv("SysID"))
            ' The creator comes from the current login, not from the row's CreatorID column.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tblData = .ReturnDataTable
        End With
        If tblData IsNot Nothing AndAlso tblData.Rows.Count > 0 Then
            drv("MRowID") = tblData.Rows(0)("MRowID")
            ListRead()
            Return tblData.Rows(0)("IsReturn")
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only when iSave is 2 does it check GA_tblEntry for the current row's DocumentID; any other
    ''' iSave value returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If Not iSave = 2 Then Return False
        Dim drv As DataRow = ListPosition()
        Dim tblData As New DataTable()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", drv("DocumentID"))
            tblData = .ReturnDataTable
        End With
        If tblData.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Counts the rows exposed through ListBind, which can differ from ListData.Rows.Count when a
    ''' filter is applied.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' Opens the print form modally with TransID as the menu, plus the key, document number and
    ''' session, and disposes it once the form closes.
    ''' </summary>
    Public Sub ListPrint()
        Dim drv As DataRow = ListPosition()
        Dim frm As New FA_prtVoucherFS
        With frm
            .ParaFR.MenuID = Trans.TransID
            .ParaFR.MRowID = drv("MRowID")
            .ParaFR.EntryID = drv("DocumentID")
            .ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Replaces DetailData with the lines for the current header's MRowID; for an unsaved header
    ''' that key is an empty string.
    ''' </summary>
    Public Sub DetailLoad()
        Dim drv As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidationDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drv("MRowID"))
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Prepares every non-deleted row before one TableSave call that maps parameters to columns.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim i As Integer = 0
        For i = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so they go out with new and edited rows; Modified
            ' rows keep their state.
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            ' iRow is the 1-based table index. Deleted rows keep their index, so rows A, deleted B
            ' and C get 1 and 3.
            DetailData.Rows(i).Item("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidationDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter takes its value from the DetailData column named last, with the given
            ' type and size. No MRowID column is mapped, only SessionID.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@CardID", SqlDbType.VarChar, 15, "CardID")
            .SqlParaAdd("@InvQty", SqlDbType.Decimal, 18, "InvQty")
            .SqlParaAdd("@SellUnit", SqlDbType.Decimal, 18, "SellUnit")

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

            .SqlParaAdd("@FaAmt", SqlDbType.Decimal, 18, "FaAmt")
            .SqlParaAdd("@DepAmt", SqlDbType.Decimal, 18, "DepAmt")

            .SqlParaAdd("@FaLife", SqlDbType.Decimal, 18, "FaLife")
            .SqlParaAdd("@DepLife", SqlDbType.Decimal, 18, "DepLife")

            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@SaleAcctID", SqlDbType.VarChar, 20, "SaleAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' Appends a blank detail line with zero amounts and empty IDs and returns it for the caller to
    ''' fill.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim drNewRow As DataRow
        drNewRow = DetailData.NewRow
        With drNewRow
            .Item("RowID") = ""
            .Item("MRowID") = ""
            .Item("CardID") = ""
            .Item("AssetID") = ""
            .Item("AssetName") = ""
            .Item("InvQty") = 0
            .Item("SellUnit") = 0

            .Item("OrglAmt") = 0
            .Item("BaseAmt") = 0

            .Item("PercentDis") = 0
            .Item("OrglAmtDis") = 0
            .Item("BaseAmtDis") = 0

            .Item("OrglAmtBefVat") = 0
            .Item("BaseAmtBefVat") = 0

            .Item("VatID") = ""
            .Item("OrglAmtVat") = 0
            .Item("BaseAmtVat") = 0

            .Item("OrglAmtAftVat") = 0
            .Item("BaseAmtAftVat") = 0

            .Item("FaAmt") = 0
            .Item("DepAmt") = 0

            .Item("FaLife") = 0
            .Item("DepLife") = 0

            .Item("OffAcctID") = ""
            .Item("SaleAcctID") = ""
            .Item("ProjID") = ""
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            ' Rows.Count includes rows in Deleted state; with three rows, the new line gets 4.
            ' DetailSave renumbers all rows anyway.
            .Item("iRow") = DetailData.Rows.Count + 1
        End With

        DetailData.Rows.Add(drNewRow)
        Return drNewRow
    End Function

    ''' <summary>
    ''' Replaces DetailData with rows from the import procedure, selected by
    ''' JS_Common.JS_OutputName, and then passes the whole table through JS_FixNull before
    ''' returning.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spLiquidationDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub
End Class
