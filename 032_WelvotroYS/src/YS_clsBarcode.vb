' Keeps a list of barcode rows (barcode, item, color, size, lock flag) in a DataTable shown
' through a BindingSource, and moves those rows to and from the database through the shared JS_SVR
' command object. ListLoad replaces the whole table, while ListEdit re-queries only the current
' row. ListAdd and ListCopy append rows locally, and ListSave and ListDel send the row from
' ListPosition to stored procedures. ListSave reads the row itself, so values still held in bound
' controls reach it only after ListWrite. iSave is sent to the save procedure and also decides
' whether ListExists queries at all.
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class YS_clsBarcode
    Public Property iSave As Byte

    Public Property SessionID As String
    Public Property MenuID As String
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()

    ''' <summary>
    ''' With IsTemp True, only the first returned row is passed to JS_UpdateRow with the current row
    ''' and the key column, so the list and its binding stay in place. With IsTemp False, ListData
    ''' is replaced by a new table and rebound, so any reference held to the old table no longer
    ''' reflects the grid.
    ''' </summary>
    Private Sub ListQuery(ByVal [where] As String, ByVal IsTemp As Boolean)
        With (JS_SVR)
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spBarcode_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", [where])
            If IsTemp Then
                Dim data As DataTable = .ReturnDataTable()
                ' A null or empty result leaves the current row as it was.
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    JS_UpdateRow(data.Rows(0), ListPosition(), "Barcode")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal [where] As String)
        ListQuery([where], False)
    End Sub

    Public Sub ListEdit()
        Dim NewRow As DataRow = ListPosition()
        ' Single quotes are doubled because the barcode is spliced into filter text for @Where,
        ' not sent as a parameter; O'K becomes 'O''K'.
        Dim [where] As String = " WHERE (B.Barcode='" & Replace(NewRow("Barcode").ToString(), "'", "''") & "')"
        ListQuery([where], True)
    End Sub

    Public Function ListAdd() As DataRow
        ' Rows.Add appends at the end, so MoveLast makes the new row current, and ListRead then
        ' shows its values in the bound controls.
        Dim NewRow As DataRow = ListData.NewRow()
        JS_FixNull(NewRow)
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListCopy() As DataRow
        ' The barcode is cleared on the copy, so ListExists checks it by item, color and size
        ' rather than by barcode.
        Dim NewRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            .Item("Barcode") = ""
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListDel() As Boolean
        Dim drow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spBarcode_Del"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", drow("Barcode"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' Only the database row is targeted; the local row stays in ListData until the list is
            ' reloaded or changed elsewhere.
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim drow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spBarcode_Save"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", drow("Barcode"))
            .SqlParaAdd("@ItemID", drow("ItemID"))
            .SqlParaAdd("@ColorID", drow("ColorID"))
            .SqlParaAdd("@SizeID", drow("SizeID"))
            .SqlParaAdd("@IsLocked", drow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListExists() As Boolean
        ' When iSave is not 2, the method returns False without querying.
        If iSave = 2 Then
            Dim data As DataTable = New DataTable()
            Dim drow As DataRow = ListPosition()
            ' With an empty barcode, the lookup looks for any barcode already held by the same
            ' item, color and size. A DBNull barcode is not equal to "", so it takes the barcode
            ' branch.
            If drow("Barcode").Equals("") Then
                With (JS_SVR)
                    .SqlCmdType = CommandType.Text
                    .SqlText = "SELECT Barcode FROM YS_tblBarcode 
                    WHERE ((ItemID=@ItemID) AND (ColorID=@ColorID) AND (SizeID=@SizeID))"
                    .SqlParaClear()
                    .SqlParaAdd("@ItemID", drow("ItemID"))
                    .SqlParaAdd("@ColorID", drow("ColorID"))
                    .SqlParaAdd("@SizeID", drow("SizeID"))
                    data = .ReturnDataTable()
                End With
            Else
                With (JS_SVR)
                    .SqlCmdType = CommandType.Text
                    .SqlText = "SELECT Barcode FROM YS_tblBarcode WHERE (Barcode=@Barcode)"
                    .SqlParaClear()
                    .SqlParaAdd("@Barcode", drow("Barcode"))
                    data = .ReturnDataTable()
                End With
            End If

            If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    Public Sub ListImp()
        With (JS_SVR)
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spBarcode_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim data As DataTable = .ReturnDataTable()
            If data IsNot Nothing Then
                ' Rows are cleared only when a table comes back, so a null result keeps the
                ' current list, while an empty table leaves it empty. Merge with True keeps
                ' pending changes on matching rows.
                ListData.Rows.Clear()
                ListData.Merge(data, True)
            End If
        End With
    End Sub

    Public Sub ListRead()
        ' EndEdit commits any pending edit first, so the controls re-read committed values.
        ListBind.EndEdit()
        Dim oBind As Binding

        For Each oBind In ListBind.CurrencyManager.Bindings
            oBind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim oBind As Binding

        For Each oBind In ListBind.CurrencyManager.Bindings
            oBind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' With no current position (-1), a detached default row is returned and never added to
    ''' ListData, so edits to it are not kept in the list. A deleted or detached current row
    ''' triggers AcceptChanges, which drops deleted rows and also marks every pending change in the
    ''' table as accepted. The method then retries until it reaches a live row or no position.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim drow As DataRow

        If ListBind.Position < 0 Then
            drow = ListData.NewRow()
            JS_FixNull(drow)
        Else
            drow = CType(ListBind.Current, DataRowView).Row
            If drow.RowState = DataRowState.Deleted OrElse drow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()

                drow = ListPosition()
            End If
        End If

        Return drow
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        End If

        ' Counts rows as seen through the BindingSource, which a filter can make smaller than
        ' ListData.Rows.Count.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The print form is shown modally and disposed once it closes.
        With New YS_prtBarcode()
            .ParaFR.MenuID = MenuID
            .ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
