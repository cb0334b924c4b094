' Handles the voucher form's debt button and the Enter key in the PR ID box. The debt button
' checks the voucher first and opens a multi-select balance dialog filled from the header fields.
' On OK it reloads the detail data from the dialog's session and rebinds both the detail grid and
' the VAT grid. The tools panel is kept from closing on outside clicks while the dialog is open.
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class CB_frmVoucher
    Inherits JS_Form

    Private Sub btnDebt_Click(sender As Object, e As EventArgs) Handles btnDebt.Click
        If Not BefSave(1) Then Exit Sub
        If dgvDetail.RowCount = 0 Then AddRow(True)
        flpTools.Options.CloseOnOuterClick = False
        Using frmDebtBal As New AP_frmDebtBal
        With frmDebtBal
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = cmbObjectID.Text
            .DebtObjName = txtObjectName.Text
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .IsBal = True
            .IsMultiSelect = True
            If .ShowDialog = DialogResult.OK Then
                JS_WaitFormShow()
                JS_DelRow(List.DetailData, "AccountID", "", 4)
                List.SessionID = .SessionID
                List.RefLoad()
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtPRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPRID.KeyDown
        ' Pressing Enter runs the same handler as clicking the PR ID button.
        If e.KeyCode = Keys.Enter Then btnPRID_Click(btnPRID, New EventArgs())
    End Sub
End Class
