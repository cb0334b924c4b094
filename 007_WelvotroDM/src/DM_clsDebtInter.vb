' Manages the interest rows of one debt, selected by DebtID, as a DataTable behind a
' BindingSource. Rows are fetched, saved and deleted through stored procedures on the shared
' JS_SVR connection, and each save or delete sends DebtID together with the row key. Row
' operations take their row from ListPosition, so they act on the binding source's current row.
' ListAdd and ListCopy append a row, move to it and refresh the bound controls, while ListLoad
' replaces the whole table.
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports System.Windows.Forms

Public Class DM_clsDebtInter
    Property iSave As Byte
    ''' <summary>
    ''' Scopes ListLoad, ListSave and ListDel to one debt; set it before calling them, since none of
    ''' them read it from the row.
    ''' </summary>
    Property DebtID As String
    Property ListData As DataTable
    Property ListBind As BindingSource
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtInter_Get"
            .SqlParaClear()
            .SqlParaAdd("@DebtID", DebtID)
            ' A new table replaces ListData and is rebound, which resets the binding position.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim NewRow = ListData.NewRow
        JS_FixNull(NewRow)
        ListData.Rows.Add(NewRow)
        ' The row is added first so MoveLast lands on it; ListRead then shows it in the controls.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListCopy() As DataRow
        Dim CopyRow = ListPosition()
        Dim NewRow1 = ListData.NewRow
        JS_CopyRow(CopyRow, NewRow1)
        With NewRow1
            ' RowID is blanked so saving the copy does not reuse the source row's key.
            .Item("RowID") = ""
        End With
        ListData.Rows.Add(NewRow1)
        ListBind.MoveLast()
        ListRead()
        Return NewRow1
    End Function

    Public Function ListDel() As Boolean
        Dim DelRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtInter_Del"
            .SqlParaClear()
            ' RowID comes from the current row but DebtID from the property, so the two must refer
            ' to the same debt.
            .SqlParaAdd("@RowID", DelRow("RowID"))
            .SqlParaAdd("@DebtID", DebtID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim AddRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtInter_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", AddRow("RowID"))
            .SqlParaAdd("@DebtID", DebtID)
            .SqlParaAdd("@Date1", AddRow("Date1"))
            ' The interest columns go to the procedure as stored in the row; no conversion happens
            ' here.
            .SqlParaAdd("@InterDay", AddRow("InterDay"))
            .SqlParaAdd("@Inter30", AddRow("Inter30"))
            .SqlParaAdd("@InterMed", AddRow("InterMed"))
            .SqlParaAdd("@Remark", AddRow("Remark"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListPosition() As DataRow
        Dim DataRow As DataRow
        ' Position -1 (no current row) yields a blank row not added to ListData, so callers get
        ' empty values instead of an error.
        If ListBind.Position < 0 Then
            DataRow = ListData.NewRow()
            JS_FixNull(DataRow)
        Else
            DataRow = CType(ListBind.Current, DataRowView).Row
            If DataRow.RowState = DataRowState.Deleted OrElse DataRow.RowState = DataRowState.Detached Then
                ' AcceptChanges commits all pending changes in ListData and removes deleted rows
                ' before the current row is read again.
                ListData.AcceptChanges()
                DataRow = ListPosition()
            End If
        End If
        Return DataRow
    End Function

    Public Sub ListRead()
        ' Commits the pending edit before pulling values back into the bound controls.
        ListBind.EndEdit()
        Dim sp As Binding
        For Each sp In ListBind.CurrencyManager.Bindings
            sp.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim sp As Binding
        For Each sp In ListBind.CurrencyManager.Bindings
            ' Writes control values into the current row; do this before ListSave.
            sp.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        ' Returns 0 rather than failing when ListData is Nothing.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
End Class
