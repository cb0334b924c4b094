' Print dialog for ST vouchers. The report option selects a report ID, which fills the list of
' layouts and also chooses the stored procedure that prepares the print data for the session in
' MenuAllow.ParaFR. The report is shown only when list validation and that procedure both pass.
Option Compare Text
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class SM_prtVoucherST : Inherits JS_Form

    ''' <summary>
    ''' Reloads the layouts that belong to the selected option, then blanks the shown text so a
    ''' layout from the previous option is not left displayed.
    ''' </summary>
    Private Sub RptLoad()
        With New FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = CStr(optReport.EditValue)
            .DataLoad()
        End With

        cmbReportID.Text = ""
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
        If AP_Shared.DefaultSM.IsOnlyQty Then
            ' Item 0 is ST1; quantity-only setups cannot print it, so ST2 is selected instead.
            optReport.Properties.Items(0).Enabled = False
            optReport.EditValue = "ST2"
        End If
        optReport.Properties.Items(2).Enabled = JS_SetupAP.iInvVatE = 0
        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The list is validated only when it has items, so an empty list lets printing go on with
        ' no layout row chosen.
        If If(cmbReportID.ItemCount > 0, JS_ErrorValidate(cmbReportID, ""), False) Then Exit Sub
        ' The data must be prepared before the report opens; if the procedure fails, the dialog
        ' stays open.
        If RunSP() = False Then Exit Sub

        DialogResult = System.Windows.Forms.DialogResult.OK
        ' ParaFR carries the report ID, layout row and signature flag to ReportShow; its SessionID
        ' is the same one RunSP passed to the procedure.
        With MenuAllow.ParaFR
            .ReportID = CStr(optReport.EditValue)
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = CStr(cmbReportID.GetColumnValue("MRowID"))
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
        End With

        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' Option Compare Text makes these cases ignore letter case. Any other option, such as
            ' ST1 or ST2, runs SM_prtDelivery.
            Select Case optReport.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "InvVat"
                    .SqlText = "GA_prtInvoice"
                    .SqlParaAdd("@TransID", "ST")
                Case Else
                    .SqlText = "SM_prtDelivery"
            End Select

            ' Each branch gets these two parameters after its own, so every procedure receives
            ' SessionID and JS_OutputName.
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
End Class
