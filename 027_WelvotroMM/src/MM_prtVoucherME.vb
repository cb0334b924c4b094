' Prints a voucher report once its data is prepared. The radio group's selected value picks a
' stored procedure, which runs against ParaFR.SessionID. Only if that run succeeds does the form
' close with OK and pass the same value as ReportID to FR.MenuFR.ReportShow.
Option Compare Text
Imports Welvotro.Libs

Public Class MM_prtVoucherME
    Inherits Libs.JS_Form

    Public Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A failed procedure run leaves the dialog open with no DialogResult and shows no report.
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
            .SqlParaClear()
            ' Because of Option Compare Text, these cases match regardless of letter case. Any
            ' other value falls through to IM_prtMove.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "InvIT"
                    .SqlText = "IM_prtInvoice"
                Case Else
                    .SqlText = "IM_prtMove"
            End Select
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
End Class
