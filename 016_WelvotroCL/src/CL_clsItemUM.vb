' Holds UM records in a DataTable bound through a BindingSource and runs their find, save, delete
' and import through stored procedures on JS_SVR. ListLoad and ListImp each replace ListData and
' rebind ListBind. Add and copy move to the last row and refresh controls with ListRead. Save,
' delete and the existence check read the row from ListPosition, and the check queries only when
' iSave is 2.
Imports System.Data
Imports System.Windows.Forms

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsItemUM

    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemUM_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()

            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Every column gets a non-null start value, with IsKg and IsLocked set to 0, so ListSave sends
    ''' no DBNull for untouched fields.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            .Item("UMID") = ""
            .Item("UMName1") = ""
            .Item("UMName2") = ""
            .Item("IsKg") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    Function ListCopy() As DataRow
        Dim NewRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            ' A copy is always unlocked.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    ''' <summary>
    ''' Deletes the server record by UMID only. The local row stays until the next load.
    ''' </summary>
    Function ListDel() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemUM_Del"
            .SqlParaClear()
            .SqlParaAdd("@UMID", CurRow.Item("UMID"))
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Values come from the row as stored, so ListWrite should run first to capture edits still in
    ''' controls. CreatorID is the logged-in user.
    ''' </summary>
    Function ListSave() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemUM_Save"
            .SqlParaClear()
            .SqlParaAdd("@UMID", CurRow.Item("UMID"))
            .SqlParaAdd("@UMName1", CurRow.Item("UMName1"))
            .SqlParaAdd("@UMName2", CurRow.Item("UMName2"))
            .SqlParaAdd("@IsKg", CurRow.Item("IsKg"))
            .SqlParaAdd("@IsLocked", CurRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Returns True only when iSave is 2 and the current UMID is already stored. For example, iSave
    ''' = 1 always gives False without a query.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave = 2 Then
            Dim CurRow As DataRow = ListPosition()
            Dim Tbl As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT UMID FROM CL_tblItemUM WHERE (UMID=@UMID)"
                .SqlParaClear()
                .SqlParaAdd("@UMID", CurRow.Item("UMID"))
                Tbl = .ReturnDataTable()
            End With
            If Tbl.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The table returned by the import replaces ListData, so earlier unsaved rows are dropped.
    ''' </summary>
    Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemUM_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Sub ListRead()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' An empty table yields a new detached row. If the current row is deleted or detached,
    ''' AcceptChanges runs and the lookup repeats.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListData.Rows.Count > 0 Then
            Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = ListPosition()
            End If
            Return Row
        Else
            Return ListData.NewRow
        End If
    End Function
    ''' <summary>
    ''' Counts through the BindingSource, so rows marked deleted are left out.
    ''' </summary>
    Function ListCount() As Integer
        Return ListBind.Count
    End Function
    Sub ListPrint()
        Dim Cfg = New JS_ParaFR With {.ReportID = "CLIU"}
        MenuFR.ReportShow(Cfg)
    End Sub
End Class
