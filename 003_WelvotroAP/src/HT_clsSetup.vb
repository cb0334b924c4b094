' Stores one row of settings in HT_tblSetup and holds it as fifteen typed properties: Byte,
' Decimal and Boolean values. DataGet fills every property from the first returned row, or leaves
' them all untouched when nothing comes back. DataSave sends all fifteen, plus JS_LoginID, to
' HT_spSetup_Save. DataDel truncates the table. Every method works through the shared JS_SVR
' object, so none of them relies on settings left by another call.
Imports Welvotro.CB_ActCode
Imports Welvotro.CL
Imports DevExpress.XtraEditors
Imports Welvotro.CS_Report
Imports Welvotro.EM
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HT_clsSetup
    ''' <summary>
    ''' These defaults stay in force until DataGet finds a row. The four OverHour values start at
    ''' -1, and DataSave sends them as -1 if nothing loaded replaces them.
    ''' </summary>
    Public Property iSeniority1 As Byte = 1
    Public Property iSeniority2 As Byte = 1
    Public Property OverHourD As Decimal = -1
    Public Property OverHourW As Decimal = -1
    Public Property OverHourM As Decimal = -1
    Public Property OverHourY As Decimal = -1
    Public Property iItemWork As Byte = 0
    Public Property iSplitOT As Byte = 1
    Public Property iMethod As Byte = 1
    Public Property iMultiScan As Byte = 3
    Public Property MinMinuteT As Decimal = 0
    Public Property IsAdj As Boolean = True
    Public Property IsCtrlOT As Boolean = False
    Public Property IsCtrlOD As Boolean = False
    Public Property IsCtrlDup As Boolean = False
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM HT_tblSetup"
            .SqlParaClear()
            Dim mDT As DataTable = .ReturnDataTable()
            ' Every listed column must exist and be non-null. The Byte columns must also fall in 0
            ' to 255, or CType throws. An example is an iMultiScan of 300, which is outside that
            ' range.
            If mDT IsNot Nothing AndAlso mDT.Rows.Count > 0 Then
                iSeniority1 = CType(mDT.Rows(0)("iSeniority1"), Byte)
                iSeniority2 = CType(mDT.Rows(0)("iSeniority2"), Byte)
                OverHourD = CType(mDT.Rows(0)("OverHourD"), Decimal)
                OverHourW = CType(mDT.Rows(0)("OverHourW"), Decimal)
                OverHourM = CType(mDT.Rows(0)("OverHourM"), Decimal)
                OverHourY = CType(mDT.Rows(0)("OverHourY"), Decimal)
                iItemWork = CType(mDT.Rows(0)("iItemWork"), Byte)
                iSplitOT = CType(mDT.Rows(0)("iSplitOT"), Byte)
                iMethod = CType(mDT.Rows(0)("iMethod"), Byte)
                iMultiScan = CType(mDT.Rows(0)("iMultiScan"), Byte)
                MinMinuteT = CType(mDT.Rows(0)("MinMinuteT"), Decimal)
                IsAdj = CType(mDT.Rows(0)("IsAdj"), Boolean)
                IsCtrlOT = CType(mDT.Rows(0)("IsCtrlOT"), Boolean)
                IsCtrlOD = CType(mDT.Rows(0)("IsCtrlOD"), Boolean)
                IsCtrlDup = CType(mDT.Rows(0)("IsCtrlDup"), Boolean)
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' TRUNCATE clears the whole table at once. A later DataGet then finds no row and keeps
            ' the current property values.
            .SqlText = "TRUNCATE TABLE HT_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans()
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSetup_Save"
            ' Clearing first leaves only the sixteen parameters added below on the shared JS_SVR.
            ' These are the fifteen properties followed by the creator ID taken from JS_LoginID.
            .SqlParaClear()
            .SqlParaAdd("@iSeniority1", iSeniority1)
            .SqlParaAdd("@iSeniority2", iSeniority2)
            .SqlParaAdd("@OverHourD", OverHourD)
            .SqlParaAdd("@OverHourW", OverHourW)
            .SqlParaAdd("@OverHourM", OverHourM)
            .SqlParaAdd("@OverHourY", OverHourY)
            .SqlParaAdd("@iItemWork", iItemWork)
            .SqlParaAdd("@iSplitOT", iSplitOT)
            .SqlParaAdd("@iMethod", iMethod)
            .SqlParaAdd("@iMultiScan", iMultiScan)
            .SqlParaAdd("@MinMinuteT", MinMinuteT)
            .SqlParaAdd("@IsAdj", IsAdj)
            .SqlParaAdd("@IsCtrlOT", IsCtrlOT)
            .SqlParaAdd("@IsCtrlOD", IsCtrlOD)
            .SqlParaAdd("@IsCtrlDup", IsCtrlDup)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
