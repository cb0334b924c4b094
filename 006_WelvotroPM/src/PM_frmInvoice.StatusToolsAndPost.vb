' Sets up the invoice form's controls whenever the action bar status changes, and runs a popup of
' tools on the detail tab that load a PI document into the item grid or show debt balances. The
' status handler enables the list and find bar when CanClose is true and the editing fields when
' it is false, then applies per-status rules. The popup tools turn CloseOnOuterClick off while a
' dialog or load runs, then turn it back on. Posting starts on the background worker, moves back
' to the UI thread, and calls Dev.EntryPost.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class PM_frmInvoice
    Inherits JS_Form

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose

        btnRate.Enabled = Not CanClose
        btnAutoID.Enabled = False
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        ' IIf evaluates both branches, but only the result matters. With VND the rate is always
        ' disabled; with any other currency it is enabled only when CanClose is false.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvItem
            ' The grid is editable only for statuses ordered after View; View and anything below
            ' it stay read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > eStatus.View, False, True)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case eStatus.View
                ' If the branch row has no IsEdit value, the default 0 disables auto numbering.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)

            Case eStatus.Add
                tabList.SelectedTabPage = pageDoc

                btnAutoID.Enabled = True
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()

            Case eStatus.Edit
                tabList.SelectedTabPage = pageDoc
                ' In Edit this overrides the earlier rule, so the rate follows the currency alone
                ' and ignores CanClose.
                nudOrglRate.Enabled = Not cmbOrglID.Text.Equals("VND")
                slkObjectID.Enabled = False
                cmbOrglID.Enabled = False
                slkDebtObjID.Enabled = False
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()

        End Select
    End Sub

#Region "TOOLS - CHUNG TU THANH TOAN DE NGHI"
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            ' Loading a PI needs at least Add status, while the balance viewer is already
            ' available in View.
            txtPIID.Enabled = iStatus >= eStatus.Add
            btnPIID.Enabled = iStatus >= eStatus.Add
            btnDebtBal.Enabled = iStatus >= eStatus.View

            txtPIID.Focus()
        End If
    End Sub

    Private Sub btnDebtBal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDebtBal.Click
        ' In an editing status, BefSave must succeed before the balance dialog opens.
        If iStatus > eStatus.View AndAlso Not BefSave(eStatus.View) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Using _fDebtBal As New AP_frmDebtBal
            With _fDebtBal
                .TransID = MenuAllow.MenuID
                .BranchID = cmbBranchID.Text
                .iData = cmbiData.Text
                .DebtObjID = slkDebtObjID.Text
                .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
                .DebtAcctID = "%"

                .RefDate = cldDocumentDate.DateTime
                .IsBal = True
                .IsViewOnly = True

                ' The dialog is view-only, so its result is not used.
                If .ShowDialog = DialogResult.OK Then

                End If
            End With
        End Using

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnPIID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPIID.Click
        ' Stops if BefSave fails or if JS_ErrorValidate returns True for txtPIID.
        If Not BefSave(eStatus.View) OrElse JS_ErrorValidate(txtPIID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtPIID.Text
        PI_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtPIID_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPIID.KeyDown
        ' Enter goes through the button handler, so the same checks apply.
        If e.KeyCode = Keys.Enter Then btnPIID_Click(btnPIID, New EventArgs)
    End Sub
    Private Sub txtPIID_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtPIID.ButtonClick
        If Not BefSave(eStatus.View) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Using _fPI As New PM_frmInvoiceGPI
        With _fPI
            .iData = cmbiData.Text
            .ObjectID = slkObjectID.Text
            .DebtObjID = slkDebtObjID.Text
            .OrglID = cmbOrglID.Text
            .PIDate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                ' The ID and session are copied only when the picker returns OK; cancelling leaves
                ' the current values unchanged.
                txtPIID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID

                PI_Load()
            End If
        End With
        End Using

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub PI_Load()
        JS_WaitFormShow()

        ' Header info is fetched before the items, and List.ItemData is then rebound to the grid.
        ' Afterwards the party and currency selectors are locked, as in Edit.
        List.InfoPI_Get(txtPIID.Text)
        List.ItemPI_Get()
        dgcItem.DataSource = List.ItemData

        slkObjectID.Enabled = False
        cmbOrglID.Enabled = False
        slkDebtObjID.Enabled = False
        JS_WaitFormClose()
    End Sub
#End Region

    Private Sub RunWorkerStart(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgrWorker.DoWork
        ' DoWork runs on a worker thread, so CallPost marshals itself back to the UI thread before
        ' touching the form.
        CallPost()
    End Sub
    Public Delegate Sub CallBack()
    Private Sub CallPost()
        If InvokeRequired Then
            Dim d As New CallBack(Sub() CallPost())
            If d Is Nothing Then Exit Sub
            Invoke(d)
            Exit Sub
        End If

        ' The wait form closes before posting starts.
        JS_WaitFormClose()
        Try
            Dev.EntryPost(List.ListPosition)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
