' Loads default shift rows for employees through the shared JS_SVR object into ListData, bound to
' ListBind, and saves the whole table back. Each row sends EmpRowID, ShiftID and IsVip.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class HT_clsShiftDefault
    Public Property MenuID As String
    Public Property ListData As New DataTable

    Public Property ListBind As New BindingSource

    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftDefault_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' Unlike the item price saves, unchanged rows are not flagged Added. Only pending edits are
    ''' ended, so each row keeps its own state.
    ''' </summary>
    Public Function ListSave() As Boolean
        For i As Int32 = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftDefault_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 10, "ShiftID")
            .SqlParaAdd("@IsVip", SqlDbType.Bit, 10, "IsVip")
            Return .TableSave((ListData))
        End With
    End Function
    ''' <summary>
    ''' Rows.Count includes rows marked deleted but not yet accepted.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

End Class
