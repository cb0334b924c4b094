' Manages the error list for a screen, where each row carries its own ID, two names, a group ID, a
' level ID and a lock flag. All data passes through JS_SVR stored procedures. ListLoad and ListImp
' swap in a new DataTable and point ListBind at it. ListAdd and ListCopy append a row and move the
' binding to it. ListPosition picks the current row, which ListSave, ListDel and ListExists then
' use. iSave selects the save mode and enables the existence check, and MenuID accompanies save,
' delete and print.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports Welvotro.FR

Public Class QC_clsErrorList
    Public Property MenuID As String
    Public Property iSave As Byte
    ''' <summary>
    ''' Replaced wholesale by ListLoad and ListImp, each of which rebinds ListBind to the new table.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorList_Find"
            .SqlParaClear()
            ' The caller's filter string is handed to the find procedure unchanged.
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub

    Public Function ListAdd() As DataRow
        Dim Row As DataRow = ListData.NewRow
        With Row
            ' Text fields, including the group and level IDs, start empty and IsLocked starts at
            ' 0, so none of them is DBNull.
            .Item("ErrorID") = ""
            .Item("ErrorName1") = ""
            .Item("ErrorName2") = ""
            .Item("ErrorGrpID") = ""
            .Item("ErrorLevelID") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(Row)

        ' Moves the current position to the last row, where Rows.Add placed the new one, and
        ' refreshes the bound controls.
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    Public Function ListCopy() As DataRow
        ' The copy made from the current row is always saved as unlocked.
        Dim Row As DataRow = JS_CopyRow(ListData, ListPosition)
        With Row
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    Public Function ListPosition() As DataRow
        ' If the binding is empty, returns a detached new row, so later calls read blank defaults
        ' instead of failing.
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        End If

        Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
        With Row
            ' A current row already deleted or detached is discarded through AcceptChanges, which
            ' commits all pending changes in the table, before ListPosition looks again.
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            End If
        End With

        Return Row
    End Function

    Public Sub ListRead()
        ' EndEdit first closes any open row edit; each binding then reloads its control, the
        ' opposite direction to ListWrite.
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
            .SqlText = "QC_spErrorList_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            ' Only the row's ErrorID identifies what is deleted.
            .SqlParaAdd("@ErrorID", Row.Item("ErrorID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ErrorID", Row.Item("ErrorID"))
            .SqlParaAdd("@ErrorName1", Row.Item("ErrorName1"))
            .SqlParaAdd("@ErrorName2", Row.Item("ErrorName2"))
            .SqlParaAdd("@ErrorGrpID", Row.Item("ErrorGrpID"))
            .SqlParaAdd("@ErrorLevelID", Row.Item("ErrorLevelID"))
            .SqlParaAdd("@IsLocked", Row.Item("IsLocked"))

            ' Besides the row fields, the save carries the login ID, the save mode and the menu.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        ' Any iSave other than 2 returns False immediately; with 2 the database is checked for the
        ' current ErrorID.
        If iSave <> 2 Then
            Return False
        End If

        Dim Row As DataRow = ListPosition()

        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' A parameterized lookup on ErrorID; any returned row means the ID exists.
            .SqlText = "SELECT ErrorID FROM QC_tblErrorList WHERE (ErrorID=@ErrorID)"
            .SqlParaClear()
            .SqlParaAdd("@ErrorID", Row.Item("ErrorID"))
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
            .SqlText = "QC_spErrorList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The rows returned by the import procedure become the new ListData.
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub

    Public Function ListCount() As Integer
        ' Reports 0 rather than failing when ListData has been set to Nothing.
        If ListData Is Nothing Then
            Return 0
        End If
        Return ListData.Rows.Count
    End Function

    Public Sub ListPrint()
        ' The report shown is the one whose ID matches MenuID.
        Dim Para As New JS_ParaFR With {.ReportID = MenuID}
        MenuFR.ReportShow(Para)
    End Sub
End Class
