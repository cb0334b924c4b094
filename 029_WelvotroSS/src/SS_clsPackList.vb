' Fetches tag rows and package rows through stored procedures on the shared JS_SVR helper, and
' keeps the package rows in PackData. PackLoad must run before PackReset, because PackReset walks
' PackData.Rows.
Imports Welvotro.Libs.JS_Common

Public Class SS_clsPackList
    Public Property PackData As DataTable

    Public Function TagsGet() As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMpack_Tags"
            .SqlParaClear()
            Return .ReturnDataTable
        End With
    End Function

    Public Sub PackLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackage_Get"
            .SqlParaClear()
            PackData = .ReturnDataTable()
        End With
    End Sub

    Public Sub PackReset()
        For Each dr As DataRow In PackData.Rows
            dr("PackQty") = 0
            dr("TotalKG") = 0
        Next
        ' Commits the zeroed quantities and weights, so change tracking treats them as the
        ' original values rather than edits.
        PackData.AcceptChanges()
    End Sub
End Class
