' Holds the invoice list of the EVA menu in a DataTable exposed through a BindingSource, with
' stored procedures for loading, saving and deleting rows. Save, delete and the duplicate check
' all act on the row returned by ListPosition, so the binding's current row decides which record
' is sent. ListRead and ListWrite move values between the bound controls and that row.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EV_clsInvList
    Private Property MenuID As String = "EVA"
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' ListData is replaced by the returned table and rebound, so any reference to the old table no
    ''' longer follows the binding.
    ''' </summary>
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvList_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' The new row is appended, made current with MoveLast, and the bound controls are refreshed
    ''' from it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim vRow = ListData.NewRow
        JS_FixNull(vRow)
        ListData.Rows.Add(vRow)
        ListBind.MoveLast()
        ListRead()
        Return vRow
    End Function

    Public Function ListCopy() As DataRow
        Dim vRow = JS_CopyRow(ListData, ListPosition)
        ListBind.MoveLast()
        ListRead()
        Return vRow
    End Function

    ''' <summary>
    ''' Deletes on the server by the current row's InvID and returns the procedure's result;
    ''' ListData itself is not changed.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim vRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvList_Del"
            .SqlParaClear()
            .SqlParaAdd("@InvID", vRow("InvID"))
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim vRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvList_Save"
            .SqlParaClear()
            .SqlParaAdd("@InvID", vRow("InvID"))
            .SqlParaAdd("@BranchID", vRow("BranchID"))
            .SqlParaAdd("@InvType", vRow("InvType"))
            .SqlParaAdd("@InvForm", vRow("InvForm"))
            .SqlParaAdd("@InvSeri", vRow("InvSeri"))
            .SqlParaAdd("@InvNo1", vRow("InvNo1"))
            .SqlParaAdd("@InvNo2", vRow("InvNo2"))
            .SqlParaAdd("@BegDate", vRow("BegDate"))
            .SqlParaAdd("@IsSplit", vRow("IsSplit"))
            .SqlParaAdd("@IsLocked", vRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' A hit is either a row with the same BranchID, InvForm and InvSeri, or any row with the same
    ''' InvID. A missing or empty result gives False.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim vRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT BranchID FROM EV_tblInvList
                WHERE ((BranchID=@BranchID) AND (InvForm=@InvForm) AND (InvSeri=@InvSeri)) OR (InvID=@InvID)"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", vRow("BranchID"))
            .SqlParaAdd("@InvForm", vRow("InvForm"))
            .SqlParaAdd("@InvSeri", vRow("InvSeri"))
            .SqlParaAdd("@InvID", vRow("InvID"))
            Dim y = .ReturnDataTable
            If (y IsNot Nothing) AndAlso (y.Rows.Count > 0) Then : Return True
            Else : Return False
            End If
        End With
    End Function

    Public Sub ListRead()
        ' EndEdit commits the pending edit before each binding reloads its control from the data
        ' source.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' With no rows, a new row that is not added to the table is returned, so column lookups
        ' still work.
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim vRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges commits pending deletions so the binding can settle on a live row, and the
        ' lookup is then repeated.
        If ((vRow.RowState = DataRowState.Deleted) OrElse (vRow.RowState = DataRowState.Detached)) Then
            ListData.AcceptChanges()
            vRow = ListPosition()
        End If
        Return vRow
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

    Public Sub New()
    End Sub

End Class
