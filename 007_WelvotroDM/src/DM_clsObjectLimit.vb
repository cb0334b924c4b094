' Holds object limit rows in a DataTable bound through a BindingSource, loaded by stored
' procedures and saved back in one batch. ListFind and ListImp each replace ListData and rebind
' ListBind. ListSave commits pending row edits before calling TableSave.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class DM_clsObjectLimit
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Public Sub ListFind(ByVal where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spObjectLimit_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' ListData becomes a new table on each call, so ListBind is rebound; controls bound to
            ' ListBind follow, but references to the old table do not.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spObjectLimit_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListSave() As Boolean
        ' Any edit still in progress on a row is committed so it is included; deleted rows are
        ' skipped.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spObjectLimit_Save"
            .SqlParaClear()
            ' Each parameter ends with a ListData column name rather than a value.
            .SqlParaAdd("@ObjectID", SqlDbType.NVarChar, 20, "ObjectID")
            .SqlParaAdd("@PaymentID", SqlDbType.NVarChar, 10, "PaymentID")
            .SqlParaAdd("@DebtLimitAR", SqlDbType.Decimal, 18, "DebtLimitAR")
            .SqlParaAdd("@DebtLimitAP", SqlDbType.Decimal, 18, "DebtLimitAP")
            Return .TableSave(ListData)
        End With
    End Function

    Public Function ListCount() As Integer
        ' Returns 0 when ListData is Nothing.
        If ListData Is Nothing Then Return 0 Else Return ListData.Rows.Count
    End Function

    Public Sub ListPrint()
        ' The report is shown by its ID alone, without passing ListData.
        Dim vParaFR As New JS_ParaFR With {.ReportID = "DML"}
        FR_MenuFR.ReportShow(vParaFR)
    End Sub
End Class
