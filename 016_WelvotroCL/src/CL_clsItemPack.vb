' Keeps item pack records in a DataTable bound through a BindingSource, and runs their find, save,
' delete and import through stored procedures on the shared JS_SVR object. ListLoad and ListImp
' each replace ListData and rebind ListBind, so the other methods work only after one of them has
' filled the table. ListAdd and ListCopy make the new row current and refresh bound controls.
' ListSave, ListDel and ListExists act on the row that ListPosition returns.
Imports System.Data
Imports System.Windows.Forms

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsItemPack
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    ''' <summary>
    ''' Each call replaces ListData with a fresh table, so rows added but not saved are dropped.
    ''' _Where goes to the procedure as a parameter value.
    ''' </summary>
    Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPack_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()

            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Every column starts as an empty string or 0, so ListSave never sends DBNull for a field the
    ''' user left untouched. The row is then appended, made current by MoveLast and pushed to bound
    ''' controls by ListRead.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            .Item("PackID") = ""
            .Item("PackName1") = ""
            .Item("PackName2") = ""
            .Item("iPack") = 0
            .Item("Pack1Text") = ""
            .Item("Pack1L") = 0
            .Item("Pack1W") = 0
            .Item("Pack1H") = 0
            .Item("Pack1V") = 0
            .Item("Pack2Text") = ""
            .Item("Pack2L") = 0
            .Item("Pack2W") = 0
            .Item("Pack2H") = 0
            .Item("Pack2V") = 0
            .Item("Pack3Text") = ""
            .Item("Pack3L") = 0
            .Item("Pack3W") = 0
            .Item("Pack3H") = 0
            .Item("Pack3V") = 0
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
            ' A copy is always unlocked, whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    ''' <summary>
    ''' Deletes only the server record for the current PackID. The local row stays in ListData until
    ''' the next load.
    ''' </summary>
    Function ListDel() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPack_Del"
            .SqlParaClear()
            .SqlParaAdd("@PackID", CurRow.Item("PackID"))
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Sends the row's stored values with the logged-in user's ID. Edits still held in controls
    ''' reach the row only if ListWrite runs first.
    ''' </summary>
    Function ListSave() As Boolean
        Dim CurRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPack_Save"
            .SqlParaClear()
            .SqlParaAdd("@PackID", CurRow.Item("PackID"))
            .SqlParaAdd("@PackName1", CurRow.Item("PackName1"))
            .SqlParaAdd("@PackName2", CurRow.Item("PackName2"))
            .SqlParaAdd("@iPack", CurRow.Item("iPack"))
            .SqlParaAdd("@Pack1Text", CurRow.Item("Pack1Text"))
            .SqlParaAdd("@Pack1L", CurRow.Item("Pack1L"))
            .SqlParaAdd("@Pack1W", CurRow.Item("Pack1W"))
            .SqlParaAdd("@Pack1H", CurRow.Item("Pack1H"))
            .SqlParaAdd("@Pack1V", CurRow.Item("Pack1V"))
            .SqlParaAdd("@Pack2Text", CurRow.Item("Pack2Text"))
            .SqlParaAdd("@Pack2L", CurRow.Item("Pack2L"))
            .SqlParaAdd("@Pack2W", CurRow.Item("Pack2W"))
            .SqlParaAdd("@Pack2H", CurRow.Item("Pack2H"))
            .SqlParaAdd("@Pack2V", CurRow.Item("Pack2V"))
            .SqlParaAdd("@Pack3Text", CurRow.Item("Pack3Text"))
            .SqlParaAdd("@Pack3L", CurRow.Item("Pack3L"))
            .SqlParaAdd("@Pack3W", CurRow.Item("Pack3W"))
            .SqlParaAdd("@Pack3H", CurRow.Item("Pack3H"))
            .SqlParaAdd("@Pack3V", CurRow.Item("Pack3V"))
            .SqlParaAdd("@IsLocked", CurRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Queries only when iSave is 2; any other value returns False with no round trip. For example,
    ''' iSave = 2 with a PackID already in the table gives True.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave = 2 Then
            Dim CurRow As DataRow = ListPosition()
            Dim Tbl As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT PackID FROM CL_tblItemPack WHERE (PackID=@PackID)"
                .SqlParaClear()
                .SqlParaAdd("@PackID", CurRow.Item("PackID"))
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
            .SqlText = "CL_spItemPack_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' EndEdit commits any pending edit first. Then each binding pulls the current row's value into
    ''' its control.
    ''' </summary>
    Sub ListRead()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of ListRead: each binding pushes its control's value into the current row.
    ''' </summary>
    Sub ListWrite()
        ListBind.EndEdit()
        For Each TmpField As Binding In ListBind.CurrencyManager.Bindings
            TmpField.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' An empty table yields a new detached row holding column defaults. If the current row is
    ''' deleted or detached, AcceptChanges drops deleted rows and the lookup runs again.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListData.Rows.Count > 0 Then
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
    ''' Counts through the BindingSource, whose view leaves out rows marked deleted.
    ''' </summary>
    Function ListCount() As Integer
        Return ListBind.Count
    End Function
    Sub ListPrint()
        Dim Cfg = New JS_ParaFR With {.ReportID = "CLIP"}
        MenuFR.ReportShow(Cfg)
    End Sub
End Class
