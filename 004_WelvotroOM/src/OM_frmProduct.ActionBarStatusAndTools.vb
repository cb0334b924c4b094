' Option Compare Text makes the string comparisons in this file case-insensitive, including the
' Select Case tests on button and menu tags. The partial class drives the document form's
' mode-dependent UI and its detail recalculation: the action bar's status change sets which
' controls are enabled for the current iStatus, and the header buttons, tool popup and barcode
' popup load or rebuild the F, S, M and V item sets held by List. Most data operations first give
' List a fresh SessionID, save the F rows with ItemFSave, and only then run a List calculation and
' rebind the grids. A failed ItemFSave stops that chain. flpTools.Options.CloseOnOuterClick is
' switched off while modal dialogs or loads run and switched back on afterwards. IsLoading keeps
' the Calc actions from running again before the current one finishes.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraEditors

Partial Public Class OM_frmProduct
    Inherits Welvotro.Libs.JS_Form

#Region "ActionBar"

    ''' <summary>
    ''' Resets the form for the new iStatus. dgcList and the find bar take CanClose, while the three
    ''' Calc buttons and txtDevAddr take its opposite, so the two groups are never enabled at the
    ''' same time.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        IsFromSS = False

        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        btnCalcF.Enabled = Not CanClose
        btnCalcS.Enabled = Not CanClose
        btnCalcM.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        LockControl()

        ' These checks come after LockControl and only ever set False, so they can switch cmbiData
        ' and cldEntryTime off but never back on.
        If Not JS_Common.JS_SetupAP.IsDual Then
            cmbiData.Enabled = False
        End If

        If Not AP_Shared.SetupIM.IsEntryTime Then
            cldEntryTime.Enabled = False
        End If

        With dgvItemF
            ' The grid is read-only unless iStatus is above 1. For example, status 1 gives
            ' ReadOnly True, and status 2 or 3 gives False. Clearing the filter and the sorting on
            ' every status change makes each grid start from its bound row order.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvItemV
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            ' Unlike the other three grids, the V grid allows sorting only while CanClose is true.
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' Status 1 needs nothing beyond the common setup above.
        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                ' The document ID can be typed only when the transaction is not auto-numbered.
                ' Focus falls back to the date when the ID box is disabled.
                txtDocumentID.Enabled = Not List.Trans.IsAuto

                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' With chkIsHadOV checked, the header fields and tools are locked. With it
                ' unchecked, only the two group boxes and the inventory page are re-enabled, and
                ' every other control keeps the state set above.
                If chkIsHadOV.Checked Then
                    slkObjectID.Enabled = False
                    cmbiData.Enabled = False
                    chkIsWrap.Enabled = False
                    chkIsNoneCost.Enabled = False
                    chkIsNoneVat.Enabled = False
                    chkIsHadOV.Enabled = False
                    btnCalcF.Enabled = False
                    grbInherits.Enabled = False
                    grbTool.Enabled = False
                    pageInv.Enabled = False
                Else
                    grbInherits.Enabled = True
                    grbTool.Enabled = True
                    pageInv.Enabled = True
                End If
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Dispatches on the clicked item's Tag. "Info" opens the item card modally for this
        ' transaction and the current MRowID.
        Select Case sender.Tag
            Case "Copy" 'Copy
                Call Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                Dim frmItemCard As New AP.AP_frmItemCard
                With frmItemCard
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text
                    .ShowDialog(Me)
                End With

        End Select

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut goes through Copy, so the same AddEnable and status checks apply.
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub

    ''' <summary>
    ''' Copying is allowed only from status 1 and only when adding is enabled. The form switches to
    ''' status 2 before List.ListCopy runs.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()

        ' On every F row and every M row, RowID is overwritten with an empty string and iLocked
        ' with 0, and EndEdit commits each change. S and V rows are left as ListCopy produced
        ' them.
        For i As Integer = 0 To List.ItemFData.Rows.Count - 1
            With List.ItemFData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next

        For i As Integer = 0 To List.ItemMData.Rows.Count - 1
            With List.ItemMData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub

#End Region

#Region "Common function"

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        ' The header button's Tag is passed to SB_Form as its menu id.
        Call SB_Form(e.Button.Tag)
    End Sub

#End Region

#Region "Barcode"

    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad

    End Sub

    Private Sub EntryClear()
        ' Zeroes the three unit quantities on every F row and leaves QtyUM and all other columns
        ' unchanged.
        For Each row As DataRow In List.ItemFData.Rows
            row("QtyUM1") = 0
            row("QtyUM2") = 0
            row("QtyUM3") = 0
        Next
    End Sub

    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad

    End Sub

#End Region

#Region "Form Load"

    Private Sub SB_Form(menuid As String)
        ' Every menu id here needs status 2 or 3 and a passing BefSave(1) check.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub

        Select Case menuid
            Case "BC"
                ' Outer-click closing is off while the barcode popup is toggled. When the popup
                ' opens, the scanner gets the branch and transaction and takes focus.
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    With BarScan1
                        .EnableEntry = True
                        .BranchID = cmbBranchID.Text
                        .TransID2 = List.Trans.TransID
                        .Setfocus()
                    End With
                End If
                flpBarcode.Options.CloseOnOuterClick = True

            Case "SS"
                ' "SS" and "SB" differ only in the identity form they open. Each form gets a new
                ' session id. Only when the form reports ScanCount above 0 does List adopt that
                ' session and SB_Load run, so a dialog with no scans leaves the document
                ' unchanged.
                Dim frmIdentity As New SS.SS_frmIdentityWget
                With frmIdentity
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = cmbStageID.Text
                    .SessionID = JS_Funs.JS_NewID()
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        Call SB_Load()
                    End If
                End With

            Case "SB"
                Dim frmIdentity As New SS.SS_frmIdentityRget
                With frmIdentity
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = cmbStageID.Text
                    .SessionID = JS_Funs.JS_NewID()
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        Call SB_Load()
                    End If
                End With
        End Select
    End Sub

    Private Sub SB_Load()
        ' Any error jumps to ErrLoad. The label is also reached on success, so the wait form
        ' always closes, and the message box appears only when Err.Number is non-zero.
        On Error GoTo ErrLoad

        Call JS_Funs.JS_WaitFormShow()
        ' The MO id returned by ItemSS_Get is put in txtMOID and then passed to InfoMO_Get.
        txtMOID.Text = List.ItemSS_Get

        List.InfoMO_Get(txtMOID.Text)

        ' Each F row gets the default OffAcctID and is recalculated from CostOM before the grids
        ' are rebound. The M grid is not rebound here.
        For Each row As DataRow In List.ItemFData.Rows
            With row
                .Item("OffAcctID") = AP_Shared.DefaultMM.OffAcctID
                CalcF.CalcQty(row, "CostOM")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind

        tabDetail.SelectedTabPage = pageF

ErrLoad:
        Call JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then XtraMessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' "Tool" anchors the tools popup to the visible detail page and enables its controls by
        ' status. For example, at status 1 only the item balance and sum buttons are enabled. The
        ' MO and IR boxes also need Frw.IsDisable to return False for "OF2" and "OF3".
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True

                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    txtMOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OF2")
                    btnMOID.Enabled = txtMOID.Enabled
                    txtIRID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("OF3")
                    btnIRID.Enabled = txtIRID.Enabled
                    btnClear.Enabled = iStatus >= 2
                    btnPrice.Enabled = iStatus > 1
                    btnItemBal.Enabled = iStatus >= 1
                    btnSumF.Enabled = btnItemBal.Enabled
                    btnSumM.Enabled = btnItemBal.Enabled
                    txtMOID.Focus()
                End If
            Case "CalcS"
                ' The tab switches before the IsLoading check, so a repeated click still shows
                ' page S but does not start a second calculation.
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageS
                If IsLoading Then Exit Sub
                IsLoading = True

                With List
                    .SessionID = JS_Funs.JS_NewID
                    ' If saving the F rows fails, the code jumps to ErrLoad, which clears
                    ' IsLoading without recalculating.
                    If Not .ItemFSave Then GoTo ErrLoad
                    .ItemSCalc()

                    For Each row As DataRow In List.ItemFData.Rows
                        With row
                            ' Only rows whose IsScrap is true are recalculated from QtyUM1. Rows
                            ' that are not scrap keep their values.
                            If Not .Item("IsScrap") Then
                            Else
                                CalcMS.CalcQty(row, "QtyUM1")
                            End If
                        End With
                    Next

                End With
                dgcItemF.DataSource = List.ItemFBind
                dgcItemS.DataSource = List.ItemSBind
                dgcItemV.DataSource = List.ItemVBind

            Case "CalcM"

                If iStatus <= 1 Then Exit Sub
                ' The M calculation needs both the F check and the S check to pass before the tab
                ' switches or anything is saved.
                If Not IsCheckItemF() Then Exit Sub
                If Not IsCheckItemS() Then Exit Sub

                tabDetail.SelectedTabPage = pageM
                If IsLoading Then Exit Sub
                IsLoading = True

                With List
                    .SessionID = JS_Funs.JS_NewID
                    If Not .ItemFSave Then GoTo ErrLoad
                    ' After ItemMCalc, every M row is recalculated from QtyUM1. IsChangeF is then
                    ' cleared, marking the M set as rebuilt from the current F rows.
                    .ItemMCalc(AP_Shared.DefaultOM.ExpAcctID)

                    For Each row As DataRow In List.ItemMData.Rows
                        CalcMS.CalcQty(row, "QtyUM1")
                    Next

                End With
                dgcItemM.DataSource = List.ItemMBind

                List.IsChangeF = False

            Case "CalcV"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageV
                If IsLoading Then Exit Sub
                IsLoading = True

                With List
                    .SessionID = JS_Funs.JS_NewID
                    If Not .ItemFSave Then GoTo ErrLoad
                    ' ItemVCalc is followed by no per-row recalculation. Only the F, S and V grids
                    ' are rebound.
                    .ItemVCalc()
                End With

                dgcItemF.DataSource = List.ItemFBind
                dgcItemS.DataSource = List.ItemSBind
                dgcItemV.DataSource = List.ItemVBind
        End Select

' Reached by every case, whether it completes or a save fails, so IsLoading is always reset here.
ErrLoad:
        IsLoading = False
    End Sub

#End Region

#Region "Tools"

    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        ' Fetches prices into the F rows after saving them under a new session. Each F row is then
        ' recalculated from CostOM. The popup is hidden only on success, so a failed save leaves
        ' it open.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        With List
            .SessionID = JS_Funs.JS_NewID
            If Not .ItemFSave() Then GoTo ErrLoad
            .ItemOP_Get()
        End With

        For Each row As DataRow In List.ItemFData.Rows
            CalcF.CalcQty(row, "CostOM")
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind

        tabDetail.SelectedTabPage = pageF
        flpTools.HidePopup()

ErrLoad:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the three-unit summary dialog over the F rows, giving it the column names to use.
    ''' </summary>
    Private Sub btnSumF_Click(sender As Object, e As EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frmQty3 As New AP.AP_frmItemSum3
        With frmQty3
            .ItemData = List.ItemFData
            .FldItemID = "FItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "FColorID"
            .FldSizeID = "FSizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                For Each row As DataRow In List.ItemFData.Rows
                    With row
                        ' On OK, QtyUM takes the unit quantity whose unit id matches UMID. For
                        ' example, when UMID equals UMID2, QtyUM becomes QtyUM2. When no unit id
                        ' matches, QtyUM is left unchanged.
                        If .Item("UMID").Equals(.Item("UMID1")) Then
                            .Item("QtyUM") = .Item("QtyUM1")
                        ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                            .Item("QtyUM") = .Item("QtyUM2")
                        ElseIf .Item("UMID").Equals(.Item("UMID3")) Then
                            .Item("QtyUM") = .Item("QtyUM3")
                        End If
                    End With
                Next
                List.IsChangeF = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the two-unit summary dialog over the F rows. IsChangeF is set only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub btnSumF_MenuItemClick(sender As Object, e As EventArgs) Handles btnSumF.MenuItemClick
        flpTools.Options.CloseOnOuterClick = False
        Dim frmQty3 As New AP.AP_frmUMSum
        With frmQty3
            .ItemData = List.ItemFData
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then List.IsChangeF = True
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the same three-unit summary dialog over the M rows, using the M item, color and size
    ''' columns. No QtyUM copy follows.
    ''' </summary>
    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frmQty3 As New AP.AP_frmItemSum3
        With frmQty3
            .ItemData = List.ItemMData
            .FldItemID = "MItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "MColorID"
            .FldSizeID = "MSizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then List.IsChangeF = False
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Two-unit summary over the M rows. IsChangeF is set when the dialog returns OK.
    ''' </summary>
    Private Sub btnSumM_MenuItemClick(sender As Object, e As EventArgs) Handles btnSumM.MenuItemClick
        flpTools.Options.CloseOnOuterClick = False
        Dim frmQty3 As New AP.AP_frmUMSum
        With frmQty3
            .ItemData = List.ItemMData
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then List.IsChangeF = True
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Saves the F rows, then rebuilds the M rows through ItemMClear with the default store and
    ''' expense account. The M grid is rebound and IsChangeF is cleared, as after CalcM.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        flpTools.Options.CloseOnOuterClick = False

        With List
            .SessionID = JS_Funs.JS_NewID
            If Not .ItemFSave Then GoTo ErrLoad
            .ItemMClear(AP_Shared.DefaultOM.StoreID, AP_Shared.DefaultOM.ExpAcctID)
        End With

        dgcItemM.DataSource = List.ItemMBind
        List.IsChangeF = False

ErrLoad:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' On page F the F rows are saved, and on any other page the M rows are saved. Each save
        ' uses a new session, and the click stops if the save fails. At status 1 nothing is saved,
        ' and txtMRowID serves as the session id.
        If tabDetail.SelectedTabPage Is pageF Then
            If iStatus > 1 Then
                List.SessionID = JS_Funs.JS_NewID
                If Not List.ItemFSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        Else
            If iStatus > 1 Then
                List.SessionID = JS_Funs.JS_NewID
                If Not List.ItemMSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        ' The click stops when JS_ErrorValidate returns True for txtMOID. Otherwise the typed MO
        ' id itself becomes the session id for MO_Load.
        If JS_Funs.JS_ErrorValidate(txtMOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtMOID.Text
        Call MO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnIRID_Click(sender As Object, e As EventArgs) Handles btnIRID.Click
        ' Same as the MO button, but the typed IR id becomes the session id and IR_Load runs.
        If JS_Funs.JS_ErrorValidate(txtIRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtIRID.Text
        Call IR_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        ' Here the session comes from the picker dialog instead of the typed text. On OK, the
        ' chosen entry id fills txtMOID, and the dialog's SessionID is used for MO_Load.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim frmMO As New MM.MM_frmProductGMO
        With frmMO
            .TransID1 = "OO"
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .StageID = cmbStageID.Text
            .IsWrap = chkIsWrap.Checked
            .MRowID = txtMRowID.Text
            .MODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtMOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call MO_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRSID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        ' Same pattern as the MO picker. On OK, the chosen IR entry id fills txtIRID, and the
        ' dialog's session feeds IR_Load.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim frmIR As New MM.MM_frmProductGIR
        With frmIR
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .MRowID = txtMRowID.Text
            .IRDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtIRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call IR_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        ' Enter runs the IR button handler, so the same validation applies.
        If e.KeyCode = Keys.Enter Then btnIRID_Click(btnIRID, New EventArgs)
    End Sub

    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        ' Enter runs the MO button handler, so the same validation applies.
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs)
    End Sub

#End Region

End Class
