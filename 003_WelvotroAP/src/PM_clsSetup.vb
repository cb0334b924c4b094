' Keeps the PM setup record: DataGet copies the first row of PM_tblSetup into the properties, and
' DataSave sends all of them, plus the login ID as creator, to PM_spSetup_Save through the shared
' JS_SVR object.
Option Strict Off
Imports Welvotro.Libs
Public Class PM_clsSetup
    Public Property IsCRS As Boolean
    Public Property IsUsePPM As Boolean
    Public Property IsLockPPM As Boolean
    Public Property iEarlyPVI As Byte
    Public Property IsMonPVI As Boolean
    Public Property NoneVatAcctID As String

    ''' <summary>
    ''' Defaults are an empty account and every flag off, and these are what DataSave sends if
    ''' DataGet found no row.
    ''' </summary>
    Public Sub New()
        NoneVatAcctID = ""
        IsUsePPM = False
        IsLockPPM = False
        IsCRS = False
        iEarlyPVI = 0
        IsMonPVI = False
    End Sub

    Public Sub DataGet()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM PM_tblSetup"
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable()

            ' No row leaves the defaults in place; values are taken by implicit conversion, so
            ' iEarlyPVI must fit a Byte, 0 to 255.
            If (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                NoneVatAcctID = dt.Rows(0)("NoneVatAcctID")
                IsUsePPM = dt.Rows(0)("IsUsePPM")
                IsLockPPM = dt.Rows(0)("IsLockPPM")
                IsCRS = dt.Rows(0)("IsCRS")
                iEarlyPVI = dt.Rows(0)("iEarlyPVI")
                IsMonPVI = dt.Rows(0)("IsMonPVI")
            End If
        End With
    End Sub

    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@NoneVatAcctID", NoneVatAcctID)
            .SqlParaAdd("@IsUsePPM", IsUsePPM)
            .SqlParaAdd("@IsLockPPM", IsLockPPM)
            .SqlParaAdd("@IsCRS", IsCRS)
            .SqlParaAdd("@iEarlyPVI", iEarlyPVI)
            .SqlParaAdd("@IsMonPVI", IsMonPVI)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            DataSave = .ExecNonTrans
        End With
    End Function
End Class
