' Maintains a list of input-unit header records and their item lines through stored procedures run
' on the shared JS_SVR object. ListLoad fills ListData and binds it to ListBind, and every other
' List method works on the row returned by ListPosition, the binding's current row. New or copied
' headers start with an empty MRowID, and ListSave writes back the key the server returns.
' ItemLoad or ItemExcel fill ItemData for the current header, ItemNew appends lines, and ItemSave
' sends them in bulk tagged with SessionID. SessionID and iSave are set by the caller before
' saving or printing.
Imports System.Data.SqlClient
Imports Welvotro.SVR
Imports Welvotro.Libs

Public Class MZ_clsInputUnit
    Property SessionID As String
    Property iSave As Byte
    Property ListData As DataTable = New DataTable
    Property ListBind As BindingSource = New BindingSource
    Property ItemData As DataTable = New DataTable
    ''' <summary>
    ''' With IsTemp False the result replaces ListData and is rebound. With IsTemp True only the
    ''' first returned row is used: it is passed with the current row and the key column name to
    ''' JS_UpdateRow, so one header is refreshed without rebinding the whole list.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnit_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "MZ12")
            .SqlParaAdd("@Where", where)
            If IsTemp = True Then
                Dim t1 As DataTable = New DataTable
                t1 = .ReturnDataTable
                If t1 IsNot Nothing Then
                    If t1.Rows.Count > 0 Then
                        JS_UpdateRow(t1.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Sub ListLoad(Where As String)
        ListQuery(Where, False)
    End Sub
    Sub ListEdit()
        Dim Row = ListPosition()
        ' Single quotes in the key are doubled so the value stays one SQL literal, for example
        ' ab'c becomes 'ab''c'.
        Dim w As String = " WHERE (M.MRowID='" & Replace(Row.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(w, True)
    End Sub
    ''' <summary>
    ''' MRowID is left empty until ListSave stores the server key. MoveLast selects the new row so
    ''' later ListPosition calls return it, and ListRead makes bound controls show its defaults.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim Row1 = ListData.NewRow
        With Row1
            .Item("MRowID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iData") = 1
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Row1)
        ListBind.MoveLast()
        ListRead()
        Return Row1
    End Function
    ''' <summary>
    ''' Copies only Memo1, Memo2 and iData from the current row. The key, period, branch and creator
    ''' are reset as in ListAdd, so saving creates a new record.
    ''' </summary>
    Function ListCopy() As DataRow
        Dim Row1 = ListPosition()
        Dim Row = ListData.NewRow
        With Row
            .Item("MRowID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("Memo1") = Row1.Item("Memo1")
            .Item("Memo2") = Row1.Item("Memo2")
            .Item("iData") = Row1.Item("iData")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function
    ''' <summary>
    ''' Only the server record is deleted here, and the local row stays in ListData. The result is
    ''' whatever ExecNonTrans reports.
    ''' </summary>
    Function ListDel() As Boolean
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnit_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' The first returned row carries the saved MRowID, which is written into the current row, and
    ''' an IsReturn flag, which becomes the result. An empty result returns False and leaves the row
    ''' unchanged.
    ''' </summary>
    Function ListSave() As Boolean
        Dim tb = New DataTable
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnit_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@BranchID", Row.Item("BranchID"))
            .SqlParaAdd("@PeriodID", Row.Item("PeriodID"))
            .SqlParaAdd("@Memo1", Row.Item("Memo1"))
            .SqlParaAdd("@Memo2", Row.Item("Memo2"))
            .SqlParaAdd("@iData", Row.Item("iData"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tb = .ReturnDataTable
        End With
        If tb.Rows.Count > 0 Then
            Row.Item("MRowID") = tb.Rows(0).Item("MRowID")
            ListRead()
            Return tb.Rows(0).Item("IsReturn")
        End If
        Return False
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit before each binding reloads its control from the data row.
    ''' ListWrite below does the reverse, pushing control values into the row.
    ''' </summary>
    Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' AcceptChanges removes rows marked deleted, after which the current row is looked up again.
    ''' An empty list yields a new detached row with the table's columns, so callers still get a row
    ''' to read.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim _Row As DataRow = CType(ListBind.Current, DataRowView).Row
            If _Row.RowState = DataRowState.Deleted OrElse
                _Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            End If
            Return _Row
        Else
            Return ListData.NewRow
        End If
    End Function
    Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count()
        End If
    End Function
    ''' <summary>
    ''' The report for MZ12 is opened only when the print procedure succeeds.
    ''' </summary>
    Sub ListPrint()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_prtInputUnit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            If .ExecNonTrans() Then FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = "MZ12", .CanPrt = True, .IsFooterPrt = True})
        End With
    End Sub
    Sub ItemLoad()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnitItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' SetAdded is allowed only on Unchanged rows, so those are marked Added and every row that is
    ''' not deleted is sent by TableSave, not just the edited ones. Deleted rows are skipped.
    ''' EndEdit commits pending cell edits first.
    ''' </summary>
    Function ItemSave() As Boolean
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                ItemData.Rows(i).SetAdded()
            End If
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnitItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@CostAmt1", SqlDbType.Decimal, 18, "CostAmt1")
            .SqlParaAdd("@CostAmt2", SqlDbType.Decimal, 18, "CostAmt2")
            .SqlParaAdd("@CostAmt7", SqlDbType.Decimal, 18, "CostAmt7")
            .SqlParaAdd("@IsFixed1", SqlDbType.Bit, 2, "IsFixed1")
            .SqlParaAdd("@IsFixed2", SqlDbType.Bit, 2, "IsFixed2")
            .SqlParaAdd("@IsFixed7", SqlDbType.Bit, 2, "IsFixed7")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Numeric and flag columns start at 0 and Factor1 at 1, so a new line has no null values. The
    ''' row is added to ItemData before it is returned.
    ''' </summary>
    Function ItemNew() As DataRow
        Dim Row = ItemData.NewRow
        With Row
            .Item("ItemID") = ""
            .Item("ColorID") = ""
            .Item("SizeID") = ""
            .Item("CostAmt1") = 0
            .Item("CostAmt2") = 0
            .Item("CostAmt7") = 0
            .Item("CostUM1") = 0
            .Item("CostUM2") = 0
            .Item("IsFixed1") = 0
            .Item("IsFixed2") = 0
            .Item("IsFixed7") = 0
            .Item("Remark") = ""
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("IsColor") = 0
            .Item("IsSize") = 0
            .Item("Factor1") = 1
        End With
        ItemData.Rows.Add(Row)
        Return Row
    End Function
    ''' <summary>
    ''' The imported table replaces ItemData completely, and JS_FixNull is then applied to it.
    ''' </summary>
    Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spInputUnitItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
        End With
        JS_FixNull(ItemData)
    End Sub
End Class
