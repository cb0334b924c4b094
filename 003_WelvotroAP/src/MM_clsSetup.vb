' Reads and writes the single MM setup record of flags and overrun limits: ListGet copies the
' first row of MM_tblSetup into the properties, and ListSave sends every property with the login
' ID to MM_spSetup_Save on the shared JS_SVR object.
Option Strict Off
Imports Welvotro.Libs
Public Class MM_clsSetup
    Public Property IsNormVer As Boolean
    Public Property IsNormNear As Boolean
    Public Property IsLossME As Boolean
    Public Property IsLossMF As Boolean
    Public Property IsScrapMF As Boolean
    ''' <summary>Overrun allowed on MO/MR lines, in percent; negative turns the check off.</summary>
    Public Property OverMO As Decimal
    Public Property OverMR As Decimal
    Public Property IsDirectSO As Boolean

    ''' <summary>
    ''' OverMO, OverMR and IsDirectSO are not set here, so they start at 0 and False.
    ''' </summary>
    Public Sub New()
        IsNormVer = True
        IsNormNear = True
        IsLossME = False
        IsLossMF = False
        IsScrapMF = False
    End Sub

    Public Sub ListGet()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' TOP(1) has no ORDER BY, so a single row is expected; with no row every property
            ' keeps its current value.
            .SqlText = "SELECT TOP(1) * FROM MM_tblSetup"
            .SqlParaClear()
            Dim DT As DataTable = .ReturnDataTable()

            If (Not DT Is Nothing) AndAlso DT.Rows.Count > 0 Then
                ' Columns are assigned by implicit conversion under Option Strict Off, with no
                ' null fallback as in MM_clsDefault.ListGet.
                IsNormVer = DT.Rows(0)("IsNormVer")
                IsNormNear = DT.Rows(0)("IsNormNear")
                IsLossME = DT.Rows(0)("IsLossME")
                IsLossMF = DT.Rows(0)("IsLossMF")
                IsScrapMF = DT.Rows(0)("IsScrapMF")
                OverMO = DT.Rows(0)("OverMO")
                OverMR = DT.Rows(0)("OverMR")
                IsDirectSO = DT.Rows(0)("IsDirectSO")
            End If
        End With
    End Sub

    ''' <summary>
    ''' All flags are sent on every call, so unloaded properties are saved with their
    ''' constructor values.
    ''' </summary>
    Public Function ListSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@IsNormVer", IsNormVer)
            .SqlParaAdd("@IsNormNear", IsNormNear)
            .SqlParaAdd("@IsLossME", IsLossME)
            .SqlParaAdd("@IsLossMF", IsLossMF)
            .SqlParaAdd("@IsScrapMF", IsScrapMF)
            .SqlParaAdd("@OverMO", OverMO)
            .SqlParaAdd("@OverMR", OverMR)
            .SqlParaAdd("@IsDirectSO", IsDirectSO)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ' The Boolean result is whatever ExecNonTrans reports for the procedure call.
            ListSave = .ExecNonTrans()
        End With
    End Function
End Class
