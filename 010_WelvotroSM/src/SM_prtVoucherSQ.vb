' Prints a quote voucher: the user picks a signer, an unlocked bank account and a report layout,
' and printing then runs the stored procedure SM_prtQuote. Only when that procedure succeeds does
' ClickPrint fill MenuAllow.ParaFR with the report settings and hand them to FR_MenuFR.ReportShow.
' The layout list depends on optReport, so RptLoad runs when the form loads and again whenever
' optReport changes.
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class SM_prtVoucherSQ

#Region "Function & Sub"

    ''' <summary>
    ''' Refills the layout combo for the current optReport value, then clears its text so the
    ''' previous report's layout is not left showing.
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
    ''' Clears the old parameters on the shared JS_SVR before adding new ones, and returns the
    ''' ExecNonTrans result that ClickPrint uses to decide whether to continue.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtQuote"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@SignID", cmbSigner.Text)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim cls As New CL_cmbSigner
        With cls
            .Combo = cmbSigner
            .DataLoad()
        End With

        Dim clsBank As New CL_cmbBankAcno
        With clsBank
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Runs last, so the layout list matches optReport's starting value.
        RptLoad()

    End Sub
    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim SignerAllow As New JS_MenuAllow
        With SignerAllow
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Using frm As New CL_frmSigner
            With frm
                .MenuAllow = SignerAllow
                .ShowDialog()

                ' Reloads after the dialog closes so that edited signers show up.
                cmbSigner.ReLoad()
            End With
        End Using
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Dim IsError As Boolean
        'Check việc nhập liệu
        If cmbReportID.ItemCount > 0 Then IsError = JS_Funs.JS_ErrorValidate(cmbReportID, "") Else IsError = False
        If IsError Then Exit Sub
        If Not RunSP() Then Exit Sub
        DialogResult = DialogResult.OK

        With MenuAllow.ParaFR
            .iReport = 0
            .ReportID = CStr(optReport.EditValue)
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
            .ReportRowID = CStr(cmbReportID.GetColumnValue("MRowID"))
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd

            ' BankInfo becomes "BankNo - BankName - BankBranch" and is left unchanged when no
            ' account is selected.
            If cmbBankAcnoID.ItemIndex >= 0 Then
                .BankInfo = CStr(cmbBankAcnoID.GetColumnValue("BankNo"))
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            End If
        End With
        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub

End Class
