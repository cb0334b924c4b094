' Print dialog for vouchers: the option chooses the report kind, and each change reloads the
' layout combo for that kind. On print, a stored procedure fills output for the session before the
' report viewer opens with the chosen layout. Quantity-only setups lose the first option and start
' on "PI2".
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.CL
Imports Welvotro.AP

Public Class PM_prtVoucherPI

    Private Sub RptLoad()

        With New FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With

        ' Blanked after reloading so no layout from the previous kind stays shown.
        cmbReportID.Text = ""

    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' "GJ1" runs the entry procedure with an empty offset; any other kind runs the receive
            ' procedure, with @IsAmount True only for "PI1".
            Select Case optReport.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case Else
                    .SqlText = "PM_prtReceive"
                    .SqlParaAdd("@IsAmount", optReport.EditValue.Equals("PI1"))
            End Select

            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If AP_Shared.DefaultPM.IsOnlyQty = True Then
            optReport.Properties.Items(0).Enabled = False
            optReport.EditValue = "PI2"
        End If

        '==Finally
        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The combo is checked only when it has items; with an empty list printing goes on without
        ' a layout.
        If cmbReportID.ItemCount > 0 AndAlso JS_Funs.JS_ErrorValidate(cmbReportID, "") Then Return

        ' The report is shown only when the procedure succeeds.
        If Not RunSP() Then Return

        DialogResult = DialogResult.OK
        With MenuAllow.ParaFR
            .ReportID = optReport.EditValue
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
        End With

        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub


End Class
