' Lets the user pick a purchase-order voucher report layout, a signer, an optional bank account
' and, for setup code PMP, a margin, then prepares the data and shows the report. Load fills the
' signer and unlocked-bank-account combos and sets the margin; RptLoad refills the layout list
' whenever the report option changes. Printing first runs the PM_prtOrder procedure, and only if
' it succeeds are the shared MenuAllow.ParaFR report settings filled and the report shown.
Option Compare Text

Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class PM_prtVoucherPO

    Private Sub RptLoad()
        Dim ocmb = New FR_cmbReportList With {.Combo = cmbReportID, .ReportID = optReport.EditValue}
        ocmb.DataLoad()
        ' Clearing the text leaves no layout preselected after each reload.
        cmbReportID.Text = ""
        nudMargin.Visible = SetupAD.CZID.Equals("PMP")
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_prtOrder"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@SignID", cmbSigner.Text)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False

        Dim osgn As CL_cmbSigner
        Dim oBankAcno As CL_cmbBankAcno
        osgn = New CL_cmbSigner With {.Combo = cmbSigner}
        osgn.DataLoad()

        ' Only accounts with IsLocked=0 are offered.
        oBankAcno = New CL_cmbBankAcno With {.Combo = cmbBankAcnoID, .Where = "WHERE (IsLocked=0)"}
        oBankAcno.DataLoad()

        ' Under Option Compare Text this match ignores case, unlike the Equals check in RptLoad.
        Select Case SetupAD.CZID
            Case "PMP"
                nudMargin.Value = 5
            Case Else
                ' Outside PMP the margin stays 0, so ParaFR.iReport receives 0.
                lblMargin.Visible = False
                nudMargin.Value = 0
        End Select

        RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        RptLoad()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim oMn = New JS_MenuAllow With {.MenuID = "CLSN", .UserID = JS_Common.JS_LoginID, .BranchID = JS_Common.JS_BranchID}
        oMn.AllowGet()
        Dim ofrm = New CL_frmSigner With {.MenuAllow = oMn}
        ofrm.ShowDialog()
        ' Reloading picks up signers added or changed in the dialog.
        cmbSigner.ReLoad()
        ofrm.Dispose()
        ofrm = Nothing
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' The layout is validated only when the list has entries; a failed validation stops
        ' printing.
        If cmbReportID.ItemCount > 0 AndAlso JS_ErrorValidate(cmbReportID, "") Then Return
        If Not RunSP() Then Return
        DialogResult = DialogResult.OK
        With MenuAllow.ParaFR
            .ReportID = optReport.EditValue
            .IsFooterPrt = JS_Common.JS_SetupAP.IsFooterPrt
            .iReport = nudMargin.Value
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsSignature = MenuAllow.IsAP OrElse MenuAllow.IsAdd
            ' VND amounts print with 0 decimals, other currencies use DecOrgl.
            .iDecCZ = IIf(.AbcID.Equals("VND"), 0, JS_Common.JS_SetupAP.DecOrgl)
            ' With no account selected BankInfo is left untouched; otherwise it reads "BankNo -
            ' BankName - BankBranch".
            If cmbBankAcnoID.ItemIndex >= 0 Then
                .BankInfo = cmbBankAcnoID.GetColumnValue("BankNo")
                .BankInfo &= " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo &= " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            End If
        End With

        FR_MenuFR.ReportShow(MenuAllow.ParaFR)
    End Sub

End Class
