' Prints a voucher report whose variant is picked with optReport. Each load or change of that
' option refills cmbReportID with that variant's report list. On print, the selection and options
' are written into the shared MenuAllow.ParaFR, and the SM_prtMaster stored procedure runs with
' its session and iReport values. Only if that succeeds is the dialog marked OK and the report
' shown from ParaFR.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class SM_prtVoucherSM
#Region "Init form"

    Private Sub RptLoad()
        With New CL.FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With
        ' The text is blanked after each refill, so nothing from the previous option stays shown.
        cmbReportID.Text = ""
    End Sub

#End Region

#Region "Init from SP"
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtMaster"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@iReport", MenuAllow.ParaFR.iReport)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The result of ExecNonTrans is returned; ClickPrint stops on False.
            RunSP = .ExecNonTrans()
        End With
    End Function

#End Region

#Region "Form event"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

#End Region

#Region "Xem in"
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Validation runs only when the list has items, so an empty list goes straight on to
        ' printing.
        If cmbReportID.ItemCount > 0 Then
            If JS_ErrorValidate(cmbReportID, "") Then Exit Sub
        End If
        With MenuAllow.ParaFR
            .ReportID = optReport.EditValue
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
            ' The value "SM1" gives iReport 1, and any other value gives 2. RunSP reads this, so
            ' ParaFR must be filled before it runs.
            If optReport.EditValue.Equals("SM1") Then
                .iReport = 1
            Else
                .iReport = 2
            End If
        End With
        If Not RunSP() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub


#End Region

End Class
