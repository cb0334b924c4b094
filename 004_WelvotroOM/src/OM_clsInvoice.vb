' Keeps a list of invoice headers in ListData and their item lines in ItemData, and reads and
' writes both through stored procedures on the shared JS_SVR object. Header methods act on the row
' at ListBind's current position, which they get from ListPosition, and then call ListRead so
' bound controls show the new values. ListLoad fills the list, ListEdit refreshes one row in
' place, ListAdd appends a row with default values, and ListSave stores a row and copies back the
' keys the server assigns. Item lines are loaded by ItemLoad or ItemOP_Get, merged by ItemOF_Get
' and saved by ItemSave under SessionID. Each method resets JS_SVR's command type, text and
' parameters before it runs a command.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.MM
Public Class OM_clsInvoice
    Public Property SessionID As String
    Public Property iSave As Byte
    Property Code As New AD_clsTransCode
    Property Trans As JS_clsTrans
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property ItemData As New DataTable
    ''' <summary>
    ''' With IsTemp False the result replaces ListData and is rebound. With IsTemp True only the
    ''' first returned row is copied onto the current row, matched on MRowID. An empty or null
    ''' result leaves the current row as it was.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoice_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            '------------------------------------------------------
            If IsTemp Then
                Dim dt As DataTable = .ReturnDataTable()
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
                JS_UpdateRow(dt.Rows(0), ListPosition(), "MRowID")
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim r As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal, e.g. A'1 becomes
        ' 'A''1'.
        Dim where As String = " WHERE (G.MRowID='" & r.Item("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' New rows start from JS_FixNull, then get the current date, default accounts, branch and
    ''' transaction values. iApp is 1 when Trans.IsApp is set and 3 otherwise.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim r As DataRow = ListData.NewRow()
        JS_FixNull(r)
        With r
            .Item("DocumentDate") = JS_CurrentDate
            .Item("DebtDate") = JS_CurrentDate
            .Item("DebtAcctID") = DefaultOM.DebtAcctID2
            .Item("VatAcctID") = DefaultOM.VatAcctID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("InvDate") = JS_CurrentDate
            .Item("InvRemark") = DefaultOM.InvRemark
            .Item("iData") = Trans.iData
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(r)
        '------------------------------------------------------
        ListBind.MoveLast()
        ListRead()
        Return r
    End Function
    Public Function ListDel() As Boolean
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoice_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            '------------------------------------------------------
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends the current row together with the numbering settings from Code and Trans. A null or
    ''' empty result returns False and changes nothing. Otherwise the returned MRowID and DocumentID
    ''' are written back, so a new row gets its server keys, and the result is the IsReturn flag of
    ''' the first returned row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim r As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@DocumentID", r.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", r.Item("DocumentDate"))
            .SqlParaAdd("@Memo1", r.Item("Memo1"))
            .SqlParaAdd("@Memo2", r.Item("Memo2"))
            .SqlParaAdd("@ObjectID", r.Item("ObjectID"))
            .SqlParaAdd("@StaffID", r.Item("StaffID"))
            .SqlParaAdd("@BranchID", r.Item("BranchID"))
            .SqlParaAdd("@TransID", r.Item("TransID"))
            .SqlParaAdd("@iData", r.Item("iData"))
            .SqlParaAdd("@iApp", r.Item("iApp"))
            .SqlParaAdd("@DebtDate", r.Item("DebtDate"))
            .SqlParaAdd("@PaymentID", r.Item("PaymentID"))
            .SqlParaAdd("@DebtAcctID", r.Item("DebtAcctID"))
            .SqlParaAdd("@VatAcctID", r.Item("VatAcctID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            '------------------------------------------------------
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
        r.Item("MRowID") = dt.Rows(0).Item("MRowID")
        r.Item("DocumentID") = dt.Rows(0).Item("DocumentID")
        ListRead()
        Return CBool(dt.Rows(0).Item("IsReturn"))
    End Function
    Public Function ListExists() As Boolean
        ' The lookup runs only when iSave is 2; any other value returns False without a query.
        If iSave <> 2 Then Return False
        Dim r As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", r.Item("DocumentID"))
            dt = .ReturnDataTable()
        End With
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' With no current position, e.g. an empty list at -1, a new detached row is returned. Values
    ''' written to it never reach ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim r As DataRow
        If ListBind.Position < 0 Then
            r = ListData.NewRow()
            Call JS_FixNull(r)
        Else
            r = DirectCast(ListBind.Current, DataRowView).Row
            If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then
                ' AcceptChanges drops deleted rows, and the call repeats so it reads the current
                ' row again.
                ListData.AcceptChanges()
                r = ListPosition()
            End If
        End If
        Return r
    End Function
    ''' <summary>
    ''' EndEdit commits pending edits first. ReadValue then pushes the data source values into every
    ''' bound control, and ListWrite does the reverse with WriteValue.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        With ListBind.CurrencyManager
            For Each bd As Binding In .Bindings
                bd.ReadValue()
            Next
        End With
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        With ListBind.CurrencyManager
            For Each bd As Binding In .Bindings
                bd.WriteValue()
            Next
        End With
    End Sub
    Public Function ListCount() As Integer
        ' Returns 0 when ListBind is Nothing.
        Return If(ListBind Is Nothing, 0, ListBind.Count)
    End Function
    Public Sub ListPrint(allow As JS_MenuAllow)
        ' The report is shown only after GA_prtEntry1 succeeds for this session. It then opens as
        ' report GJ1 for the current MRowID and DocumentID.
        If Not RunSP() Then Return
        Dim r As DataRow = ListPosition()
        With allow.ParaFR
            .MenuID = Trans.TransID
            .ReportID = "GJ1"
            .MRowID = CStr(r.Item("MRowID"))
            .EntryID = CStr(r.Item("DocumentID"))
        End With
        Call FR_MenuFR.ReportShow(allow.ParaFR)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OffsetID", "")
            .SqlParaAdd("@OutputName", JS_OutputName)
            '------------------------------------------------------
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Copies PaymentID and VatAcctID from the product found by ListGet and does nothing when no
    ''' product is found. DebtAcctID is taken from the product only when DefaultOM.DebtAcctID2 is
    ''' empty, so a configured default wins.
    ''' </summary>
    Public Sub InfoOF_Get(_OFID As String)
        Dim obj As New MM_clsProduct
        Dim _item As DataRow = obj.ListGet(_OFID)
        If _item Is Nothing Then Return
        '------------------------------------------------------
        Dim r As DataRow = ListPosition()
        With r
            .Item("PaymentID") = _item.Item("PaymentID")
            .Item("VatAcctID") = _item.Item("VatAcctID")
            If DefaultOM.DebtAcctID2.Equals("") Then .Item("DebtAcctID") = _item.Item("DebtAcctID")
        End With
        ListRead()
    End Sub
    ''' <summary>
    ''' Replaces ItemData with the stored lines of the current header's MRowID; the IsTemp parameter
    ''' is passed as 0.
    ''' </summary>
    Public Sub ItemLoad()
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoiceItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' AcceptChanges drops rows deleted from the table and marks the rest Unchanged. The loop
        ' then sets every remaining row to Added, so TableSave gets all lines and not only the
        ' edited ones.
        ItemData.AcceptChanges()
        For Each _item As Object In ItemData.Rows
            With _item
                If .RowState = DataRowState.Deleted Then Continue For
                If .RowState = DataRowState.Unchanged Then .SetAdded()
                .EndEdit()
            End With
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoiceItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The parameters that name a column take their value from that column of each row as
            ' TableSave processes ItemData.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@CostOM", SqlDbType.Decimal, 18, "CostOM")
            .SqlParaAdd("@AmtBefVat", SqlDbType.Decimal, 18, "AmtBefVat")
            .SqlParaAdd("@AmtOfVat", SqlDbType.Decimal, 18, "AmtOfVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsOT", SqlDbType.Bit, 2, "IsOT")
            '------------------------------------------------------
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Merges the lines returned for the session into ItemData, with IsLoad set to 1. It returns
    ''' the OFID of the first line, or an empty string when there are no lines.
    ''' </summary>
    Public Function ItemOF_Get() As String
        Dim rHead As DataRow = ListPosition()
        Dim OFID As String = ""
        '------------------------------------------------------
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spInvoiceItem_GOF"
            .SqlParaClear()
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", rHead.Item("iData"))
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable()
            '------------------------------------------------------
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With
        '------------------------------------------------------
        If ItemData.Rows.Count > 0 Then OFID = CStr(ItemData.Rows(0).Item("OFID"))
        Return OFID
    End Function
    ''' <summary>
    ''' Replaces ItemData with prices for the current header's document date, branch and ObjectID.
    ''' </summary>
    Public Sub ItemOP_Get()
        Dim rHead As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePrice_Set3"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PriceDate", rHead.Item("DocumentDate"))
            .SqlParaAdd("@BranchID", rHead.Item("BranchID"))
            .SqlParaAdd("@ObjectID", rHead.Item("ObjectID"))
            ItemData = .ReturnDataTable()
        End With
    End Sub
End Class
