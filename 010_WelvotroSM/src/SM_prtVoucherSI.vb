' Prints sales invoice vouchers. The user picks a report kind in an option group, and each change
' reloads the report-layout combo for that kind. On print, a stored procedure chosen by the kind
' prepares the output for the current session. Only if that call succeeds are the form's choices
' copied into the shared MenuAllow.ParaFR and the report shown. Option Compare Text makes VB
' string comparisons in this file, such as the Select Case in RunSP, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.AP, Welvotro.CL, Welvotro.FR, Welvotro.SVR

Public Class SM_prtVoucherSI : Inherits JS_Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Refills the layout combo for the current report kind and clears its text, so no layout from
    ''' the previous kind stays shown.
    ''' </summary>
    Private Sub RptLoad()
        Dim cls As New FR_cmbReportList
        With cls
            .Combo = cmbReportID
            .ReportID = CStr(optReport.EditValue)
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

    ''' <summary>
    ''' Any kind not listed, for example SI1 or SI2, runs SM_prtDelivery. GJ1 and InvVat each add
    ''' one extra parameter and InvIT adds none. Returning False stops printing.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Clearing first keeps parameters from an earlier call on JS_SVR out of this one.
            .SqlParaClear()

            Select Case optReport.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "InvVat"
                    .SqlText = "GA_prtInvoice"
                    .SqlParaAdd("@TransID", "SI")
                Case "InvIT"
                    .SqlText = "IM_prtInvoice"
                Case Else
                    .SqlText = "SM_prtDelivery"
            End Select
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return (.ExecNonTrans)
        End With
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cls As New CL_cmbBankAcno
        With cls
            .Combo = cmbBankAcnoID
            ' Only unlocked bank accounts are offered.
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        If SetupAD.CZID.StartsWith("SR") Then
            chkIsHideAddr.Visible = True
        End If

        ' Item 0 is the option that Ctrl+1 selects as SI1, so SI2 becomes the default instead.
        If DefaultSM.IsOnlyQty Then
            optReport.Properties.Items(0).Enabled = False
            optReport.EditValue = "SI2"
        End If

        ' Item 2 is the InvVat option, guarded the same way by Ctrl+3.
        optReport.Properties.Items(2).Enabled = JS_SetupAP.iInvVatE = 0 AndAlso Not MenuAllow.ParaFR.IsChecked
        RptLoad()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.D1, Keys.NumPad1
                    If optReport.Properties.Items(0).Enabled Then optReport.EditValue = "SI1"
                Case Keys.D2, Keys.NumPad2
                    optReport.EditValue = "SI2"
                Case Keys.D3, Keys.NumPad3
                    If optReport.Properties.Items(2).Enabled Then optReport.EditValue = "InvVat"
                ' Only the top-row 4 key works here, not the keypad 4.
                Case Keys.D4
                    optReport.EditValue = "GJ1"
            End Select
        End If
    End Sub

    Private Sub optReport_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    ''' <summary>
    ''' The bank account applies only to InvVat, though its values are copied on every print.
    ''' </summary>
    Private Sub SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optReport.SelectedIndexChanged
        If optReport.EditValue.Equals("InvVat") Then
            cmbBankAcnoID.Enabled = True
        Else
            cmbBankAcnoID.Enabled = False
        End If
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' With an empty layout list, printing goes on without validation and with no row ID.
        If cmbReportID.ItemCount > 0 Then
            If JS_ErrorValidate(cmbReportID, "") Then Return
        End If
        If Not RunSP() Then Return

        ' Set only after the procedure succeeded, so a failed run leaves the dialog result
        ' unchanged.
        DialogResult = DialogResult.OK

        With MenuAllow.ParaFR
            .ReportID = CStr(optReport.EditValue)
            .PeriodID1 = CStr(cmbBankAcnoID.GetColumnValue("BankNo"))
            .OptionText = CStr(cmbBankAcnoID.GetColumnValue("BankName"))
            .ReportRowID = CStr(cmbReportID.GetColumnValue("MRowID"))

            ' Hiding the address is passed as 1, showing it as 0.
            .iReport = CInt(IIf(chkIsHideAddr.Checked, 1, 0))
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd

        End With
        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub
End Class
