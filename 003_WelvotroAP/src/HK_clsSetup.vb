' Keeps one row of settings from HK_tblSetup in two properties between calls. DataGet copies the
' first row into the properties, DataSave passes them back through a stored procedure, and DataDel
' empties the table. Each method drives the shared JS_SVR object in the same order: it sets the
' command type and text, clears the parameters, adds its own, then executes.
Imports Welvotro.CB_ActCode
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports Welvotro.CS_Report
Imports Welvotro.EM
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HK_clsSetup
    Public Property ScoreType As Byte = 0
    Public Property ScoreStd As Decimal = 100
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM HK_tblSetup"
            .SqlParaClear()
            Dim mDT As DataTable = .ReturnDataTable()
            ' When there is no table or no row, the properties keep their current values. These
            ' are 0 and 100 unless something set them earlier.
            If mDT IsNot Nothing AndAlso mDT.Rows.Count > 0 Then
                ScoreType = CType(mDT.Rows(0)("ScoreType"), Byte)
                ScoreStd = CType(mDT.Rows(0)("ScoreStd"), Decimal)
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "TRUNCATE TABLE HK_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans()
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@ScoreType", ScoreType)
            .SqlParaAdd("@ScoreStd", ScoreStd)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
