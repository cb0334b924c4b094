' Holds purchase defaults (quantity and VAT flags, staff, store, account, project and invoice
' remark values) and moves them between the database and the caller through JS_SVR. ListLoad fills
' ListData from PM_spDefault_Load with an empty user ID, and ListSave writes that table back
' through PM_spDefault_Save. ListDel empties PM_tblDefault. ListGet instead reads the current
' login's row into the scalar properties. ListSave reads ListData.Rows directly, so ListLoad must
' run before it.
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class PM_clsDefault
    Public Property IsOnlyQty As Boolean = False
    Public Property IsNoneVat As Boolean = False
    Public Property StaffID As String = ""
    Public Property StoreID As String = ""
    Public Property DebtAcctID1 As String = ""
    Public Property DebtAcctID2 As String = ""
    Public Property VatAcctID As String = ""
    Public Property TaxImpAcctID As String = ""
    Public Property VatImpAcctID As String = ""
    Public Property EcsAcctID As String = ""
    Public Property ProjID As String = ""
    Public Property InvRemark As String = ""
    ''' <summary>
    ''' Editable table filled by ListLoad and used by ListSave; it stays Nothing until ListLoad
    ''' runs.
    ''' </summary>
    Public Property ListData As DataTable
    Public Sub New()
        IsOnlyQty = False
        IsNoneVat = False
        StaffID = ""
        StoreID = ""
        DebtAcctID1 = ""
        DebtAcctID2 = ""
        VatAcctID = ""
        TaxImpAcctID = ""
        VatImpAcctID = ""
        EcsAcctID = ""
        ProjID = ""
        InvRemark = ""
    End Sub
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", "")
            ListData = .ReturnDataTable
        End With
    End Sub
    Public Sub ListGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            Dim Data = .ReturnDataTable
            ' When no row comes back, every property keeps its current value, which after New is
            ' False or an empty string.
            If Not Data Is Nothing AndAlso Data.Rows.Count > 0 Then
                ' Only the first returned row is read, and any further rows are ignored.
                IsOnlyQty = JS_IsNull(Data.Rows(0)("IsOnlyQty"), 0)
                IsNoneVat = JS_IsNull(Data.Rows(0)("IsNoneVat"), 0)
                StaffID = JS_IsNull(Data.Rows(0)("StaffID"), "")
                StoreID = JS_IsNull(Data.Rows(0)("StoreID"), "")
                DebtAcctID1 = JS_IsNull(Data.Rows(0)("DebtAcctID1"), "")
                DebtAcctID2 = JS_IsNull(Data.Rows(0)("DebtAcctID2"), "")
                VatAcctID = JS_IsNull(Data.Rows(0)("VatAcctID"), "")
                TaxImpAcctID = JS_IsNull(Data.Rows(0)("TaxImpAcctID"), "")
                VatImpAcctID = JS_IsNull(Data.Rows(0)("VatImpAcctID"), "")
                EcsAcctID = JS_IsNull(Data.Rows(0)("EcsAcctID"), "")
                ProjID = JS_IsNull(Data.Rows(0)("ProjID"), "")
                InvRemark = JS_IsNull(Data.Rows(0)("InvRemark"), "")
            End If
        End With
    End Sub
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' With no WHERE clause, every row is removed, not only the current login's. The
            ' Boolean from ExecNonTrans is returned unchanged.
            .SqlText = "DELETE FROM PM_tblDefault"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        For i As Integer = 0 To ListData.Rows.Count - 1
            ' Deleted rows are left alone, since SetAdded is only allowed on rows in the Unchanged
            ' state.
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Turning unchanged rows into Added rows makes TableSave treat every kept row as new,
            ' not only edited ones. For example, with three loaded rows and one edited, all three
            ' are sent.
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ' EndEdit commits any pending cell edit, so the saved values include it.
            ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spDefault_Save"
            .SqlParaClear()

            ' Each parameter names a ListData column as its source, so the values come from each
            ' row rather than from the class properties.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@IsOnlyQty", SqlDbType.Bit, 2, "IsOnlyQty")
            .SqlParaAdd("@IsNoneVat", SqlDbType.Bit, 2, "IsNoneVat")
            .SqlParaAdd("@StaffID", SqlDbType.VarChar, 20, "StaffID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@DebtAcctID1", SqlDbType.VarChar, 20, "DebtAcctID1")
            .SqlParaAdd("@DebtAcctID2", SqlDbType.VarChar, 20, "DebtAcctID2")
            .SqlParaAdd("@VatAcctID", SqlDbType.VarChar, 20, "VatAcctID")
            .SqlParaAdd("@TaxImpAcctID", SqlDbType.VarChar, 20, "TaxImpAcctID")
            .SqlParaAdd("@VatImpAcctID", SqlDbType.VarChar, 20, "VatImpAcctID")
            .SqlParaAdd("@EcsAcctID", SqlDbType.VarChar, 20, "EcsAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@InvRemark", SqlDbType.NVarChar, 250, "InvRemark")

            ' CreatorID is a single value, the current login, shared by every row that is saved.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function

End Class
