' Print-options dialog for a sales-order voucher. On load it fills the signer and unlocked
' bank-account combos, sets the margin from the setup's CZID, and lists the layouts for the chosen
' report option. On print it checks the layout choice and runs SM_prtOrder with the session,
' signer and output name. It then fills the shared ParaFR parameters and hands them to
' FR_MenuFR.ReportShow.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class SM_prtVoucherSO
    Inherits JS_Form


    Private Sub RptLoad()
        With New CL.FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With

        ' Clears the text after each reload so a layout from the previous report option does not
        ' stay shown.
        cmbReportID.Text = ""

        ' Only PMP setups see the margin box; this is re-checked whenever the report option
        ' changes.
        nudMargin.Visible = AP.AP_Shared.SetupAD.CZID.Equals("PMP")
    End Sub
#Region "Run SP"
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtOrder"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@SignID", cmbSigner.Text)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Personal
        With New CL.CL_cmbSigner
            .Combo = cmbSigner
            .DataLoad()
        End With

        'BankAcno
        With New CL.CL_cmbBankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' PMP starts with a margin of 5. Every other setup gets 0 and a hidden label, so iReport
        ' later receives 0.
        Select Case AP.AP_Shared.SetupAD.CZID
            Case "PMP"
                nudMargin.Value = 5
            Case Else
                lblMargin.Visible = False
                nudMargin.Value = 0
        End Select
        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim MA As New JS_MenuAllow
        With MA
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            .IsEdit = True
        End With

        Dim FR As New CL.CL_frmSigner
        With FR
            .MenuAllow = MA
            .ShowDialog()

            ' Reloads the signer list so changes made in the dialog show at once.
            cmbSigner.ReLoad()
        End With
        FR.Dispose()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The layout check runs only when layouts exist; with an empty list, printing goes ahead
        ' without one.
        If cmbReportID.ItemCount > 0 Then
            Dim B = JS_ErrorValidate(cmbReportID, "") : If B Then Exit Sub
        End If

        ' A failed stored procedure stops printing before DialogResult or any report parameter is
        ' set.
        If Not RunSP() Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK

        With MenuAllow.ParaFR
            .iReport = CInt(nudMargin.Value)
            .ReportID = optReport.EditValue
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
            ' BankInfo is only written when an account is picked, built as "BankNo - BankName -
            ' BankBranch".
            If cmbBankAcnoID.ItemIndex >= 0 Then
                .BankInfo = cmbBankAcnoID.GetColumnValue("BankNo")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            End If
        End With
        FR.FR_MenuFR.ReportShow(MenuAllow.ParaFR)

    End Sub

End Class
