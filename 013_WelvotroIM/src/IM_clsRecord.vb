' Manages documents of transaction type "IST" as a header list (ListData/ListBind) and item lines
' (ItemData/ItemBind), loading and saving both through the shared JS_SVR command object. Each
' database call follows the same order: set the command type and text, clear the parameters, add
' the new ones, then execute. ListPosition supplies the current header row to nearly every other
' method, so its current row decides which document is saved, deleted, printed or loaded.
' SessionID ties the header save, the item lines and the error check to the same working set of
' rows.
Imports System.Windows.Forms
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.SS


Public Class IM_clsRecord
    ''' <summary>
    ''' Sent to the header and item save procedures, the GSS load and AP_DataErr, and used as the
    ''' item key when ItemLoad is called with isTemp True.
    ''' </summary>
    Public Property SessionID As String          'Dùng SessionID GUI để xác định
    ''' <summary>
    ''' Fixed to "IST" and passed both to the find procedure and to AP_DataErr.
    ''' </summary>
    Private Property TransID As String = "IST"   'Loại Phiếu Nhập
    ''' <summary>
    ''' Sent with the header save and the error check; ListExists only queries the database when
    ''' this equals 2.
    ''' </summary>
    Public Property iSave As Byte
    'ListData
    Public Property ListData As DataTable
    Public Property ItemData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemBind As BindingSource


    Public Sub New()
        ItemBind = New BindingSource
        ListData = New DataTable
        ItemData = New DataTable
        ListBind = New BindingSource
        ItemBind = New BindingSource
    End Sub
#Region "ListRecord"
    ' Function: tạo chuỗi truy vấn theo đối tượng và loại bỏ From theo khoảng thời gian.
    '--------------------------------------------------------------------------
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        ' JS_SVR is shared, so SqlParaClear must run before adding parameters or values from the
        ' previous call would be sent again.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecord_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Where", where)
            ' With IsTemp only the first returned row is copied into the current ListData row,
            ' matched on "MRowID", and the other rows are ignored. Otherwise ListData is replaced
            ' by a new table and rebound, so earlier rows and unsaved edits are lost.
            If IsTemp Then
                Dim dt As DataTable = .ReturnDataTable()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    ' Function: Load danh sách đơn hàng.
    '--------------------------------------------------------------------------
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim drNow As DataRow = ListPosition()
        ' Quotes are doubled so the key stays inside the literal, e.g. O'1 becomes 'O''1'; the
        ' query then refreshes only the current row.
        Dim Where As String = " WHERE (G.MRowID='" & Replace(drNow("MRowID").ToString(), "'", "''") & "')"
        ListQuery(Where, True)
    End Sub

    ' Function:Thêm mới một record.
    '--------------------------------------------------------------------------
    Public Function ListAdd() As DataRow
        ' Appends a row and makes it current so that ListPosition and the bound controls see it at
        ' once. EntryTime and DocumentDate come from the server date when SetupIM.IsEntryTime is
        ' set, otherwise from JS_CurrentDate.
        Dim drNew As DataRow = ListData.NewRow
        JS_FixNull(drNew)
        With drNew
            If AP_Shared.SetupIM.IsEntryTime Then
                .Item("DocumentDate") = AP_SvrDate()
                .Item("EntryTime") = AP_SvrDate()
            Else
                .Item("DocumentDate") = JS_CurrentDate
                .Item("EntryTime") = JS_CurrentDate
            End If
            .Item("BranchID") = JS_BranchID
            .Item("iData") = 1
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drNew)
        ' MoveLast makes the appended row current, and ListRead then shows its default values in
        ' the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function
    ' Function:Thêm mới một record.
    '--------------------------------------------------------------------------
    Public Function ListCopy() As DataRow
        ' Copies every field of the current row, then blanks MRowID and DocumentID so the copy
        ' keeps neither identifier of its source and resets iClosed to 0. Unlike ListAdd,
        ' DocumentDate is always JS_CurrentDate, and iData is kept from the source.
        Dim drNow As DataRow = ListPosition()
        Dim drNew As DataRow = ListData.NewRow
        JS_FixNull(drNew)
        JS_CopyRow(drNow, drNew)
        With drNew
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            ' IIf evaluates both arguments, so AP_SvrDate runs even when IsEntryTime is False.
            .Item("EntryTime") = IIf(AP_Shared.SetupIM.IsEntryTime, AP_SvrDate, JS_CurrentDate)
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function
    ' Function:Xóa một record trên ListData
    '--------------------------------------------------------------------------
    Public Function ListDel() As Boolean
        ' Deletes only on the server; the row stays in ListData until the list is reloaded or the
        ' row is removed.
        Dim drNow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecord_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drNow("MRowID"))
            Return .ExecNonTrans
        End With
    End Function

    ' Function:Cập nhật dữ liệu record hiện tại vào SQL.
    '--------------------------------------------------------------------------
    Public Function ListSave() As Boolean
        ' CreatorID is taken from the current login rather than the row. The MRowID returned in
        ' the first result row replaces the row's key, and IsReturn becomes the result; with no
        ' result the row is left unchanged and False is returned.
        Dim drNow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecord_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drNow("MRowID"))
            .SqlParaAdd("@DocumentID", drNow("DocumentID"))
            .SqlParaAdd("@DocumentDate", drNow("DocumentDate"))
            .SqlParaAdd("@EntryTime", drNow("EntryTime"))
            .SqlParaAdd("@Memo1", drNow("Memo1"))
            .SqlParaAdd("@Memo2", drNow("Memo2"))
            .SqlParaAdd("@ObjectID", drNow("ObjectID"))
            .SqlParaAdd("@StoreID", drNow("StoreID"))
            .SqlParaAdd("@BranchID", drNow("BranchID"))
            .SqlParaAdd("@iData", drNow("iData"))
            .SqlParaAdd("@iApp", drNow("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            Dim dt As DataTable = .ReturnDataTable()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                drNow("MRowID") = dt.Rows(0)("MRowID")
                ListRead()
                Return dt.Rows(0)("IsReturn")
            Else
                Return False
            End If
        End With
    End Function
    ' Function: kiểm tra mã phiếu đã tồn tại trong SQL. When iSave=2
    '--------------------------------------------------------------------------
    Public Function ListExists() As Boolean
        ' Any row with the same DocumentID counts, including the current document itself once it
        ' has been saved, because the query does not exclude its MRowID.
        If iSave <> 2 Then Return False
        Dim drNow As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM IM_tblRecord WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", drNow("DocumentID"))
            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ' Function: Trả về record hiện tại trên ListData
    '--------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        ' With no current position it returns a new row that is not added to ListData, so values
        ' written to it are kept nowhere. A deleted or detached current row makes AcceptChanges
        ' drop it and commit every other pending change in ListData, and the recursive call then
        ' reads the new current row.
        Dim drRet As DataRow
        If ListBind.Position < 0 Then
            drRet = ListData.NewRow
            JS_FixNull(drRet)
        Else
            drRet = CType(ListBind.Current, DataRowView).Row
            If drRet.RowState = DataRowState.Deleted OrElse drRet.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                drRet = ListPosition()
            End If
        End If
        Return drRet
    End Function
    ' Function: Cập nhật lại Textbox theo DataSource (Binding)
    '--------------------------------------------------------------------------
    Public Sub ListRead()
        ' Commits the pending edit, then copies each source value back into its bound control.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    ' Function: Cập nhật DataSource (Binding) theo Textbox
    '--------------------------------------------------------------------------
    Public Sub ListWrite()
        ' Commits the pending edit, then pushes each control's value into the data source.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    ' Function: Trả về số luợng lines trong listData
    '--------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' Counts the rows visible through ListBind, and returns 0 before ListBind exists.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' The print form is opened modally and disposed right after, because a form shown with
    ''' ShowDialog is not disposed when it closes.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim drNow As DataRow = ListPosition()
        Dim frm As New IM_prtVoucherIST
        With frm
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = "IST"
            .MenuAllow.ParaFR.ReportID = "IST"
            .MenuAllow.ParaFR.MRowID = drNow("MRowID")
            .MenuAllow.ParaFR.EntryID = drNow("DocumentID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub
#End Region
#Region "Item"
    Public Sub ItemLoad(isTemp As Boolean)
        ' When isTemp is True the lines are fetched by SessionID, otherwise by the current
        ' header's MRowID; because IIf evaluates both arguments, ListPosition is called in either
        ' case. The result replaces ItemData.
        Dim rowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecordItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowID)
            .SqlParaAdd("@IsTmp", isTemp)

            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        Dim drNow As DataRow = ListPosition()
        ' Unchanged rows are marked Added so TableSave sends every line that is not deleted, not
        ' only the edited ones. The check matters because SetAdded throws on any other row state.
        For Each dr As DataRow In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
            dr.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecordItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Parameters that name an ItemData column take their value from each row in turn,
            ' while @SessionID and @StoreID hold a single value for all rows.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 20, "LotID")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@SOmRowID", SqlDbType.VarChar, 20, "SOmRowID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", drNow("StoreID"))
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            Return .TableSave(ItemData)
        End With

    End Function

    ''' <summary>
    ''' Adds an empty line whose nulls are filled by JS_FixNull; no other defaults are set and the
    ''' binding position is not moved.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim drNew As DataRow = ItemData.NewRow
        JS_FixNull(drNew)
        ItemData.Rows.Add(drNew)
        Return drNew
    End Function

    Public Sub ItemSS_Get()
        ' Pending line changes are committed before the merge. Rows from IM_spRecordItem_GSS are
        ' merged with preserveChanges True and extra columns ignored; without a primary key on
        ' ItemData, Merge appends them rather than matching them.
        ItemData.AcceptChanges()
        Dim isFirst As Boolean = False
        Dim drNow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecordItem_GSS"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Dim dt As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Replaces all current lines with the rows imported for JS_OutputName.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecordItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)

            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemBal()
        Dim drNow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRecordItem_Bal"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", drNow("StoreID"))
            .SqlParaAdd("@Date2", drNow("DocumentDate"))
            .SqlParaAdd("@iData", drNow("iData"))
            .SqlParaAdd("@IsReturn", 1)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Marks each returned error on the line whose RowID matches, and skips errors with no matching
    ''' line. The result comes from ItemData.HasErrors, so errors left from earlier calls, which are
    ''' not cleared here, also count, and unmatched errors alone give False.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim drNow As DataRow = ListPosition()
        Dim dtErr As DataTable = AP_DataErr(SessionID, TransID, drNow("BranchID"), drNow("DocumentDate"), "", iSave)
        If dtErr.Rows.Count <= 0 Then Return False
        Dim line As Integer = -1
        For Each dr As DataRow In dtErr.Rows
            line = JS_FindInTable(ItemData, "RowID", dr("RowID"))
            If line < 0 Then Continue For
            With ItemData.Rows(line)
                .SetColumnError(dr("ColID"), dr("ErrorText"))
                If ItemData.Rows(line).HasErrors Then ItemData.Rows(line).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If ItemData.HasErrors Then Return True
        Return False
    End Function

#End Region
End Class
