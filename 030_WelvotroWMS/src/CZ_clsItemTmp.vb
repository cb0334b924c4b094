' Keeps a working list of item rows tied to one SessionID in CZ_tblItemTmp, so SessionID must be
' set before any call. ListItem starts with no columns: ListAdd and ListDel load the session's
' rows on first use, ListSave replaces the stored rows with the local ones, and ListDel clears
' both.
Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' Danh sách nguyên vật liệu Tạm thời
''' </summary>
Public Class CZ_clsItemTmp
#Region "****** Property ******"
    Public Property SessionID As String
    Public Property ListItem As New DataTable
#End Region

#Region "****** Procedure ******"

    Private Sub ListGet()
        '1. KHỞI TẠO ĐIỀU KIỆN
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CZ_tblItemTmp WHERE (SessionID=@SessionID)"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ListItem = .ReturnDataTable()
        End With
    End Sub

    Public Function ListAdd() As DataRow
        ' A new DataTable has no columns, so the first call loads the session's stored rows, which
        ' gives NewRow its schema and keeps any existing rows.
        If ListItem.Columns.Count = 0 Then ListGet()
        Dim nRow = ListItem.NewRow()
        With nRow
            .Item("SessionID") = SessionID
            .Item("MRowID") = ""
            .Item("WRowID") = ""
            .Item("ItemID") = ""
            .Item("SeriID") = ""
            .Item("ItemQty") = 0
        End With
        ListItem.Rows.Add(nRow)

        ' This marks the new row Unchanged, and ListSave turns Unchanged rows back into Added, so
        ' the row is still saved.
        ListItem.AcceptChanges()

        Return nRow
    End Function
    Public Function ListSave() As Boolean
        ListItem.AcceptChanges()

        For iRow As Integer = 0 To ListItem.Rows.Count - 1
            If ListItem.Rows(iRow).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded works only on Unchanged rows. Marking them Added makes TableSave send each
            ' remaining row to the insert procedure.
            If ListItem.Rows(iRow).RowState = DataRowState.Unchanged Then
                ListItem.Rows(iRow).SetAdded()
            End If
            ListItem.Rows(iRow).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Saving deletes the session's stored rows and then inserts the local ones; if the
            ' delete fails, nothing is inserted.
            .SqlText = "DELETE CZ_tblItemTmp WHERE (SessionID=@SessionID)"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            If Not .ExecNonQuery Then Return False
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spItemTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the ListItem column that supplies each row's value, while
            ' SessionID is one fixed value for every row.
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 15, "MRowID")
            .SqlParaAdd("@WRowID", SqlDbType.VarChar, 15, "WRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@SeriID", SqlDbType.VarChar, 20, "SeriID")
            .SqlParaAdd("@ItemQty", SqlDbType.Decimal, 18, "ItemQty")
            Return .TableSave(ListItem)
        End With
    End Function
    Public Function ListDel() As Boolean
        If ListItem.Columns.Count = 0 Then ListGet()
        ListItem.Rows.Clear()
        ListItem.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "DELETE CZ_tblItemTmp WHERE (SessionID=@SessionID)"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonQuery
        End With
    End Function

#End Region
End Class
