' Handles the form's toolbar, action-bar and item-tool events for a document with item lines. The
' shared field iStatus drives everything: 0 means no records, 1 browsing, 2 adding and 3 editing;
' Add, Edit, Save and Undo move it between these states, and StatusChanged re-enables controls to
' match. Saving runs in a fixed order, and each step aborts on failure: BefSave, item save under a
' fresh session ID, DetailLoad, the IV balance check, the Dev save, then ListSave. Item lines can
' also be filled from a scan dialog (SB_Load) or from another document (IX_Load), handing rows
' over through List.SessionID.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.SS
Imports DevExpress.XtraEditors

Partial Public Class IM_frmMoveIN
    Inherits Welvotro.Libs.JS_Form


#Region "Menu button"
    ''' <summary>
    ''' Outside browse state this validates with BefSave(1) and then asks SetAutoID for a generated
    ''' number. In browse state it opens the renumbering dialog instead, and copies back EntryID2
    ''' only when the user confirms with OK.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus <> 1 Then
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        Else
            Dim myform As New AP_frmReID
            With myform
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = 0
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
                ' ShowDialog does not dispose the form, so it is disposed here after its result
                ' has been read.
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Does nothing unless adding or editing. AcceptChanges commits pending grid edits before
    ''' quantities are recomputed. Rows whose IsScale is true are left untouched, and every other
    ''' row goes through CalcIM.CalcQty driven by QtyUM1. The grid summary is then refreshed so the
    ''' totals match.
    ''' </summary>
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus > 1 Then
            List.ItemData.AcceptChanges()
            For Each drw As DataRow In List.ItemData.Rows
                If drw("IsScale") Then

                Else
                    CalcIM.CalcQty(drw, "QtyUM1")
                End If
            Next

            dgbItem.UpdateSummary()
        End If
    End Sub
    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime

        ' A non-Nothing result means the weigh dialog produced something, so the record is
        ' reloaded with ListEdit; the row ID and date go in through MenuAllow.ParaFR just above.
        Dim TransID As String = AP_Weigh(MenuAllow)
        If TransID IsNot Nothing Then
            List.ListEdit()
        End If
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The button's Tag selects the action. Task and the default print/entry panel need browse
        ' state (1), while Setup and UDS work in any state.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim myform As New AP_clsTasks With {.MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text, .EntryID = txtDocumentID.Text}
                AP_ShowTaskPanel(myform)
            Case "Setup"
                Dim myform As New IM_frmFrameworkIT With {.MenuAllow = MenuAllow.Clone}
                myform.ShowDialog()
                If myform.IsChanged = True Then
                    ' Framework data is reloaded only when the setup dialog reports a change.
                    Frw.DataLoad()
                End If
            Case "UDS"
                Dim myform As New AP_frmDefaultStore With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text, .TransID = MenuAllow.MenuID}
                myform.ShowDialog()
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim frm As New JS_ParaFR
                Dim mypara As JS_ParaFR = frm
                With mypara
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text


                    .MRowID = txtMRowID.Text
                    ' A multi-row session is built only when the list page is active and more than
                    ' one row is selected; otherwise SessionID is cleared.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If

                End With
                AP_ShowEntryPanel(frm, tabList)

        End Select
    End Sub
#End Region

