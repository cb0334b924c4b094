' Keeps price matrix headers, with their item and object detail rows, in step with the database
' through stored procedures on the shared JS_Common.JS_SVR command object. ListLoad fills ListData
' and points ListBind at it. The binding's current row, found by ListPosition, then drives
' editing, copying, saving, deleting, detail loading and printing. Every server call sets the
' command type and text and clears the parameters before adding its own, because the command
' object is shared. SessionID goes to the header, item and object saves and to the print
' procedure, so those calls carry the same session value.
Option Explicit On
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class SM_clsPriceMatrix
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable
    Public Property ObjData As New DataTable

#Region "List"
    ''' <summary>
    ''' With isTemp False, the result replaces ListData and becomes ListBind's source. With isTemp
    ''' True, only the first returned row is used: it goes to JS_Data.JS_UpdateRow with the current
    ''' list row and the key column MRowID, so the list instance and its position are kept. An empty
    ''' or missing result leaves everything as it was.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrix_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim temp = .ReturnDataTable()
                If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(temp.Rows(0), ListPosition(), "MRowID")
                End If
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
        Dim row = ListPosition()
        ' Filters on the current row's MRowID, doubling any single quote so the value stays inside
        ' the quoted literal.
        Dim where As String = " WHERE (Q.MRowID='" & Convert.ToString(row("MRowID")).Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow
        JS_Data.JS_FixNull(row)
        With row
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("OrglID") = "VND"
            .Item("ApplyID") = "M01"
            .Item("CalcID") = "C01"
            .Item("Date1") = JS_Common.JS_CurrentDate
            .Item("Date2") = JS_Common.JS_CurrentDate
            ' iApp is 1 when Trans.IsApp is true and 3 otherwise; ListCopy sets it the same way.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ' The row is appended and made current by moving to the last position, then ListRead
        ' refreshes the bound controls from it.
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim row = ListPosition()
        Dim newRow = ListData.NewRow()
        JS_Data.JS_FixNull(newRow)
        ' All columns come from the current row. MRowID and MatrixID are then blanked, and branch,
        ' approval, closed and creator values are reset, so the copy does not carry the source's
        ' identity.
        JS_Data.JS_CopyRow(row, newRow)
        With newRow
            .Item("MRowID") = ""
            .Item("MatrixID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(newRow)
        ListBind.MoveLast()
        ListRead()
        Return newRow
    End Function

    Public Function ListDel() As Boolean
        Dim row = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrix_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            ' Returns what ExecNonTrans reports; the row is not removed from ListData here.
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim temp As New DataTable
        Dim row = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrix_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@MatrixID", row("MatrixID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@OrglID", row("OrglID"))
            .SqlParaAdd("@ApplyID", row("ApplyID"))
            .SqlParaAdd("@CalcID", row("CalcID"))
            .SqlParaAdd("@Date1", row("Date1"))
            .SqlParaAdd("@Date2", row("Date2"))
            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))
            .SqlParaAdd("@IsBranch", row("IsBranch"))
            .SqlParaAdd("@iApp", row("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            temp = .ReturnDataTable()
        End With
        ' The first returned row supplies the MRowID written back to the current row, which gives
        ' an added or copied row its identifier from the server, and IsReturn becomes the result.
        ' No rows gives False and leaves the row untouched.
        If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then
            row("MRowID") = temp.Rows(0)("MRowID")
            ListRead()
            Return CBool(temp.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        ' With no current position, a fresh detached row with fixed nulls is returned, so callers
        ' can read columns without testing for Nothing.
        If ListBind.Position < 0 Then
            row = ListData.NewRow()
            JS_Data.JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges drops deleted rows from ListData, and the lookup repeats on whatever
            ' row is then current.
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit first; ReadValue then pulls each bound property from
        ' the data source into its control.
        ListBind.EndEdit()
        Dim binder As Windows.Forms.Binding
        For Each binder In ListBind.CurrencyManager.Bindings
            binder.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Reverse of ListRead: WriteValue pushes each control's value into the data source.
        ListBind.EndEdit()
        Dim binder As Windows.Forms.Binding
        For Each binder In ListBind.CurrencyManager.Bindings
            binder.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        ' The report is shown only when SM_prtPriceMatrix reports success, and its ReportID is the
        ' transaction's TransID.
        If Not RunSP() Then Exit Sub
        Dim para As New JS_ParaFR With {.ReportID = Trans.TransID}
        FR_MenuFR.ReportShow(para)
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtPriceMatrix"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#End Region


#Region "Detail"
    Public Sub DetailLoad()
        Dim row = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrixItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable()
            .SqlText = "SM_spPriceMatrixObj_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ObjData = .ReturnDataTable()
        End With
    End Sub


    Public Function ItemSave() As Boolean
        ' Only Unchanged rows are switched, because DataRow.SetAdded throws for any other state.
        ' Deleted rows are skipped so they keep their state, and afterwards the remaining states
        ' are Added, Modified or Deleted.
        For J1 As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(J1).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(J1).RowState = DataRowState.Unchanged Then
                ItemData.Rows(J1).SetAdded()
            End If
            ItemData.Rows(J1).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrixItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each following parameter names its source column as the last argument, so its value
            ' comes from ItemData's rows; only @SessionID is a fixed value.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Adds a blank row with fixed nulls to ItemData and returns it for the caller to fill.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim row = ItemData.NewRow
        JS_Data.JS_FixNull(row)
        ItemData.Rows.Add(row)
        Return row
    End Function

    ''' <summary>
    ''' Replaces ItemData with the rows the import procedure returns for JS_OutputName; code holding
    ''' the previous table keeps that old instance.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrixItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ItemData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Same state preparation as ItemSave, here with ObjectID as the only column-mapped parameter.
    ''' </summary>
    Public Function ObjSave() As Boolean
        For J1 As Integer = 0 To ObjData.Rows.Count - 1
            If ObjData.Rows(J1).RowState = DataRowState.Deleted Then Continue For
            If ObjData.Rows(J1).RowState = DataRowState.Unchanged Then
                ObjData.Rows(J1).SetAdded()
            End If
            ObjData.Rows(J1).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrixObj_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 25, "ObjectID")
            Return .TableSave(ObjData)
        End With
    End Function
    ''' <summary>
    ''' Adds a blank row with fixed nulls to ObjData and returns it.
    ''' </summary>
    Public Function ObjNew() As DataRow
        Dim row = ObjData.NewRow
        JS_Data.JS_FixNull(row)
        ObjData.Rows.Add(row)
        Return row
    End Function

    ''' <summary>
    ''' Replaces ObjData with the imported rows for JS_OutputName, as ItemExcel does for ItemData.
    ''' </summary>
    Public Sub ObjExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceMatrixObj_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ObjData = .ReturnDataTable
        End With
    End Sub
#End Region

End Class
