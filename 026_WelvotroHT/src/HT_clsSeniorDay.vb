' Edits a per-job-title table of Month1, Month2 and DayOff rows. ListLoad fills the job-title list
' behind a BindingSource, and ListPosition gives the selected title. DetailLoad or DefaultLoad
' replaces DetailData for a title, and DetailNew appends rows to it. DetailSave writes the whole
' table, and DetailDel clears the stored rows for a title. One of the detail loads must run first,
' because DetailNew and DetailSave use DetailData's columns by name.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HT_clsSeniorDay
    Public Property ListData As DataTable
    Public Property DetailData As DataTable
    Public Property ListBind As BindingSource
    Public Sub New()
        ListData = New DataTable
        DetailData = New DataTable
        ListBind = New BindingSource
    End Sub
    Public Sub ListLoad()
        ' This clause is passed as text to CL_spJobTitle_Find, keeping titles with IsLocked 0 and
        ' leaving out the title ZZZ.
        Dim _Where As String = "WHERE ((IsLocked=0) AND (JobTitleID<>'ZZZ'))"
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
            With Row
                If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                    ListData.AcceptChanges()
                    Return ListPosition()
                Else
                    Return Row
                End If
            End With
        Else
            Return ListData.NewRow
        End If

    End Function
    Public Sub DetailLoad(ByVal _JobTitleID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorDay_Get"
            .SqlParaClear()
            .SqlParaAdd("@JobTitleID", _JobTitleID)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Fills DetailData from the ZZZ procedure for the given title, replacing anything DetailLoad
    ''' put there.
    ''' </summary>
    Public Sub DefaultLoad(ByVal _JobTitleID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorDay_ZZZ"
            .SqlParaClear()
            .SqlParaAdd("@JobTitleID", _JobTitleID)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    Public Function DetailSave(ByVal _JobTitleID As String) As Boolean
        ' Unchanged rows are marked Added, so every row that is not deleted carries a pending
        ' change when it reaches TableSave; three untouched rows from DefaultLoad would all be
        ' sent.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            With DetailData.Rows(i)
                ' Deleted rows keep their Deleted state and are skipped.
                If .RowState = DataRowState.Deleted Then
                    Continue For
                ElseIf .RowState = DataRowState.Unchanged Then
                    .SetAdded()
                End If
                .EndEdit()
            End With
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorDay_Save"
            .SqlParaClear()
            ' JobTitleID is one fixed value for every row. Month1, Month2 and DayOff are named by
            ' source column, so each row supplies its own values.
            .SqlParaAdd("@JobTitleID", _JobTitleID)
            .SqlParaAdd("@Month1", SqlDbType.Decimal, 18, "Month1")
            .SqlParaAdd("@Month2", SqlDbType.Decimal, 18, "Month2")
            .SqlParaAdd("@DayOff", SqlDbType.Decimal, 18, "DayOff")
            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        Dim NewRow = DetailData.NewRow
        With NewRow
            ' JobTitleID starts empty because DetailSave sends the title as a separate parameter
            ' instead of reading this column.
            .Item("JobTitleID") = ""
            .Item("Month1") = 0
            .Item("Month2") = 0
            .Item("DayOff") = 0
        End With
        DetailData.Rows.Add(NewRow)
        Return NewRow
    End Function

    ''' <summary>
    ''' Deletes through the procedure keyed only by job title, and DetailData is left unchanged
    ''' here.
    ''' </summary>
    Public Function DetailDel(ByVal _JobTitleID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorDay_Del"
            .SqlParaClear()
            .SqlParaAdd("@JobTitleID", _JobTitleID)
            Return .ExecNonTrans
        End With
    End Function
End Class