#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
        ' When exactly one import/export mode is available, it is preselected for the new
        ' document.
        If slkIEmodeID.ItemCount = 1 Then
            slkIEmodeID.EditValue = slkIEmodeID.ItemFisrt
        End If
    End Sub
    ''' <summary>
    ''' Runs before ClickDel and talks to it through sender.Tag: a tag of "Deny" set here, or
    ''' already present, makes ClickDel exit without deleting. The IV check sets Deny when
    ''' IsOverBal2 is true.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
        If sender.Tag.Equals("Deny") Then Exit Sub
        With IV
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            If .IsOverBal2 = True Then sender.Tag = "Deny"
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        Dim myValue As String = txtDocumentID.Text
        ' After a successful delete, the row at PositionOld is removed from the binding and
        ' committed. The state becomes 1 if rows remain and 0 otherwise. The cursor stays at the
        ' same index, or moves to the last row if that index is now past the end. Example:
        ' removing index 4 of five rows leaves four, 4 is not below 4, so MoveLast selects index
        ' 3.
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", myValue), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        With List.ListPosition()
            ' When the transaction type does not use approval, the current row's iApp is set to 3
            ' and the record is reread.
            If List.Trans.IsApp = False Then
                .Item("iApp") = 3
                List.ListRead()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session collects the selected list rows keyed by MRowID, starting from the
        ' current MRowID.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Every early Exit Sub leaves iStatus at 2 or 3, so the user stays in add/edit mode and
        ' can correct the data. One SessionID is created here and handed to IV and Dev, so every
        ' check and save refers to the same saved item batch.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            DetailLoad(True)
            If .ItemErrors Then Exit Sub
        End With
        With IV
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            ' An empty iData is treated as 1.
            .iData = JS_IsNull(cmbiData.Text, 1)
            If .IsOverBal1 Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' Dev receives the current state (2 for add, 3 for edit) as iSave.
            .iSave = iStatus
            .MRowID = txtMRowID.Text

            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text

            .DevWeigh = txtDevWeigh.Text

            If .DevSave = False Then Exit Sub
        End With

        With List
            ' Only a successful ListSave returns the form to browse state and reloads the record.
            ' The message panel is shown afterwards when the transaction type requests it.
            If .ListSave Then
                iStatus = 1
                .ListEdit()
                If .Trans.iMsg Then
                    Dim frm As New JS_ParaFR
                    Dim mypara As JS_ParaFR = frm
                    With mypara
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With
                    AP_ShowEntryMsg(frm, tabList)
                End If
            End If

        End With


    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In add state the uncommitted new row at the current position is removed, and the state
        ' falls back to 1 or 0 depending on whether rows remain. In edit state RejectChanges
        ' reverts every pending change in ListData before the record is reloaded. Other states
        ' only reload the detail.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        flpTools.HidePopup()

        ' CanClose serves as the browse indicator: the find bar and list grid are usable only when
        ' it is true, and recalculation only when it is false.
        LockControl()
        JS_FindBar1.Enabled = CanClose
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose

        If (Not JS_SetupAP.IsDual) Then cmbiData.Enabled = False
        If (Not AP_Shared.SetupIM.IsEntryTime) Then cldEntryTime.Enabled = False


        With dgbItem
            ' The item grid is editable only in add/edit. Its filter and sort are cleared on every
            ' state change, so rows appear in their stored order.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1

            Case 2
                'Thêm mới

                tabList.SelectedTabPage = pageDoc

                ' In add state the document ID is typed by hand only when numbering is not
                ' automatic; focus goes to the first editable field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3
                ' Sửa

                tabList.SelectedTabPage = pageDoc
                ' The document ID is locked while editing, so the saved ID cannot be changed here.
                txtDocumentID.Enabled = False

                cldDocumentDate.Focus()
        End Select


    End Sub

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        SB_Form(e.Button.Tag)
    End Sub
    Private Sub SB_Form(ByVal menuid As String)
        ' Runs only in add/edit and after BefSave(1). For the "SB" tag it opens the identity scan
        ' dialog with a fresh session ID. Items are loaded only when at least one scan happened,
        ' using the session the dialog filled.
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        Select Case menuid
            Case "SB"
                Dim myform As New SS_frmIdentityRget
                With myform
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = slkObjectID2.Text
                    .StageID = ""

                    .SessionID = JS_NewID()
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID


                        SB_Load()
                    End If
                End With

        End Select
    End Sub
    Private Sub SB_Load()
        ' Any error jumps to L0, skipping the remaining steps and showing its description, so the
        ' wait form is closed on both paths.
        On Error GoTo L0
        Dim Row As DataRow
        JS_WaitFormShow()
        Row = List.ItemSS_Get
        ' When the scanned batch yields a row, its IXID becomes the source document; the list info
        ' is then loaded for whatever txtIXID holds. Each item row is reset to the default IM
        ' store with an empty LocalID1.
        If Row IsNot Nothing Then
            txtIXID.Text = Row.Item("IXID")
        End If
        List.ListInfo(txtIXID.Text, "")

        For Each r As DataRow In List.ItemData.Rows
            With r
                .Item("StoreID1") = AP_Shared.DefaultIM.StoreID
                .Item("LocalID1") = ""
            End With
        Next
        dgcItem.DataSource = List.ItemBind

        tabDetail.SelectedTabPage = pageDetail

L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
    End Sub
#End Region

#Region "Item"
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        ' Toggles the tools popup. On opening, the balance button is enabled from browse state on,
        ' while the source-document controls are enabled only in add/edit.
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            btnItemBal.Enabled = iStatus >= 1
            txtIXID.Enabled = iStatus > 1
            btnIXID.Enabled = iStatus > 1
        End If
    End Sub
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' In add/edit the unsaved items are first saved under a new session so the balance covers
        ' them; in browse state the saved record's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        ' Outer-click closing is turned off while the balance window is open, so clicks in that
        ' window do not close the popup.
        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnIXID_Click(sender As Object, e As EventArgs) Handles btnIXID.Click
        ' Stops when validation of txtIXID reports an error; otherwise the typed ID itself becomes
        ' the session used by IX_Load.
        If JS_ErrorValidate(txtIXID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtIXID.Text

        IX_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtIXID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIXID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' The picker receives this form's branches and objects crosswise: its BranchID2 and
        ' ObjectID2 are this form's main branch and object. On OK, the picked entry ID and session
        ' are copied back before the items are loaded.
        Dim myform As New IM_frmMoveGIX

        With myform
            .BranchID1 = cmbBranchID1.Text
            .BranchID2 = cmbBranchID.Text
            .ObjectID1 = slkObjectID2.Text
            .ObjectID2 = slkObjectID.Text
            .IXDate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtIXID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID

                IX_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True

    End Sub
    Private Sub IX_Load()
        JS_WaitFormShow()
        ' The current header is written back with ListWrite before the source info and items
        ' replace the detail. Each loaded row has LocalID1, StoreID2 and LocalID2 cleared, and
        ' AcceptChanges makes those cleared values the row's original state.
        List.ListWrite()

        List.ListInfo(txtIXID.Text, "")
        List.ItemIX_Get()

        If List.ItemData.Rows.Count > 0 Then
            For Each drw As DataRow In List.ItemData.Rows
                With drw
                    .Item("LocalID1") = ""
                    .Item("StoreID2") = ""
                    .Item("LocalID2") = ""

                    .AcceptChanges()
                End With
            Next
        End If

        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()
    End Sub
    Private Sub txtIXID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIXID.KeyDown
        ' Pressing Enter in the ID box runs the same load path as the button.
        If e.KeyCode = Keys.Enter Then
            btnIXID_Click(btnIXID, New EventArgs())
        End If
    End Sub
#End Region
End Class
