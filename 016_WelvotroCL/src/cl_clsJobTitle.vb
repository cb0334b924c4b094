' Holds the job title list in a DataTable shown through a BindingSource, and sends single-row
' changes to the database through JS_SVR stored procedures. ListQuery serves two paths. ListLoad
' replaces the whole table, while ListEdit fetches only the current row again and copies it in
' place, which keeps the binding and the position. The other members act on the row that ListBind
' selects, found through ListPosition, and ListImp reloads the table from an import procedure.
Imports Welvotro.FR.MenuFR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class CL_clsJobTitle

    Property iSave() As Byte
    Property ListData() As DataTable = New DataTable
    Property ListBind() As BindingSource = New BindingSource
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            ' With IsTemp the result is not bound; its first row is copied into the current row,
            ' matched on JobTitleID. A null or empty result leaves the row as it was.
            If IsTemp = True Then
                Dim dtTemp As DataTable = New DataTable
                dtTemp = .ReturnDataTable

                If Not dtTemp Is Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    JS_UpdateRow(dtTemp.Rows(0), ListPosition, "JobTitleID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim drW As DataRow = ListPosition()
        ' The ID is written into the clause as a literal with each quote doubled: an ID of A'B
        ' gives WHERE (JobTitleID='A''B').
        Dim _Where As String = " WHERE (JobTitleID='" & Replace(drW("JobTitleID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim drM As DataRow = ListData.NewRow

        With drM '主键列
            .Item("JobTitleID") = ""
            .Item("JobTitleName1") = ""
            .Item("JobTitleName2") = ""
            .Item("IsLocked") = 0
        End With
        ' Adding the row before MoveLast makes the new row current for ListRead.
        ListData.Rows.Add(drM)
        ListBind.MoveLast()
        ListRead()
        Return drM
    End Function

    Public Function ListCopy() As DataRow
        Dim drM As DataRow = JS_CopyRow(ListData, ListBind.Position)

        With drM
            ' A copy always starts unlocked.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return drM
    End Function

    Public Function ListDel() As Boolean
        Dim drW As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Del"
            .SqlParaClear()
            .SqlParaAdd("@JobTitleID", drW("JobTitleID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim drW As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Save" '保存 存储过程
            .SqlParaClear()

            .SqlParaAdd("@JobTitleID", drW("JobTitleID"))
            .SqlParaAdd("@JobTitleName1", drW("JobTitleName1"))
            .SqlParaAdd("@JobTitleName2", drW("JobTitleName2"))
            .SqlParaAdd("@IsLocked", drW("IsLocked"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Imp"
            .SqlParaClear()

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim dtList As DataTable = .ReturnDataTable
            ' A null result leaves the list untouched. Otherwise the rows are cleared in place,
            ' without being tracked as deletions, and the import rows are merged in, so ListBind
            ' keeps pointing at the same table.
            If Not dtList Is Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(dtList, True)
            End If
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Only an iSave of 2 runs the key check; any other value returns False.
        If iSave <> 2 Then Return False

        Dim drW As DataRow = ListPosition()

        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT JobTitleID FROM CL_tblJobTitle WHERE (JobTitleID=@JobTitleID)"
            .SqlParaClear()

            .SqlParaAdd("@JobTitleID", drW("JobTitleID"))
            dtExists = .ReturnDataTable
        End With

        If dtExists.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        ' EndEdit first ends the pending row edit, and then each binding pushes its control value
        ' into the row.
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    Function ListPosition() As DataRow
        ' An empty table yields an unattached new row, so callers read default values.
        If (ListData.Rows.Count <= 0) Then
            Return ListData.NewRow
        End If
        Dim drW As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges drops a deleted current row before the retry, and it also commits every
        ' other pending change in ListData.
        If drW.RowState = DataRowState.Deleted OrElse drW.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drW = ListPosition()
        End If
        Return drW
    End Function

    Public Function ListCount() As Integer
        ' Counts the rows the binding source exposes, which leaves out rows marked Deleted, so it
        ' can differ from ListData.Rows.Count.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim Para As JS_ParaFR = New JS_ParaFR
        Para.ReportID = "CLHJ"
        ReportShow(Para)
    End Sub

End Class
