' Manages a list of stage records for a data-bound form, exchanging rows with the database through
' stored procedures run on the shared JS_SVR command object. ListLoad fills ListData and binds it
' to ListBind. ListPosition then resolves the current row, which editing, saving, deleting and the
' existence check all read. Every database call resets the command type, text and parameters on
' JS_SVR before executing, so calls on it cannot overlap.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class CL_clsPMStage
    ''' <summary>
    ''' Mode flag set by callers; ListExists only queries the database when it equals 2 and
    ''' otherwise returns False.
    ''' </summary>
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With IsTemp False the result replaces ListData and is rebound, so a reference to the
    ''' previous table stops tracking the binding. With IsTemp True only the first returned row goes
    ''' to JS_Data.JS_UpdateRow, and an empty result changes nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMStage_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then '暂存查找
                Dim TempData As New DataTable
                TempData = .ReturnDataTable
                If Not TempData Is Nothing AndAlso TempData.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(TempData.Rows(0), ListPosition, "StageID") '更新数据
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
        Dim Current As DataRow = ListPosition()
        ' Concatenating an empty string turns a DBNull ID into text, and doubling single quotes
        ' keeps the literal intact: an ID of O'K becomes WHERE (StageID='O''K').
        Dim Where As String = " WHERE (StageID='" & (Current.Item("StageID") & "").Replace("'", "''") & "')"
        ListQuery(Where, True)
    End Sub

    Public Function ListAdd() As DataRow
        ' All columns get values before the row is added, so neither bound controls nor ListSave
        ' meet DBNull; MoveLast then makes the row current for ListRead.
        Dim R As DataRow = ListData.NewRow()
        With R
            .Item("StageID") = ""
            .Item("StageName1") = ""
            .Item("StageName2") = ""
            .Item("iStage") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(R)
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListCopy() As DataRow
        Dim R As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With R
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListDel() As Boolean
        ' Removes the record on the server only; the row stays in ListData until the table is
        ' reloaded or changed separately.
        Dim Current As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMStage_Del"
            .SqlParaClear()
            .SqlParaAdd("@StageID", Current.Item("StageID"))
            Return .ExecNonQuery()
        End With
    End Function

    Public Function ListSave() As Boolean
        ' Values come from the row, not the controls, so pending control edits need ListWrite
        ' first; an empty table makes ListPosition supply a detached blank row.
        Dim Current As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMStage_Save"
            .SqlParaClear()
            .SqlParaAdd("@StageID", Current.Item("StageID"))
            .SqlParaAdd("@StageName1", Current.Item("StageName1"))
            .SqlParaAdd("@StageName2", Current.Item("StageName2"))
            .SqlParaAdd("@iStage", Current.Item("iStage"))
            .SqlParaAdd("@IsLocked", Current.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function ListExists() As Boolean
        If Not Me.iSave = 2 Then Return False
        Dim Current As DataRow = ListPosition()
        Dim TempData As New DataTable
        With JS_SVR
            ' A parameterized text query; the result is True when the current StageID already has
            ' a stored row.
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT StageID FROM CL_tblPMStage WHERE (StageID=@StageID)"
            .SqlParaClear()
            .SqlParaAdd("@StageID", Current.Item("StageID"))
            TempData = .ReturnDataTable()
        End With
        If TempData.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMStage_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces ListData outright and is rebound, so unsaved local rows
            ' are dropped.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each B As Binding In ListBind.CurrencyManager.Bindings
            B.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each B As Binding In ListBind.CurrencyManager.Bindings
            B.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' An empty table yields a new detached row instead of failing. A Deleted or Detached
        ' current row triggers AcceptChanges, which drops Deleted rows, and the lookup repeats on
        ' whichever item becomes current.
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        Else
            Dim R As DataRow = CType(ListBind.Current, DataRowView).Row
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return R
            End If
        End If
    End Function

    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim ParaFR As New JS_ParaFR
        ParaFR.ReportID = "CLXMS"
        MenuFR.ReportShow(ParaFR)
    End Sub
End Class
