' Sets up and prints voucher reports chosen with optReport. On load it fills the bank account
' combo with unlocked accounts, adjusts the report options from JS_SetupAP.iInvVatE and loads the
' report list, which reloads on every option change. The bank combo is enabled only for "InvVat".
' Printing validates the report choice, runs the option's stored procedure, then fills
' MenuAllow.ParaFR and shows the report.
Option Compare Text
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SS
Imports DevExpress.XtraPivotGrid
Imports Welvotro.FR
Imports Welvotro.EV
Imports Welvotro.AP

Public Class SM_prtVoucherSV

    Private Sub RptLoad()
        Dim [oR] As New FR_cmbReportList
        With [oR]
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

	Private Function RunSP() As Boolean
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlParaClear()
			Select Case optReport.EditValue
				Case "GJ1"
					.SqlText = "GA_prtEntry1"
					.SqlParaClear()
					.SqlParaAdd("@OffsetID", "")
				Case "InvVat"
					.SqlText = "GA_prtInvoice"
					.SqlParaAdd("@TransID", "SV")
			End Select
			.SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			Return .ExecNonTrans
		End With
	End Function

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim oB As New CL_cmbBankAcno
		With oB
			.Combo = cmbBankAcnoID
			.Where = "WHERE (IsLocked=0)"
			.DataLoad()
		End With

		'Hóa đơn
        optReport.Properties.Items(0).Enabled = JS_SetupAP.iInvVatE = 0
        If JS_SetupAP.iInvVatE > 0 Then
            optReport.EditValue = "GJ1"
		End If
		' Loads the report list for the option as it stands after any switch.
		RptLoad
    End Sub

	Private Sub optReport_EditValueChanged(sender As Object, e As System.EventArgs) Handles optReport.EditValueChanged
		RptLoad
	End Sub

	Private Sub SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles optReport.SelectedIndexChanged
		'Hóa đơn
		If optReport.EditValue.Equals("InvVat") Then
			cmbBankAcnoID.Enabled = True
		Else
			cmbBankAcnoID.Enabled = False
		End If
	End Sub


#Region " Xử lý gọi từ Menu"
    Private Sub ClickPrint(sender As System.Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
		' Validation runs only when the report list has items.
		If cmbReportID.ItemCount > 0 AndAlso JS_ErrorValidate(cmbReportID, "") Then Return
		' Parameters are filled and the report shown only after the stored procedure returns True.
		If Not RunSP Then Return

        Me.DialogResult = DialogResult.OK
        With MenuAllow.ParaFR
			.IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportID = optReport.EditValue
			' Bank values are taken even when the bank combo is disabled.
			.PeriodID1 = cmbBankAcnoID.GetColumnValue("BankNo")
			.OptionText = cmbBankAcnoID.GetColumnValue("BankName")
			.ReportRowID = CStr(cmbReportID.GetColumnValue("MRowID"))
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
        End With
        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub
#End Region

End Class
