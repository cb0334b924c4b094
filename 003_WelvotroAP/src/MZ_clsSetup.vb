''' <summary>
''' Holds one set of setup options: the constructor fills them with fixed defaults, DataGet
''' overwrites them from the first row of MZ_tblSetup, and DataSave writes them back through the
''' MZ_spSetup_Save procedure. Both methods use the shared JS_SVR object. Each one sets the command
''' type and text and clears the parameters before it adds its own and executes.
''' </summary>
Public Class MZ_clsSetup
    Public Property IsBranch As Boolean

    Public Property iMethod As Byte
    Public Property iAllo1 As Byte
    Public Property iAllo2 As Byte
    Public Property iAllo7 As Byte
    Public Property iTime As Byte
    Public Property IsJob As Byte
    Public Property UMID As String
    Public Property MethodFA As String
    Public Property iMaxDepFA As Byte

    Public Sub New()
        IsBranch = False
        iMethod = 1
        iAllo1 = 1
        iAllo2 = 1
        iAllo7 = 1
        iTime = 3
        IsJob = 0
        UMID = "KG"
        MethodFA = "04"
        iMaxDepFA = 0
    End Sub

    Public Sub DataGet()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText =
"SELECT TOP(1) * FROM MZ_tblSetup"
            .SqlParaClear()
            Dim dtb As DataTable = .ReturnDataTable
            ' With no table or no row, every property keeps its current value, which on a fresh
            ' object is the constructor default. Each column is converted implicitly to its
            ' property type, so a null or out-of-range value (for example 300 into a Byte) raises
            ' a conversion error.
            If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                IsBranch = dtb.Rows(0)("IsBranch")

                iMethod = dtb.Rows(0)("iMethod")
                iAllo1 = dtb.Rows(0)("iAllo1")
                iAllo2 = dtb.Rows(0)("iAllo2")
                iAllo7 = dtb.Rows(0)("iAllo7")
                iTime = dtb.Rows(0)("iTime")
                IsJob = dtb.Rows(0)("IsJob")
                UMID = dtb.Rows(0)("UMID")
                MethodFA = dtb.Rows(0)("MethodFA")
                iMaxDepFA = dtb.Rows(0)("iMaxDepFA")
            End If
        End With
    End Sub

    Public Function DataSave() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@IsBranch", IsBranch)

            .SqlParaAdd("@iMethod", iMethod)
            .SqlParaAdd("@iAllo1", iAllo1)
            .SqlParaAdd("@iAllo2", iAllo2)
            .SqlParaAdd("@iAllo7", iAllo7)
            .SqlParaAdd("@iTime", iTime)
            .SqlParaAdd("@IsJob", IsJob)
            .SqlParaAdd("@UMID", UMID)
            .SqlParaAdd("@MethodFA", MethodFA)
            .SqlParaAdd("@iMaxDepFA", iMaxDepFA)

            ' CreatorID comes from the logged-in user, not from a property. The Boolean result is
            ' whatever ExecNonTrans reports.
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

End Class
