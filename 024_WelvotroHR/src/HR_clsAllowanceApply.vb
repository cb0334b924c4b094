' Loads, edits and saves the apply records of one allowance, and the detail rows under the
' selected apply record, through stored procedures called on JS_SVR. AllowanceID must be set
' before any call, since every procedure receives it. ListLoad fills ListData and ListBind.
' ListPosition then picks the current list row, whose ApplyID keys DetailLoad, DetailDel, ListSave
' and DetailSave. DetailAdd changes DetailData in memory only, and nothing reaches the server
' until DetailSave sends the whole detail table.
Imports DevExpress.Export.Xl
Imports DevExpress.Data
Imports Welvotro.Libs

Public Class HR_clsAllowanceApply
    Public Property AllowanceID As String
    Public Property IsRange As Boolean

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Property DetailData As New DataTable
    Public Property DetailBind As New BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource

        DetailData = New DataTable
        DetailBind = New BindingSource
    End Sub

    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceApply_List"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            ' The table from the server replaces ListData, so ListBind must be pointed at the new
            ' instance below.
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub

    Function ListSave() As Boolean
        ' When the list has no current position this is a blank row that is not in ListData, so
        ' its ApplyID is whatever NewRow and JS_FixNull leave.
        Dim oRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceApply_Save2"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            .SqlParaAdd("@ApplyID", oRow("ApplyID"))

            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Returns the row under ListBind's current position, or a fresh row built from ListData's
    ''' schema when the position is below zero, for example on an empty list.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim oRow As DataRow
        If ListBind.Position < 0 Then
            oRow = ListData.NewRow
            JS_FixNull(oRow)
        Else
            oRow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges removes deleted rows from ListData, and the lookup is then retried
            ' against the updated table.
            If oRow.RowState = DataRowState.Deleted OrElse oRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                oRow = ListPosition()
            End If
        End If

        Return oRow
    End Function


    Sub DetailLoad()
        Dim oRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceApply_Detail"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            .SqlParaAdd("@ApplyID", oRow("ApplyID"))
            DetailData = .ReturnDataTable
        End With

        DetailBind.DataSource = DetailData
        ' Sets a flag on the current list row from the detail count: 3 detail rows give True, 0
        ' give False. This edits ListData's row locally.
        oRow("Selected") = DetailData.Rows.Count > 0

    End Sub


    Function DetailAdd() As Datarow
        Dim oRow As Datarow

        oRow = DetailData.NewRow
        JS_FixNull(oRow)

        DetailData.Rows.Add(oRow)
        ' Commits the whole of DetailData, not just the new row. Rows deleted earlier are removed
        ' from the table, so they never reach DetailSave as deletions.
        DetailData.AcceptChanges()

        ' The new row becomes current, provided DetailBind shows DetailData in its own order.
        DetailBind.MoveLast()

        Return oRow
    End Function


    ''' <summary>
    ''' Calls the delete procedure for the current list row's ApplyID. It does not change
    ''' DetailData.
    ''' </summary>
    Function DetailDel() As Boolean
        Dim oRow As DataRow

        oRow = ListPosition()


        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceApply_Del"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            .SqlParaAdd("@ApplyID", oRow("ApplyID"))
            Return .ExecNonTrans
        End With

    End Function

    Function DetailSave() As Boolean
        Dim oRow As DataRow
        oRow = ListPosition()

        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceApply_Save1"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)
            .SqlParaAdd("@ApplyID", oRow("ApplyID"))
            .SqlParaAdd("@IsRange", IsRange)
            ' These overloads take a type, size and column name instead of a value, so they are
            ' filled from DetailData's columns for each row that TableSave sends.
            .SqlParaAdd("@RefID", SqlDbType.VarChar, 20, "RefID")
            .SqlParaAdd("@Date1", SqlDbType.DateTime, 20, "Date1")
            .SqlParaAdd("@Date2", SqlDbType.DateTime, 20, "Date2")
            .SqlParaAdd("@Amount", SqlDbType.Decimal, 20, "Amount")

            Return .TableSave(DetailData)
        End With

    End Function

End Class
