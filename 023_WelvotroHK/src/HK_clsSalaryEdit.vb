' Loads salary rows filtered by Date2 and a Where clause, runs a server-side import, and saves
' edited SalaryBonus and AdvanceBonus values per RowID through JS_SVR.
Imports Welvotro.Libs

Public Class HK_clsSalaryEdit
    Public Property MenuID As String
    Public Property Date2 As Date
    Public Property Where As String
    Public Property ListData As DataTable
    Public Sub New()
        ListData = New DataTable
    End Sub
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spSalaryEdit_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@Where", Where)
            ListData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Only runs the import on the server and returns its result; ListData is not reloaded here.
    ''' </summary>
    Public Function ListExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spSalaryEdit_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' EndEdit commits pending grid edits. Rows keep their own RowState, unlike the detail saves in
    ''' HK_clsGoal, which mark unchanged rows as added.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim i As Integer
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spSalaryEdit_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@SalaryBonus", SqlDbType.Decimal, 18, "SalaryBonus")
            .SqlParaAdd("@AdvanceBonus", SqlDbType.Decimal, 18, "AdvanceBonus")
            Return .TableSave(ListData)
        End With
    End Function
End Class
