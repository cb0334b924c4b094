' Builds the slide-out entry panel and the tools popup of the liquidation form, and wires up their
' buttons. EntryBarLoad places EntryBar inside FlyoutPanel, anchored to the left of tabList, and
' hooks three of its events. The before and after button events keep the panel open while an entry
' button works. Status changes flow back into the form's combos and list binding. The tools popup
' enables Excel import or invoice printing from iStatus, and each action checks its own conditions
' again.
Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.Libs

Partial Public Class FA_frmLiquidation
    Inherits Libs.JS_Form

    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
        End With

        ' The before and after pair brackets each entry button's work, so an outer click in
        ' between does not slide the panel shut.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = PopupToolWindowAnchor.Left
            .Options.AnimationType = PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        Me.FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        Me.FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        ' Copies iClosed and iApp from the bar into the combos, then commits the pending edit on
        ' ListBind.
        Me.cmbiClosed.Text = Me.EntryBar.iClosed
        Me.cmbiApp.Text = Me.EntryBar.iApp
        Me.List.ListBind.EndEdit()
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.Options.CloseOnOuterClick = True
        If Me.flpTools.IsPopupOpen Then
            Me.flpTools.HidePopup()
        Else
            Me.flpTools.ShowPopup()
            ' The buttons are reset each time the popup opens. With iStatus 2, Excel import is
            ' enabled and printing is not. With iStatus 1, only printing can be enabled, and only
            ' with print rights and iInvVatE above zero.
            Me.btnExcel.Enabled = (Me.iStatus > 1)
            Me.btnInvE.Enabled = (Me.iStatus = 1 AndAlso Me.MenuAllow.IsPrt AndAlso JS_Common.SetupAP.iInvVatE > 0)
        End If
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Import runs only when BefSave(1) returns True, and the popup stays open while the dialog
        ' is up.
        If BefSave(1) = False Then Exit Sub
        Me.flpTools.Options.CloseOnOuterClick = False
        Dim dlgExcel As New AP_ImportExcel
        With dlgExcel
            ' The workbook name comes from the menu ID, so MenuID FA01 gives FA01.xlsx.
            .Excel = Me.MenuAllow.MenuID & ".xlsx"
        End With
        If dlgExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An error in the import jumps to L0, and a successful run also falls through to L0,
            ' where Err.Number 0 gives an empty message. So the wait form closes on both paths,
            ' and only a failure shows a message box.
            On Error GoTo L0
            JS_WaitFormShow()
            ' The cmbOrglID and nudOrglRate values go into Calc.OrglCalc before Detail_Excel fills
            ' List.DetailData, which the grid is then rebound to.
            Calc.OrglCalc.OrglID = cmbOrglID.Text
            Calc.OrglCalc.OrglRate = nudOrglRate.Value
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            flpTools.HidePopup()
L0:
            Dim sErr As String = If(Err.Number = 0, "", Err.Description)
            JS_WaitFormClose()
            If sErr <> "" Then MsgBox(sErr, MsgBoxStyle.Exclamation)
        End If
        dlgExcel.Dispose()
        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnInvE_Click(sender As Object, e As EventArgs) Handles btnInvE.Click
        ' These guards repeat the rule used to enable btnInvE, so the action cannot run through
        ' another route. ListEdit runs only when EV_InvPrint returns True.
        If Me.iStatus <> 1 Then Exit Sub
        If JS_Common.SetupAP.iInvVatE = 0 Then Exit Sub
        If Not Me.MenuAllow.IsPrt Then Exit Sub
        If EV_InvPrint(Me.MenuAllow.Clone, Me.txtMRowID.Text, Me.cmbBranchID.Text) Then Me.List.ListEdit()
    End Sub

End Class
