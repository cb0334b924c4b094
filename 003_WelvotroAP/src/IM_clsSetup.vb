' Holds one text setting and eight switches, read from the first row of a settings table and saved
' through a stored procedure, both through the shared JS_SVR command object. DataGet must run
' before the properties reflect stored values, and DataSave writes whatever the properties hold at
' call time along with JS_LoginID.
Imports Welvotro.Libs
Public Class IM_clsSetup
    Public Property IEModeID As String = ""
    Public Property IsServiceBal As Boolean = False
    Public Property IsEntryTime As Boolean = False
    ''' <summary>
    ''' IsLockIN is the only switch here that defaults to True, and it stays True if DataGet finds
    ''' no row.
    ''' </summary>
    Public Property IsLockIN As Boolean = True
    Public Property IsStoredSS As Boolean = False
    Public Property IsStoredSO As Boolean = False
    Public Property IsBranchAvg As Boolean = False
    Public Property IsDenyIBV As Boolean = False
    Public Property IsLockIR As Boolean = False
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM IM_tblSetup"
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable
            ' No row leaves all nine properties as they were; a NULL switch column would not
            ' convert from DBNull to Boolean and would throw.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                IEModeID = dt.Rows(0).Item("IEModeID")
                IsServiceBal = dt.Rows(0).Item("IsServiceBal")
                IsEntryTime = dt.Rows(0).Item("IsEntryTime")
                IsLockIN = dt.Rows(0).Item("IsLockIN")
                IsStoredSS = dt.Rows(0).Item("IsStoredSS")
                IsStoredSO = dt.Rows(0).Item("IsStoredSO")
                IsBranchAvg = dt.Rows(0).Item("IsBranchAvg")
                IsDenyIBV = dt.Rows(0).Item("IsDenyIBV")
                IsLockIR = dt.Rows(0).Item("IsLockIR")
            End If
        End With
    End Sub
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@IEModeID", IEModeID)
            .SqlParaAdd("@IsServiceBal", IsServiceBal)
            .SqlParaAdd("@IsEntryTime", IsEntryTime)
            .SqlParaAdd("@IsLockIN", IsLockIN)
            .SqlParaAdd("@IsStoredSS", IsStoredSS)
            .SqlParaAdd("@IsStoredSO", IsStoredSO)
            .SqlParaAdd("@IsBranchAvg", IsBranchAvg)
            .SqlParaAdd("@IsDenyIBV", IsDenyIBV)
            .SqlParaAdd("@IsLockIR", IsLockIR)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
