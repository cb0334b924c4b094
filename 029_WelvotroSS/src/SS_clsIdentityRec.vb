' Looks up one identity record for a store, saves the single scanned row into a per-session
' holding table, and reloads that session's saved rows. IdentityScan must find exactly one row
' before Save can work, because Save checks the same ScanBind count and then reads ScanItem's
' first row. Scan is independent: it replaces ScanSaved with whatever the session has stored so
' far. Every method sets up the shared JS_Common.JS_SVR object from scratch (command type,
' procedure, cleared parameters) before running it.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class SS_clsIdentityRec
    Public Property SessionID As String
    Public Property BranchID As String
    Public Property IdentityID As String
    Public Property StoreID As String
    Public Property IsPaused As Boolean = False
    Public Property ScanSaved As DataTable
    Public Property ScanItem As DataTable
    Public Property ScanBind As BindingSource = New BindingSource

    Public Function IdentityScan() As Boolean
        Dim kq As Boolean = False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityRec_Scan"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", IdentityID)
            .SqlParaAdd("@StoreID", StoreID)
            ScanItem = .ReturnDataTable
            ScanBind.DataSource = ScanItem
            ' Only a result of exactly one row counts as a hit. With zero or several rows the
            ' result stays False, but ScanItem still holds those rows.
            If ScanBind.Count = 1 Then kq = True
        End With
        Return kq
    End Function

    Public Function Save() As Boolean
        ' This is the same one-row rule as IdentityScan, so Rows(0) below is the whole scan
        ' result.
        If ScanBind.Count <> 1 Then Return False
        Dim rScan As DataRow = ScanItem.Rows(0)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", "IST")
            .SqlParaAdd("@RdRowID", "")
            .SqlParaAdd("@IdentityID", IdentityID)
            .SqlParaAdd("@StoreID", StoreID)
            ' Location, weights and quantities come from the scanned row as the server returned
            ' it, not from this object's properties.
            .SqlParaAdd("@LocalID", rScan("LocalID"))
            .SqlParaAdd("@AbcID", rScan("AbcID"))
            .SqlParaAdd("@IvmAcctID", rScan("IvmAcctID"))
            .SqlParaAdd("@SOmRowID", rScan("SOmRowID"))
            .SqlParaAdd("@KgPack1", rScan("KgPack1"))
            .SqlParaAdd("@KgPack2", rScan("KgPack2"))
            .SqlParaAdd("@KgNet", rScan("KgNet"))
            .SqlParaAdd("@QtyUM1", rScan("QtyUM1"))
            .SqlParaAdd("@QtyUM2", rScan("QtyUM2"))
            .SqlParaAdd("@QtyUM3", rScan("QtyUM3"))
            ' IsPaused is False unless a caller sets it.
            .SqlParaAdd("@IsPaused", IsPaused)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    Public Sub Scan()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityTmp_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The table is replaced on each call, not merged with earlier results.
            ScanSaved = .ReturnDataTable
        End With
    End Sub

End Class
