' Wraps two screens' list data around stored procedures called through the shared JS_SVR helper: a
' scan list and a packing list with its item grid. Each call clears the parameters, adds new ones,
' then either fills a DataTable or executes. Results land in DataTables exposed through
' BindingSources, so bound controls follow the current row. The methods that act on one record
' read that row through ListPosition, so the BindingSource position decides which record is
' deleted, saved, edited or printed.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

''' <summary>
''' Holds the scan inputs set by the caller before ListSave, plus the loaded scan list.
''' </summary>
Public Class YS_clsScanB

    Public Property MenuID As String = ""
    Public Property StoreID1 As String = ""
    Public Property StoreID2 As String = ""
    Public Property EntryID As String = ""
    Public Property Remark As String = ""

    Public Property Barcode1 As String = ""
    Public Property Barcode2 As String = ""
    Public Property iTrans As Byte = 0
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Sub New()

    End Sub
    ''' <summary>
    ''' Replaces ListData with a new table and rebinds it, so bound controls see the new rows and
    ''' the position resets. The where text goes to the procedure unchanged.
    ''' </summary>
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub ListAdd(ByVal rowid As String)
        ' Single quotes in rowid are doubled so the value stays inside the quoted SQL literal; a
        ' rowid of O'K becomes O''K.
        Dim where As String = " WHERE (S.RowID='" & Replace(rowid, "'", "''") & "')"
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim srcRows As DataTable = .ReturnDataTable
            ' Merges into the existing table instead of replacing it, so rows already shown stay.
            ' With preserveChanges True, local edits on matching rows are kept. Columns that
            ' ListData lacks are ignored.
            ListData.Merge(srcRows, True, MissingSchemaAction.Ignore)
            ' Moves to the last row, where a newly added record usually appears.
            ListBind.MoveLast()
        End With
    End Sub
    ''' <summary>
    ''' Sends the scan values set on this object and returns the procedure's first result row. It
    ''' returns Nothing when the result is missing or empty, or when both RowID and ItemID come back
    ''' as empty strings.
    ''' </summary>
    Public Function ListSave() As DataRow
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanB_Save"
            .SqlParaClear()
            .SqlParaAdd("@Barcode1", Barcode1)
            .SqlParaAdd("@Barcode2", Barcode2)
            .SqlParaAdd("@StoreID1", StoreID1)
            .SqlParaAdd("@StoreID2", StoreID2)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@Remark", Remark)
            .SqlParaAdd("@iTrans", iTrans)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Dim dt As DataTable = .ReturnDataTable
            If Not (dt Is Nothing) Then
                If dt.Rows.Count > 0 Then
                    Dim r As DataRow = dt.Rows(0)
                    ' Equals compares the boxed column value with "", so a DBNull value does not
                    ' count as empty here and the row is returned.
                    If r("RowID").Equals("") AndAlso r("ItemID").Equals("") Then
                        Return Nothing
                    End If
                    Return r
                End If
            End If
            Return Nothing
        End With
    End Function
    ''' <summary>
    ''' Deletes the record under the current position. With no position, ListPosition returns a
    ''' fresh unsaved row, so its RowID is whatever that new row holds.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim rowLView As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", rowLView("RowID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Returns the current bound row, or a new detached row when nothing is selected. If the
    ''' current row is deleted or detached, AcceptChanges drops deleted rows and the lookup runs
    ''' again on the updated position.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function
End Class
''' <summary>
''' Manages a packing header list and its item rows. SessionID marks the temporary item set that
''' ItemPack, ItemSave and HasErrors work on.
''' </summary>
Public Class YS_clsPacking
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ListData As DataTable = New DataTable

    Public Property ItemBind As BindingSource = New BindingSource
    Public Property ItemData As DataTable = New DataTable

    ''' <summary>
    ''' With isTemp False this reloads the whole list. With isTemp True it copies the first result
    ''' row onto the current row, matched on MRowID, and leaves the other rows alone.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPacking_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    ''' <summary>
    ''' Refreshes only the current record from the server, then pushes its values back into bound
    ''' controls.
    ''' </summary>
    Public Sub ListEdit()
        Dim row As DataRow = ListPosition()
        Dim where As String = " WHERE (P.MRowID='" & Replace(row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
        ListRead()
    End Sub


    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ' ListRead after MoveLast makes controls show the blank new row right away.
        ListRead()
        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim rowS As DataRow = ListPosition()
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        JS_CopyRow(rowS, row)
        ' The copy is cleared of the source's MRowID, so it carries no key of the record it came
        ' from.
        row("MRowID") = ""
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPacking_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Saves the current header row. The MRowID returned by the server is written back into the
    ''' row, and IsReturn from the first result row becomes the result. An empty or missing result
    ''' gives False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPacking_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@ObjectID", row("ObjectID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@Port1Name", row("Port1Name"))
            .SqlParaAdd("@Port2Name", row("Port2Name"))
            .SqlParaAdd("@InvoiceNo", row("InvoiceNo"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
            row("MRowID") = dt.Rows(0).Item("MRowID")
            ListRead()
            Return dt.Rows(0).Item("IsReturn")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same lookup as the scan class: a new row when nothing is selected, else the current row,
    ''' with deleted or detached rows cleared by AcceptChanges first.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit, then each binding reloads its control from the data
    ''' source.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes control values into the data source after committing the pending edit. This is the
    ''' reverse of ListRead.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim row As DataRow = ListPosition()
        Dim frm As New YS_prtPacking
        With frm
            .ParaFR.MenuID = MenuID
            ' The print form gets the record's MRowID in its SessionID field and the invoice
            ' number as EntryID.
            .ParaFR.SessionID = row("MRowID")
            .ParaFR.EntryID = row("InvoiceNo")
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Sub ItemLoad(ByVal isTemp As Boolean)
        ' IIf evaluates both branches, so ListPosition runs even when isTemp is True and the
        ' session ID is used.
        Dim rowid As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackingItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowid)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemPack()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackingItem_Pack"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Dim dt As DataTable = .ReturnDataTable
            ' AcceptChanges runs before the merge, so existing rows are committed first. With
            ' preserveChanges True, rows merged on top keep the local current values.
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackingItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Before TableSave, unchanged rows are marked Added. This makes every non-deleted row pending
    ''' rather than only edited ones. Deleted rows keep their state.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                ItemData.Rows(i).SetAdded()
            End If
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackingTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters map to the RowID, PackID and Remark columns of each row, with the
            ' given types and sizes. SessionID is the same for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@PackID", SqlDbType.VarChar, 20, "PackID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        Dim row As DataRow = ItemData.NewRow
        JS_FixNull(row)
        ItemData.Rows.Add(row)
        Return row
    End Function
    ''' <summary>
    ''' Asks the server for error rows on this session and marks each one on the matching item row
    ''' by RowID. The cell named by ColID gets the message, and the row gets a row-level note. Error
    ''' rows with no matching item are skipped. It returns True when any item row has errors.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Dim row As DataRow = ListPosition()

        Dim dt As DataTable = AP.Func.AP_DataErr(SessionID, MenuID, JS_BranchID, Today(), "", iSave)
        ' If the server reports no errors, it returns False at once, and item rows keep any errors
        ' already set on them.
        If Not (dt.Rows.Count > 0) Then Return False

        Dim idx As Integer = -1
        For Each r As DataRow In dt.Rows
            idx = JS_FindInTable(ItemData, "RowID", r("RowID"))
            If idx < 0 Then Continue For
            ItemData.Rows(idx).SetColumnError(r("ColID"), r("ErrorText"))
            If ItemData.Rows(idx).HasErrors Then
                ItemData.Rows(idx).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        If ItemData.HasErrors Then Return True
        Return False
    End Function
End Class
