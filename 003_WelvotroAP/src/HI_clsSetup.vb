' Holds insurance-related amounts and rates as Decimal properties, each with a built-in default,
' and moves them to and from a single-row settings table through the shared JS_SVR object. DataGet
' overwrites all fourteen properties from the first row, DataSave passes them to a stored
' procedure together with JS_LoginID, and DataDel truncates the table. Each method prepares the
' command type, text and parameters on JS_SVR before executing, so those steps must stay in that
' order.
Imports System.Data
Imports Welvotro.Libs
Public Class HI_clsSetup
    ''' <summary>
    ''' These defaults stand until DataGet finds a row, and they stay in force if the table is
    ''' empty.
    ''' </summary>
    Public Property InsurDay As Decimal = 0
    Public Property InsurBasic As Decimal = 1150000
    Public Property SalaryMaxSI As Decimal = 23000000
    Public Property PercentSI1 As Decimal = 8
    Public Property PercentSI2 As Decimal = 18
    Public Property SalaryMaxHI As Decimal = 23000000
    Public Property PercentHI1 As Decimal = 1.5D
    Public Property PercentHI2 As Decimal = 3
    Public Property SalaryMaxJL As Decimal = 63000000
    Public Property PercentJL1 As Decimal = 1
    Public Property PercentJL2 As Decimal = 1
    Public Property SalaryMaxUF As Decimal = 11500000
    Public Property PercentUF1 As Decimal = 1
    Public Property PercentUF2 As Decimal = 1
    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text : .SqlText = "SELECT TOP(1) * FROM HI_tblSetup"
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable
            ' An empty or missing result leaves every property untouched, so the defaults or
            ' earlier loaded values persist; a NULL column would fail the implicit Decimal
            ' conversion.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                InsurDay = dt.Rows(0).Item("InsurDay")
                InsurBasic = dt.Rows(0).Item("InsurBasic")
                SalaryMaxSI = dt.Rows(0).Item("SalaryMaxSI")
                PercentSI1 = dt.Rows(0).Item("PercentSI1")
                PercentSI2 = dt.Rows(0).Item("PercentSI2")
                SalaryMaxHI = dt.Rows(0).Item("SalaryMaxHI")
                PercentHI1 = dt.Rows(0).Item("PercentHI1")
                PercentHI2 = dt.Rows(0).Item("PercentHI2")
                SalaryMaxJL = dt.Rows(0).Item("SalaryMaxJL")
                PercentJL1 = dt.Rows(0).Item("PercentJL1")
                PercentJL2 = dt.Rows(0).Item("PercentJL2")
                SalaryMaxUF = dt.Rows(0).Item("SalaryMaxUF")
                PercentUF1 = dt.Rows(0).Item("PercentUF1")
                PercentUF2 = dt.Rows(0).Item("PercentUF2")
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            ' After truncation, a later DataGet finds no row and therefore keeps the current
            ' property values.
            .SqlCmdType = CommandType.Text : .SqlText = "TRUNCATE TABLE HI_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "HI_spSetup_Save"
            ' Parameters are cleared first so nothing from a previous JS_SVR command is passed,
            ' then each property value is added by name.
            .SqlParaClear()
            .SqlParaAdd("@InsurDay", InsurDay)
            .SqlParaAdd("@InsurBasic", InsurBasic)
            .SqlParaAdd("@SalaryMaxSI", SalaryMaxSI)
            .SqlParaAdd("@PercentSI1", PercentSI1)
            .SqlParaAdd("@PercentSI2", PercentSI2)
            .SqlParaAdd("@SalaryMaxHI", SalaryMaxHI)
            .SqlParaAdd("@PercentHI1", PercentHI1)
            .SqlParaAdd("@PercentHI2", PercentHI2)
            .SqlParaAdd("@SalaryMaxJL", SalaryMaxJL)
            .SqlParaAdd("@PercentJL1", PercentJL1)
            .SqlParaAdd("@PercentJL2", PercentJL2)
            .SqlParaAdd("@SalaryMaxUF", SalaryMaxUF)
            .SqlParaAdd("@PercentUF1", PercentUF1)
            .SqlParaAdd("@PercentUF2", PercentUF2)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
