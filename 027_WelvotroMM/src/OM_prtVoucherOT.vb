' Prints a voucher report whose data comes from one of three stored procedures, chosen by the
' radio group's value in RunSP, then closes with OK and shows the report. Option Compare Text
' makes the Select Case string matches case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class OM_prtVoucherOT
    Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If RunSP() = False Then Return
        DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            ' "GJ1" and "GJ2" share the GJ1 layout; they differ only in the @OffsetID passed to
            ' the procedure.
            If {"GJ1", "GJ2"}.Contains(JS_RadioGroup1.EditValue) Then .ReportID = "GJ1" Else .ReportID = JS_RadioGroup1.EditValue
            .IsFooterPrt = SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With

        MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Parameters are cleared before the branch, so each run sends only its own branch
            ' parameter plus the two added below.
            .SqlParaClear()
            ' For example, "GJ2" runs GA_prtEntry1 with @OffsetID "GC", "InvIT" runs IM_prtInvoice
            ' without an offset, and any unmatched value runs MM_prtProduct.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "GJ2"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "GC")
                Case "InvIT"
                    .SqlText = "IM_prtInvoice"
                Case Else
                    .SqlText = "MM_prtProduct"
            End Select
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
End Class
