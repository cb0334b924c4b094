' Holds the error-level list for a screen and moves it between a bound DataTable and the database
' through JS_SVR stored procedures. ListLoad and ListImp replace ListData and rebind ListBind to
' it. ListAdd and ListCopy append a row and move the binding onto it. ListPosition resolves the
' current row, and ListSave, ListDel and ListExists act on that row. iSave is passed to the save
' procedure and gates ListExists, while MenuID goes with the save, delete and print calls.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports Welvotro.FR

Public Class QC_clsErrorLevel
    Public Property MenuID As String
    Public Property iSave As Byte
    ''' <summary>
    ''' ListLoad and ListImp assign a new table here rather than refilling this one, so each resets
    ''' ListBind.DataSource afterwards.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorLevel_Find"
            .SqlParaClear()
            ' The whole filter travels as one string parameter to the find procedure.
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub

    Public Function ListAdd() As DataRow
        Dim Row As DataRow = ListData.NewRow
        With Row
            ' Key and names start as empty strings and IsLocked as 0, not DBNull.
            .Item("ErrorLevelID") = ""
            .Item("ErrorLevelName1") = ""
            .Item("ErrorLevelName2") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(Row)

        ' MoveLast positions the binding on the appended row, and ListRead then refreshes the
        ' bound controls from it.
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    Public Function ListCopy() As DataRow
        ' JS_CopyRow duplicates the current row into ListData; the copy is unlocked whatever the
        ' source's IsLocked was.
        Dim Row As DataRow = JS_CopyRow(ListData, ListPosition)
        With Row
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    Public Function ListPosition() As DataRow
        ' With nothing bound, returns a new row that was never added to ListData, so save, delete
        ' and exists checks see its default values.
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        End If

        Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
        With Row
            ' A deleted or detached current row is cleared by AcceptChanges, which also commits
            ' every pending change in ListData; the recursive call then reads the new current row.
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            End If
        End With

        Return Row
    End Function

    Public Sub ListRead()
        ' Commits the pending edit, then reloads every bound control from the data source;
        ' ListWrite does the reverse and pushes control values into the source.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorLevel_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ErrorLevelID", Row.Item("ErrorLevelID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorLevel_Save"
            .SqlParaClear()
            .SqlParaAdd("@ErrorLevelID", Row.Item("ErrorLevelID"))
            .SqlParaAdd("@ErrorLevelName1", Row.Item("ErrorLevelName1"))
            .SqlParaAdd("@ErrorLevelName2", Row.Item("ErrorLevelName2"))
            .SqlParaAdd("@IsLocked", Row.Item("IsLocked"))

            ' The logged-in user and the iSave mode are sent along with the row's own fields.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        ' Example: with iSave = 1 this returns False without any query; only iSave = 2 checks
        ' whether the ID is already stored.
        If iSave <> 2 Then
            Return False
        End If

        Dim Row As DataRow = ListPosition()

        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The ID is passed as a parameter rather than joined into the SQL text.
            .SqlText = "SELECT ErrorLevelID FROM QC_tblErrorLevel WHERE (ErrorLevelID=@ErrorLevelID)"
            .SqlParaClear()
            .SqlParaAdd("@ErrorLevelID", Row.Item("ErrorLevelID"))
            Data = .ReturnDataTable()
        End With

        If Data.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorLevel_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The import procedure returns the resulting list, which replaces ListData just as
            ' ListLoad does.
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub

    Public Function ListCount() As Integer
        ' Guards against ListData having been set to Nothing from outside.
        If ListData Is Nothing Then
            Return 0
        End If
        Return ListData.Rows.Count
    End Function

    Public Sub ListPrint()
        ' MenuID doubles as the report ID.
        Dim Para As New JS_ParaFR With {.ReportID = MenuID}
        MenuFR.ReportShow(Para)
    End Sub
End Class
