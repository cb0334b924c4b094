' Maintains the store list. ListLoad fills ListData through YS_spStore_Find and binds it to
' ListBind, whose cursor picks the row that ListEdit, ListDel, ListSave, ListChange and ListExists
' work on. ListAdd and ListCopy create the row locally, and ListSave then sends the current row
' with iSave telling the procedure how it was made. ListRead and ListWrite move values between
' that row and the controls bound through ListBind.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class YS_clsStore
    Public Property iSave As Byte               ' 0:add, 1:Copy, 2:Change 
    Public Property MenuID As String

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With IsTemp False the whole list is replaced. With IsTemp True, only the first fetched row
    ''' and the current row go to JS_UpdateRow keyed on StoreID, and the other rows and the cursor
    ''' stay as they are.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)

            If IsTemp Then
                Dim tbl As DataTable = .ReturnDataTable
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    JS_UpdateRow(tbl.Rows(0), ListPosition(), "StoreID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    ''' <summary>
    ''' Re-reads only the current store by StoreID, doubling single quotes so the id stays inside
    ''' its literal.
    ''' </summary>
    Public Sub ListEdit()
        Dim row As DataRow = ListPosition()
        Dim where As String = " WHERE (StoreID='" & row("StoreID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow()
        JS_FixNull(row)
        ' The row is added before MoveLast so the cursor lands on it, then ListRead shows its
        ' values in the bound controls.
        ListData.Rows.Add(row)
        ListBind.MoveLast()

        ListRead()

        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim rowNew As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With rowNew
            ' The copy starts unlocked whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()

        Return rowNew
    End Function

    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Del"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", row("StoreID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' iSave must be set beforehand, since the same procedure handles add, copy and change for the
    ''' current row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Save"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", row("StoreID"))
            .SqlParaAdd("@StoreName1", row("StoreName1"))
            .SqlParaAdd("@StoreName2", row("StoreName2"))
            .SqlParaAdd("@IsLocked", row("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current StoreID as the source and storeID2 as the target; ListData is not changed.
    ''' </summary>
    Public Function ListChange(storeID2 As String) As Boolean
        Dim row1 As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Move"
            .SqlParaClear()
            .SqlParaAdd("@StoreID1", row1("StoreID"))
            .SqlParaAdd("@StoreID2", storeID2)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListExists(storeID2 As String) As Boolean
        ' An empty id is only looked up in change mode, using the current row's StoreID. For
        ' example, iSave 0 with "" returns False without a query.
        If storeID2.Equals("") Then
            If iSave <> 2 Then Return False
            Dim row As DataRow = ListPosition()
            storeID2 = CStr(row("StoreID"))
        End If
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT StoreID FROM YS_tblStore WHERE (StoreID=@StoreID)"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", storeID2)
            Dim tbl As DataTable = .ReturnDataTable
            If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                Return True
            End If
            Return False
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim tbl As DataTable = .ReturnDataTable
            If tbl IsNot Nothing Then
                ' Rows are cleared and merged into the same table instead of replacing it, so
                ' ListBind keeps its data source. A Nothing result leaves the list as it was.
                ListData.Rows.Clear()
                ListData.Merge(tbl, True)
            End If
        End With
    End Sub
    Public Sub ListRead()
        Dim b1 As BindingSource = ListBind
        Dim bind As Binding

        ' EndEdit commits the pending edit first, then ReadValue refreshes each bound control from
        ' the row.
        b1.EndEdit()
        For Each bind In b1.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        Dim b1 As BindingSource = ListBind
        Dim bind As Binding

        b1.EndEdit()
        ' The reverse of ListRead: each bound control's value is pushed into the data source.
        For Each bind In b1.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Returns the cursor row, or a detached blank row when nothing is selected. A deleted or
    ''' detached row triggers AcceptChanges and a retry.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow()
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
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

    Public Sub ListPrint()
        ' MenuID is passed as the report id.
        Dim para As New JS_ParaFR With {.ReportID = MenuID}
        FR_MenuFR.ReportShow(para)
    End Sub
End Class
