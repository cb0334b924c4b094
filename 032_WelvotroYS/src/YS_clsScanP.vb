' Keeps a bound list of scan records and saves new ones through stored procedures. ListLoad
' replaces ListData with the YS_spScan_Find result, and ListBind exposes it to controls. ListSave
' sends the public properties to YS_spScanP_Save and returns the resulting row. ListAdd then
' merges a row fetched by RowID into the loaded list. ListDel and ListPosition both act on the row
' under ListBind's cursor.
Imports System.Windows.Forms
Imports Welvotro.Libs

Public Class YS_clsScanP
    Public Property MenuID As String = ""
    Public Property StoreID1 As String = ""
    Public Property StoreID2 As String = ""

    Public Property PackingID As String = ""
    Public Property PackID As String = ""
    Public Property EntryID As String = ""
    Public Property PONo As String = ""
    Public Property Remark As String = ""

    Public Property iTrans As Byte = 0 ' 1->影響Qty to qtyMox, 2->影響qty to qtyMin

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Replaces ListData with a new table and rebinds ListBind, which drops earlier rows and the
    ''' cursor position; where is sent as raw filter text.
    ''' </summary>
    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub ListAdd(rowid As String)
        ' Single quotes are doubled so the id stays inside the quoted literal: rowid O'1 gives
        ' S.RowID='O''1'.
        Dim where As String = " WHERE (S.RowID='" & Replace(rowid, "'", "''") & "')"
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim tbl As DataTable = .ReturnDataTable
            ' preserveChanges True keeps pending edits in ListData, and MissingSchemaAction.Ignore
            ' skips result columns that ListData lacks instead of adding them.
            ListData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ListBind.MoveLast()
        End With
    End Sub

    ''' <summary>
    ''' Returns the first result row, or Nothing when no row comes back or when both RowID and
    ''' PackID are empty strings. For example, RowID "" with PackID "P1" still returns the row.
    ''' ListData is not touched.
    ''' </summary>
    Public Function ListSave() As DataRow
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanP_Save"
            .SqlParaClear()
            .SqlParaAdd("@PackingID", PackingID)
            .SqlParaAdd("@PackID", PackID)
            .SqlParaAdd("@StoreID1", StoreID1)
            .SqlParaAdd("@StoreID2", StoreID2)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@PONo", PONo)
            .SqlParaAdd("@Remark", Remark)
            .SqlParaAdd("@iTrans", iTrans)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Dim tbl As DataTable = .ReturnDataTable
            If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                Dim row As DataRow = tbl.Rows(0)
                ' Equals on the boxed value is true only for an actual empty string, so a DBNull
                ' column counts as non-empty.
                If row("RowID").Equals("") AndAlso row("PackID").Equals("") Then
                    Return Nothing
                Else
                    Return row
                End If
            End If

        End With
        Return Nothing
    End Function
    Public Function ListDel() As Boolean
        ' Deletes on the server by the current row's RowID and leaves ListData as it is.
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScan_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow()
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached row can't serve as current, so AcceptChanges commits pending
            ' deletions and the lookup repeats on whatever row the cursor then falls on.
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0

        Return ListBind.Count
    End Function
End Class
