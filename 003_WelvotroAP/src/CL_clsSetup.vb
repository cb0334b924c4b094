' Holds five on/off switches that are read from and written back to a single-row settings table
' through the shared JS_SVR command object. Each method sets the command type and text, clears the
' parameters, then executes, so calls must not interleave on JS_SVR. DataGet fills the properties,
' DataSave sends their current values plus JS_LoginID, and DataDel empties the table.
Imports Welvotro.Libs
Public Class CL_clsSetup
    Public Property IsFullLoad As Boolean = False
    Public Property IsAllowCLS As Boolean = False
    Public Property IsAllowCLA As Boolean = False
    Public Property IsAllowADD As Boolean = False
    Public Property IsLockedAB As Boolean = False
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1)* FROM CL_tblSetup"
            ' Clearing here stops parameters left on JS_SVR by an earlier call from being sent
            ' with this query.
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable
            ' With no row, every switch drops to False and replaces any values set before the
            ' call; a NULL column would not convert to Boolean.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                IsFullLoad = dt.Rows(0).Item("IsFullLoad")
                IsAllowADD = dt.Rows(0).Item("IsAllowADD")
                IsAllowCLS = dt.Rows(0).Item("IsAllowCLS")
                IsAllowCLA = dt.Rows(0).Item("IsAllowCLA")
                IsLockedAB = dt.Rows(0).Item("IsLockedAB")
            Else
                IsFullLoad = False
                IsAllowADD = False
                IsAllowCLS = False
                IsAllowCLA = False
                IsLockedAB = False
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text : .SqlText = "TRUNCATE TABLE CL_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@IsFullLoad", IsFullLoad)
            .SqlParaAdd("@IsAllowADD", IsAllowADD)
            .SqlParaAdd("@IsAllowCLS", IsAllowCLS)
            .SqlParaAdd("@IsAllowCLA", IsAllowCLA)
            .SqlParaAdd("@IsLockedAB", IsLockedAB)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
