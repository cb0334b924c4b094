Option Compare Text

Public Class CB_prtVoucherBR
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR
    Public Property OrglID As String

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On failure the dialog stays open and no report is shown.
        If Not RunSP() Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            .ReportID = CType(JS_RadioGroup1.EditValue, String)
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            ' Only exactly "VND" (Equals is case-sensitive) gives 0 decimals, otherwise
            ' SetupAP.DecOrgl; OrglID must be set before printing.
            .iDecCZ = CType(IIf(OrglID.Equals("VND"), 0, Libs.JS_Common.SetupAP.DecOrgl), Byte)
        End With

        FR.MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Drop parameters left over from an earlier command.
            .SqlParaClear()

            ' Compared ignoring case; any value but GJ1, including the default BR, prints the
            ' voucher itself.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case Else
                    .SqlText = "CB_prtVoucher1"
                    .SqlParaAdd("@EntryID", "")
            End Select
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

End Class
