' Holds five account IDs read from and written to HS_tblSetup. DataGet copies the first returned
' row into the string properties. DataSave sends all five, plus the current login ID, to
' HS_spSetup_Save. DataDel removes every row with TRUNCATE. All three reuse the shared JS_SVR
' object, so each one resets the command type, text and parameters before running.
Imports Welvotro.CB_ActCode
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports Welvotro.CS_Report
Imports Welvotro.EM
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HS_clsSetup
    ''' <summary>
    ''' Each ID starts as an empty string. If DataGet finds no row, DataSave sends these empty
    ''' values unchanged.
    ''' </summary>
    Public Property SIAcctID As String = ""
    Public Property HIAcctID As String = ""
    Public Property JLAcctID As String = ""
    Public Property UFAcctID As String = ""
    Public Property PITAcctID As String = ""
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM HS_tblSetup"
            .SqlParaClear()
            Dim mDT As DataTable = .ReturnDataTable()
            ' CType from DBNull to String throws. Each of the five columns must therefore hold a
            ' value in the row that is read.
            If mDT IsNot Nothing AndAlso mDT.Rows.Count > 0 Then
                SIAcctID = CType(mDT.Rows(0)("SIAcctID"), String)
                HIAcctID = CType(mDT.Rows(0)("HIAcctID"), String)
                JLAcctID = CType(mDT.Rows(0)("JLAcctID"), String)
                UFAcctID = CType(mDT.Rows(0)("UFAcctID"), String)
                PITAcctID = CType(mDT.Rows(0)("PITAcctID"), String)
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "TRUNCATE TABLE HS_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans()
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@SIAcctID", SIAcctID)
            .SqlParaAdd("@HIAcctID", HIAcctID)
            .SqlParaAdd("@JLAcctID", JLAcctID)
            .SqlParaAdd("@UFAcctID", UFAcctID)
            .SqlParaAdd("@PITAcctID", PITAcctID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
