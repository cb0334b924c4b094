' The option picks both the procedure's @IsPrgr flag and the report ID. MM_prtOrder fills the
' output for ParaFR.SessionID. On success the form sets OK and opens the preview.
Imports Welvotro.Libs

Public Class OM_prtVoucherOO
    Inherits Libs.JS_Form

    Public Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The procedure runs before ReportID is set, which is fine because RunSP reads the option
        ' straight from the radio group.
        If Not RunSP() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            .ReportID = JS_RadioGroup1.EditValue
            .IsFooterPrt = SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With
        FR.MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtOrder"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@SignID", "")
            ' Only OO2 sends 1; OO1 and OO3 send 0 and differ only by report ID. Equals here is
            ' case-sensitive.
            .SqlParaAdd("@IsPrgr", IIf(JS_RadioGroup1.EditValue.Equals("OO2"), 1, 0))
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonQuery
        End With
    End Function
End Class
