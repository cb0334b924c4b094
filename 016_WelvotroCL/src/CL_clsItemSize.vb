' Keeps item size records in a DataTable bound through a BindingSource, with find, save, delete
' and import run as stored procedures on JS_SVR. ListQuery is the single read path. A full load
' replaces ListData and rebinds, while a refresh copies the first returned row onto the current
' row. ListEdit builds that refresh's filter from the current SizeID. Import clears and merges
' into the existing table, so ListBind keeps its data source.
Imports System.Data
Imports System.Windows.Forms

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsItemSize
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    ''' <summary>
    ''' When IsTemp is True, the current row is updated in place from the first returned row,
    ''' matched on SizeID, and ListData and the binding are left alone. A Nothing or empty result
    ''' then changes nothing. When IsTemp is False, the whole table is replaced.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim Tbl As New DataTable
                Tbl = .ReturnDataTable()
                If Tbl IsNot Nothing Then
                    If Tbl.Rows.Count > 0 Then JS_UpdateRow(Tbl.Rows(0), ListPosition(), "SizeID")
                End If
            Else
                ListData = .ReturnDataTable()

                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Sub ListEdit()
        Dim Row As DataRow = ListPosition()
        Dim WhereCmd As String
        ' Single quotes in the key are doubled so the value stays inside the SQL literal. For
        ' example, O'Neil becomes O''Neil, giving WHERE (SizeID='O''Neil').
        WhereCmd = " WHERE (SizeID='" & Replace(Row.Item("SizeID").ToString(), "'", "''") & "')"
        ListQuery(WhereCmd, True)
    End Sub
    ''' <summary>
    ''' Every column starts as an empty string or 0 before the row is appended, made current and
    ''' shown in bound controls.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            .Item("SizeID") = ""
            .Item("SizeName1") = ""
            .Item("SizeName2") = ""
            .Item("Length") = 0
            .Item("Width") = 0
            .Item("Height") = 0
            .Item("Acreage") = 0
            .Item("Perimeter") = 0
            .Item("IsPrint") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    Function ListCopy() As DataRow
        Dim NewRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            ' A copy is always unlocked.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    ''' <summary>
    ''' Removes only the server record for the current SizeID. ListData keeps the row until it is
    ''' reloaded.
    ''' </summary>
    Function ListDel() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Del"
            .SqlParaClear()
            .SqlParaAdd("@SizeID", CurRow.Item("SizeID"))
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Sends the row's values as they stand. Edits still held in controls need ListWrite first.
    ''' </summary>
    Function ListSave() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Save"
            .SqlParaClear()
            .SqlParaAdd("@SizeID", CurRow.Item("SizeID"))
            .SqlParaAdd("@SizeName1", CurRow.Item("SizeName1"))
            .SqlParaAdd("@SizeName2", CurRow.Item("SizeName2"))
            .SqlParaAdd("@Length", CurRow.Item("Length"))
            .SqlParaAdd("@Width", CurRow.Item("Width"))
            .SqlParaAdd("@Height", CurRow.Item("Height"))
            .SqlParaAdd("@Acreage", CurRow.Item("Acreage"))
            .SqlParaAdd("@Perimeter", CurRow.Item("Perimeter"))
            .SqlParaAdd("@IsPrint", CurRow.Item("IsPrint"))
            .SqlParaAdd("@IsLocked", CurRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Looks up the current SizeID only when iSave is 2. Any other value returns False without a
    ''' query.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave = 2 Then
            Dim Tbl As New DataTable
            Dim CurRow As DataRow = ListPosition()
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT SizeID FROM CL_tblItemSize WHERE (SizeID=@SizeID)"
                .SqlParaClear()
                .SqlParaAdd("@SizeID", CurRow.Item("SizeID"))
                Tbl = .ReturnDataTable()
            End With
            If Tbl.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim Tbl As DataTable = .ReturnDataTable()
            If Tbl IsNot Nothing Then
                ' Clearing the rows and merging keeps the same DataTable object bound to ListBind.
                ' A Nothing result leaves the list as it was.
                ListData.Rows.Clear()
                ListData.Merge(Tbl, True)
            End If
        End With
    End Sub
    Sub ListRead()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Tests the BindingSource position instead of the row count, and returns a new detached row
    ''' when no row is current. If the current row is deleted or detached, AcceptChanges runs and
    ''' the lookup repeats.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListBind.Position >= 0 Then
            Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = ListPosition()
            End If
            Return Row
        Else
            Return ListData.NewRow
        End If
    End Function
    ''' <summary>
    ''' Counts the table's own rows, including any marked deleted, and returns 0 when no table is
    ''' set.
    ''' </summary>
    Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
    Sub ListPrint()
        Dim Cfg = New JS_ParaFR With {.ReportID = "CLIZ"}
        MenuFR.ReportShow(Cfg)
    End Sub
End Class
