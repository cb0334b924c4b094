' Holds per-user default settings: flags, staff and store, ledger accounts, project, job and cost
' codes, and an invoice remark. They are loaded and saved through stored procedures on the shared
' JS_SVR connection. ListGet fills the properties for the logged-in user from the first row
' returned. ListLoad fills ListData with the procedure called with an empty UserID, and ListSave
' writes ListData back row by row. ListDel empties the whole table, and ListSave re-sends every
' row still present. Together they can rewrite the table from ListData.
Imports Welvotro.Libs

Public Class SM_clsDefault
    Public Property IsNoneVat As Boolean = False
    Public Property IsOnlyQty As Boolean = False
    Public Property IsLockSPM As Boolean = False
    Public Property IsLockSPD As Boolean = False
    Public Property StaffID As String = ""
    Public Property StoreID As String = ""
    Public Property DebtAcctID1 As String = ""
    Public Property DebtAcctID2 As String = ""
    Public Property VatAcctID As String = ""
    Public Property CostAcctID As String = ""
    Public Property OffAcctID As String = ""
    Public Property SaleAcctID As String = ""
    Public Property RetnAcctID As String = ""
    Public Property DisAcctID As String = ""
    Public Property ProjID As String = ""
    Public Property JobID As String = ""
    Public Property CostID As String = ""
    Public Property InvRemark As String = ""

    ''' <summary>
    ''' ListSave edits and saves this table, so it must be filled, for example by ListLoad, before
    ''' ListSave is called.
    ''' </summary>
    Public Property ListData As DataTable

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDefault_Load"
            .SqlParaClear()
            ' The UserID is passed as an empty string, unlike the login ID that ListGet passes.
            .SqlParaAdd("@UserID", "")
            ListData = .ReturnDataTable
        End With
    End Sub

    Public Sub ListGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            Dim dt As DataTable = .ReturnDataTable
            ' If nothing comes back or no row exists, every property keeps its earlier value,
            ' which starts as False or "".
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Each column goes through JS_IsNull with 0 or "" as the fallback argument.
                    IsNoneVat = JS_IsNull(dt.Rows(0).Item("IsNoneVat"), 0)
                    IsOnlyQty = JS_IsNull(dt.Rows(0).Item("IsOnlyQty"), 0)
                    IsLockSPM = JS_IsNull(dt.Rows(0).Item("IsLockSPM"), 0)
                    IsLockSPD = JS_IsNull(dt.Rows(0).Item("IsLockSPD"), 0)
                    StaffID = JS_IsNull(dt.Rows(0).Item("StaffID"), "")
                    StoreID = JS_IsNull(dt.Rows(0).Item("StoreID"), "")
                    DebtAcctID1 = JS_IsNull(dt.Rows(0).Item("DebtAcctID1"), "")
                    DebtAcctID2 = JS_IsNull(dt.Rows(0).Item("DebtAcctID2"), "")
                    VatAcctID = JS_IsNull(dt.Rows(0).Item("VatAcctID"), "")
                    CostAcctID = JS_IsNull(dt.Rows(0).Item("CostAcctID"), "")
                    OffAcctID = JS_IsNull(dt.Rows(0).Item("OffAcctID"), "")
                    SaleAcctID = JS_IsNull(dt.Rows(0).Item("SaleAcctID"), "")
                    RetnAcctID = JS_IsNull(dt.Rows(0).Item("RetnAcctID"), "")
                    DisAcctID = JS_IsNull(dt.Rows(0).Item("DisAcctID"), "")
                    ProjID = JS_IsNull(dt.Rows(0).Item("ProjID"), "")
                    JobID = JS_IsNull(dt.Rows(0).Item("JobID"), "")
                    CostID = JS_IsNull(dt.Rows(0).Item("CostID"), "")
                    InvRemark = JS_IsNull(dt.Rows(0).Item("InvRemark"), "")
                End If
            End If
        End With
    End Sub

    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The statement has no WHERE clause, so it removes every user's row and not just the
            ' current one. The result is whatever ExecNonTrans returns.
            .SqlText = "DELETE FROM SM_tblDefault"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        ' Unchanged rows are re-marked Added so that TableSave sends them too. Deleted rows are
        ' skipped, and Added or Modified rows keep their state.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDefault_Save"
            .SqlParaClear()
            ' Each parameter after the name, type and size takes the ListData column named in its
            ' last argument, per row.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@IsNoneVat", SqlDbType.Bit, 2, "IsNoneVat")
            .SqlParaAdd("@IsOnlyQty", SqlDbType.Bit, 2, "IsOnlyQty")
            .SqlParaAdd("@IsLockSPM", SqlDbType.Bit, 2, "IsLockSPM")
            .SqlParaAdd("@IsLockSPD", SqlDbType.Bit, 2, "IsLockSPD")
            .SqlParaAdd("@StaffID", SqlDbType.VarChar, 20, "StaffID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@DebtAcctID1", SqlDbType.VarChar, 20, "DebtAcctID1")
            .SqlParaAdd("@DebtAcctID2", SqlDbType.VarChar, 20, "DebtAcctID2")
            .SqlParaAdd("@VatAcctID", SqlDbType.VarChar, 20, "VatAcctID")
            .SqlParaAdd("@CostAcctID", SqlDbType.VarChar, 20, "CostAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@SaleAcctID", SqlDbType.VarChar, 20, "SaleAcctID")
            .SqlParaAdd("@RetnAcctID", SqlDbType.VarChar, 20, "RetnAcctID")
            .SqlParaAdd("@DisAcctID", SqlDbType.VarChar, 20, "DisAcctID")
            .SqlParaAdd("@InvRemark", SqlDbType.NVarChar, 250, "InvRemark")
            ' CreatorID is a fixed value rather than a column, so every saved row carries the
            ' logged-in user's ID.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function
End Class
