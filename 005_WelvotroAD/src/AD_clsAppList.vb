' Keeps a list of header rows in ListData, shown through ListBind, and two child tables,
' DetailData and UserData, for whichever header row is current. Each table is read and written
' through stored procedures run by the shared JS_SqlSvr command from JS_Common. Most methods act
' on the row that ListPosition returns, so the binding position decides which record is edited,
' deleted, saved or has its children loaded. ListBind gets its data source only in ListLoad, so
' before that ListPosition hands back a blank row that is never added to ListData.
Imports Welvotro.Libs
Public Class AD_clsAppList
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property DetailData As DataTable
    Public Property UserData As DataTable
    Public Sub New()
        ListData = New DataTable
        DetailData = New DataTable
        UserData = New DataTable
        ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' With isTemp False the whole list is replaced and rebound. With isTemp True only the current
    ''' row is refreshed, from the first returned row, through JS_UpdateRow with the column name
    ''' mRowID.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppList_Find"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@Where", where)
        If isTemp Then
            Dim dtbTemp As DataTable = SqlCmd.ReturnDataTable
            ' An empty or missing result leaves the current row as it was.
            If dtbTemp IsNot Nothing AndAlso dtbTemp.Rows.Count > 0 Then
                JS_Data.JS_UpdateRow(dtbTemp.Rows(0), ListPosition(), "mRowID")
            End If
        Else
            ' A new table object replaces the old one, so DataRow references taken earlier no
            ' longer belong to ListData.
            ListData = SqlCmd.ReturnDataTable
            ListBind.DataSource = ListData
        End If
        SqlCmd = Nothing
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dtrPos As DataRow = ListPosition()
        ' Doubling quotes keeps the key a single SQL literal, e.g. ab'c becomes 'ab''c'.
        Dim where As String = " WHERE (A.mRowID='" & Convert.ToString(dtrPos("mRowID")).Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dtrPos As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dtrPos)
        dtrPos("ApplyID") = "U1"
        ListData.Rows.Add(dtrPos)
        ' MoveLast makes the new row current, so later ListPosition and ListSave calls act on it,
        ' and ListRead then shows its values in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return dtrPos
    End Function
    Public Function ListCopy() As DataRow
        Dim dtrSrc As DataRow = ListPosition()
        Dim dtrDest As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dtrDest)
        JS_Data.JS_CopyRow(dtrSrc, dtrDest)
        ListData.Rows.Add(dtrDest)
        ListBind.MoveLast()
        ListRead()
        Return dtrDest
    End Function
    ''' <summary>
    ''' Only runs the delete procedure; the row stays in ListData until the caller reloads or
    ''' removes it.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dtrPos As DataRow = ListPosition()
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppList_Del"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@mRowID", dtrPos("mRowID"))
        SqlCmd.SqlParaAdd("@UserID", JS_Common.JS_LoginID)
        Return SqlCmd.ExecNonTrans
    End Function
    ''' <summary>
    ''' The first result row gives back mRowID, so an added row gets its server key, and IsReturn,
    ''' which becomes the result; no rows returns False and leaves the row unchanged.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dtbTemp As New DataTable
        Dim dtrPos As DataRow = ListPosition()
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppList_Save"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@mRowID", dtrPos("mRowID"))
        SqlCmd.SqlParaAdd("@MenuID", dtrPos("MenuID"))
        SqlCmd.SqlParaAdd("@BranchID", dtrPos("BranchID"))
        SqlCmd.SqlParaAdd("@ApplyID", dtrPos("ApplyID"))
        SqlCmd.SqlParaAdd("@iLevel", dtrPos("iLevel"))
        SqlCmd.SqlParaAdd("@Memo", dtrPos("Memo"))
        SqlCmd.SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
        SqlCmd.SqlParaAdd("@iSave", iSave)
        SqlCmd.SqlParaAdd("@SessionID", SessionID)
        dtbTemp = SqlCmd.ReturnDataTable
        SqlCmd = Nothing
        If dtbTemp IsNot Nothing AndAlso dtbTemp.Rows.Count > 0 Then
            dtrPos("mRowID") = dtbTemp.Rows(0)("mRowID")
            ListRead()
            Return CBool(dtbTemp.Rows(0)("IsReturn"))
        End If
        Return False
    End Function
    ''' <summary>
    ''' A deleted or detached current row triggers AcceptChanges, which drops deleted rows and
    ''' commits every pending change in ListData. The call then recurses. If the list becomes empty,
    ''' the position is -1 and the blank branch ends the recursion.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dtrPos As DataRow
        If ListBind.Position < 0 Then
            dtrPos = ListData.NewRow
            JS_Data.JS_FixNull(dtrPos)
        Else
            dtrPos = CType(ListBind.Current, DataRowView).Row
            If dtrPos.RowState = DataRowState.Deleted OrElse dtrPos.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dtrPos = ListPosition()
            End If
        End If
        Return dtrPos
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit before values are read back into the controls.
        ListBind.EndEdit()
        For Each bdRead As Binding In ListBind.CurrencyManager.Bindings
            bdRead.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' WriteValue pushes control values into the current row, the reverse of ListRead.
        ListBind.EndEdit()
        For Each bdWrite As Binding In ListBind.CurrencyManager.Bindings
            bdWrite.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    '-----------------表身資料處理-------------
    Public Sub DetailLoad()
        ' Both child tables are keyed on the current header row's mRowID, and the command's
        ' parameters are cleared before it is reused for the second procedure.
        Dim dtrPos As DataRow = ListPosition()
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppDetail_Get"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@mRowID", dtrPos("mRowID"))
        SqlCmd.SqlParaAdd("@IsTemp", 0)
        DetailData = SqlCmd.ReturnDataTable
        SqlCmd.SqlText = "AD_spAppUser_Get"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@mRowID", dtrPos("mRowID"))
        SqlCmd.SqlParaAdd("@IsTemp", 0)
        UserData = SqlCmd.ReturnDataTable
        SqlCmd = Nothing
    End Sub
    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked Added so that TableSave sends every row, not only edited ones.
        ' SetAdded works only on Unchanged rows. For example, rows that are Unchanged, Modified
        ' and Deleted go out as Added, Modified and Deleted.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppZ1tmp_Save"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@SessionID", SessionID)
        ' These parameters take a type, a size and a DetailData column name instead of a value,
        ' and TableSave receives the table they refer to.
        SqlCmd.SqlParaAdd("@UserID", SqlDbType.VarChar, 25, "UserID")
        SqlCmd.SqlParaAdd("@AmtMax", SqlDbType.Decimal, 18, "AmtMax")
        SqlCmd.SqlParaAdd("@iOrder", SqlDbType.TinyInt, 20, "iOrder")
        SqlCmd.SqlParaAdd("@IsOW", SqlDbType.Bit, 2, "IsOW")
        SqlCmd.SqlParaAdd("@IsAP", SqlDbType.Bit, 2, "IsAP")
        SqlCmd.SqlParaAdd("@IsRL", SqlDbType.Bit, 2, "IsRL")
        SqlCmd.SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
        Return SqlCmd.TableSave(DetailData)
    End Function
    '-----------------表身資料處理-------------
    Public Function DetailNew() As DataRow
        ' The blank row is added straight into DetailData and is sent by the next DetailSave.
        Dim dtrPos As DataRow = DetailData.NewRow
        JS_Data.JS_FixNull(dtrPos)
        DetailData.Rows.Add(dtrPos)
        Return dtrPos
    End Function
    Public Function UserSave() As Boolean
        ' Same marking as DetailSave, so every row that is not deleted reaches AD_spAppZ2tmp_Save.
        For i As Integer = 0 To UserData.Rows.Count - 1
            If UserData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If UserData.Rows(i).RowState = DataRowState.Unchanged Then
                UserData.Rows(i).SetAdded()
            End If
            UserData.Rows(i).EndEdit()
        Next
        Dim SqlCmd As JS_SqlSvr = JS_Common.JS_SVR
        SqlCmd.SqlCmdType = CommandType.StoredProcedure
        SqlCmd.SqlText = "AD_spAppZ2tmp_Save"
        SqlCmd.SqlParaClear()
        SqlCmd.SqlParaAdd("@SessionID", SessionID)
        ' Here UserID is sized 20, while DetailSave sizes it 25.
        SqlCmd.SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
        SqlCmd.SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
        Return SqlCmd.TableSave(UserData)
    End Function
    '-----------------表身資料處理-------------
    Public Function UserNew() As DataRow
        ' Like DetailNew, but the row goes into UserData and is sent by UserSave.
        Dim dtrPos As DataRow = UserData.NewRow
        JS_Data.JS_FixNull(dtrPos)
        UserData.Rows.Add(dtrPos)
        Return dtrPos
    End Function
End Class
