' Manages a list of outside price headers and, for the current header, two detail tables of items
' and objects, all through stored procedures on JS_SVR. ListData is the header table bound through
' ListBind, and ListPosition picks the row that edit, copy, delete, save and detail loading work
' on. ItemData and ObjData are filled by DetailLoad or the Excel imports and sent back row by row
' through TableSave. The same SessionID goes to the header save, both detail saves and the print
' procedure. Trans must be set before any list call, because its TransID and IsApp are read there.
Imports Welvotro.SVR
Imports Welvotro.Libs
Public Class OM_clsOutsidePrice
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable
    Public Property ObjData As New DataTable
    ''' <summary>
    ''' With IsTemp False, ListData is replaced by the query result and rebound. With IsTemp True,
    ''' the table is kept and only the first returned row is passed to JS_UpdateRow, along with the
    ''' current row and the column name MRowID.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePrice_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If IsTemp = True Then
                Dim tblTemp As DataTable = .ReturnDataTable
                If tblTemp IsNot Nothing AndAlso tblTemp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tblTemp.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ' A new DataTable object is assigned here, so the next line must point ListBind at
                ' it. Otherwise the binding keeps showing the old table.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal. For example, ab'c
        ' becomes 'ab''c'. The filter uses the alias Q, which the Find procedure's query has to
        ' expose.
        Dim where As String = " WHERE (Q.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' iApp is 1 when Trans.IsApp is set and 3 otherwise. MoveLast makes the new row current, so
    ''' ListPosition and a following ListSave act on it. ListRead then refreshes the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("BranchID") = JS_BranchID
            .Item("ApplyID") = "M01"
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' All columns are copied from the current row. MRowID and PriceID are then blanked so the copy
    ''' carries no key from its source, and closure and ownership are reset. ListSave later writes
    ''' the returned MRowID into it.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim dro As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        JS_Data.JS_CopyRow(dro, dr)
        With dr
            .Item("MRowID") = ""
            .Item("PriceID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' Only the server record is removed here. The row stays in ListData, and the result of
    ''' ExecNonTrans is returned as is.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePrice_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's header fields. CreatorID comes from the current login rather than
    ''' the row's own column.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tblTemp As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePrice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@PriceID", dr("PriceID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@ApplyID", dr("ApplyID"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tblTemp = .ReturnDataTable()
        End With
        ' If nothing is returned, the method gives False and the row keeps its old MRowID.
        ' Otherwise the returned MRowID is written back, so DetailLoad and ListEdit use the server
        ' key, and the IsReturn column decides the result.
        If tblTemp IsNot Nothing AndAlso tblTemp.Rows.Count > 0 Then
            dr("MRowID") = tblTemp.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(tblTemp.Rows(0).Item("IsReturn"))
        End If
        Return False
    End Function
    ''' <summary>
    ''' When Position is below zero (an empty list or no current item), a new row with nulls fixed
    ''' is returned without being added to ListData. Callers therefore always get a row whose
    ''' columns can be read.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position >= 0 Then
            dr = DirectCast(ListBind.Current, DataRowView).Row
            ' A deleted or detached row cannot be used, so AcceptChanges drops pending deletions and
            ' the lookup is retried against the remaining rows.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        Else
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        End If
        Return dr
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit before each binding rereads its value from the data source
    ''' into its control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bdg As Binding In ListBind.CurrencyManager.Bindings
            bdg.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes control values into the data source, the opposite direction of ListRead.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bdg As Binding In ListBind.CurrencyManager.Bindings
            bdg.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' ListBind is created with the class, so this is only Nothing after the property has been
        ' set to Nothing.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report opens only when the print procedure returns True. Its ReportID is taken from
        ' Trans.TransID.
        If Not RunSP() Then Return
        Dim para As New JS_ParaFR
        para.ReportID = Trans.TransID
        FR.FR_MenuFR.ReportShow(para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_prtOutsidePrice"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' One command object serves both loads. Parameters are cleared between them, and the stored
    ''' procedure command type carries over. Both detail tables are replaced, not merged.
    ''' </summary>
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePriceItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
            .SqlText = "OM_spOutsidePriceObj_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ObjData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Unchanged rows are marked Added so TableSave sends every live row, not just edited ones.
        ' Deleted rows are skipped and keep their state.
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                ItemData.Rows(i).SetAdded()
            End If
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePriceItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is mapped to a source column by name, with a type and size, for
            ' example ItemID as VarChar 25.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' The row is added at once, so it counts as Added in the next ItemSave.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow()
        JS_Data.JS_FixNull(dr)
        ItemData.Rows.Add(dr)
        Return dr
    End Function
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePriceItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' ItemData gets a new table object, so anything bound to the previous table is not
            ' updated here.
            ItemData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Follows the same pattern as ItemSave, marking rows Added so all live rows are sent, with
    ''' ObjectID as the only mapped column.
    ''' </summary>
    Public Function ObjSave() As Boolean
        For i As Integer = 0 To ObjData.Rows.Count - 1
            If ObjData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ObjData.Rows(i).RowState = DataRowState.Unchanged Then
                ObjData.Rows(i).SetAdded()
            End If
            ObjData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePriceObj_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 25, "ObjectID")
            Return .TableSave(ObjData)
        End With
    End Function
    Public Function ObjNew() As DataRow
        Dim dr As DataRow = ObjData.NewRow()
        JS_Data.JS_FixNull(dr)
        ObjData.Rows.Add(dr)
        Return dr
    End Function
    Public Sub ObjExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePriceObj_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' ObjData is replaced by the imported rows in the same way as ItemExcel.
            ObjData = .ReturnDataTable()
        End With
    End Sub
End Class
