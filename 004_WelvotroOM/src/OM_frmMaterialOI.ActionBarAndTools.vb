' Handles the action bar, grid header buttons and tool popup of a material document entry form,
' driving its edit state through the shared iStatus field: 0 when no rows are left, 1 when
' browsing, 2 while adding or copying, 3 while editing. Add, edit, delete, undo and save move
' iStatus and then call DetailLoad and SetActionBar to refresh, while StatusChanged locks or
' unlocks controls for the new state. Save runs in a fixed order: BefSave, an item save under a
' new session, a detail reload, the ItemErrors and IsOverMI checks, a delivery save under the same
' session, and last the list save. The popup tools first set List.SessionID and then call a Load
' routine that fills the item grid, each wrapped by the same wait form and error message pattern.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP.AP_Shared
Imports DevExpress.XtraBars.Docking2010

Partial Public Class OM_frmMaterialOI
    Inherits JS_Form

    ''' <summary>
    ''' Dispatches on the button's Tag. Task and the fallback entry panel need iStatus 1, so they do
    ''' nothing while adding or editing. UDS and Setup open their dialogs in any state.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        '---------------------------------------------------------------------------------------------------
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Return
                Dim objTask As New AP.AP_clsTasks
                With objTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP.Func.AP_ShowTaskPanel(objTask)
            Case "UDS"
                Dim frmSetup As New AP.AP_frmDefaultStore
                With frmSetup
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case "Setup"
                Dim frmSetup = New MM.MM_frmFrameworkME
                With frmSetup
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Frw is reloaded only when the setup dialog reports a change, so new settings
                    ' apply without reopening the form.
                    If .IsChanged Then Call Frw.DataLoad()
                End With
            Case Else
                If iStatus <> 1 Then Return
                Dim sFR = New JS_ParaFR With
                    {
                        .MenuID = MenuAllow.MenuID,
                        .OptionText = Me.Text,
                        .BranchID = cmbBranchID.Text, .MRowID = txtMRowID.Text
                    }
                ' A multi-row session is built only from the list page when more than one row is
                ' checked. Otherwise SessionID is cleared and only the MRowID above identifies the
                ' document.
                If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                    sFR.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, sFR.SessionID, "MRowID")
                Else
                    sFR.SessionID = ""
                End If
                AP.Func.AP_ShowEntryPanel(sFR, tabList)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        '--------------------------------------------------------------------------------------------------
        dgvList.ActiveFilterEnabled = False
        ' Order matters here: add mode is set, a list row is created, the detail is reloaded, the
        ' default mode is filled in, and SetActionBar runs last so it sees add mode.
        iStatus = 2
        List.ListAdd()
        Call DetailLoad(False)
        cmbIEModeID.Text = DefaultOM.IEModeID1
        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        '--------------------------------------------------------------------------------------------------------
        If tabList.SelectedTabPage Is pageDoc Then Call DetailLoad(False)
        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        '--------------------------------------------------------------------------------------
        If sender.Tag.Equals("Deny") Then Return
        ' The document ID is read before deleting, because the cursor moves to another row
        ' afterwards and the alert must still name the removed document.
        Dim sTask As String = txtDocumentID.Text
        If List.ListDel Then
            ' PositionOld is the position the action bar remembered. AcceptChanges then drops the
            ' removed row from the table, so no deleted row is left pending.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            ' With rows left the form returns to browse mode (1). With none it goes to 0.
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' Example: with 5 rows and PositionOld 4, Count becomes 4 after removal, so 4 < 4
            ' fails and the cursor moves to the last row, index 3. With PositionOld 1 the cursor
            ' stays at index 1, which now holds the following row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then Call DetailLoad(False)
            ' The success alert names the document captured in sTask.
            JS_Funs.JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", sTask), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        '---------------------------------------------------------------------------------------------------------
        If tabList.SelectedTabPage Is pageDoc Then Call DetailLoad(False)
        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        '-------------------------------------------------------------------------------------------
        If sender.Tag.Equals("Deny") Then Return
        List.ListEdit()
        iStatus = 3
        Dim drwCur = List.ListPosition()
        ' When Trans.IsApp is false, the current row's iApp is set to 3 and BindRead refreshes the
        ' bound controls from that row.
        If Not List.Trans.IsApp Then
            drwCur("iApp") = 3
            List.BindRead()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        '--------------------------------------------------------------------------------------------------
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        '----------------------------------------------------------------------------------------------------------
        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        '-------------------------------------------------------------------------------------------------------
        If Not BefSave(0) Then Return
        With List
            ' A fresh session ID links the item save, the delivery save and the list save. Dev
            ' reuses it below so all three refer to the same batch.
            .SessionID = JS_Funs.JS_NewID
            If Not .ItemSave() Then Return
            ' The reload sits between the item save and the ItemErrors and IsOverMI checks, so
            ' either check can stop the save before the delivery data is written.
            Call DetailLoad(True)                               'Load ItemM
            If .ItemErrors() Then Return
            If .IsOverMI Then Return
        End With

        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' iSave passes the current mode, 2 for add or 3 for edit, to the delivery save.
            .iSave = iStatus
            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text
            .InvDate = cldDocumentDate.DateTime
            If Not .DevSave() Then Return
        End With

        With List
            If .ListSave Then                '1. Save the Current Data to Temp Data Table on the Server
                ' Browse mode is restored only after ListSave succeeds.
                iStatus = 1
                .ListEdit()                        '2. Reload the Data list from the Temp Data Table
                ' When Trans.iMsg is 1, an entry message panel opens for this document. Any other
                ' value shows nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim frmFR As New JS_ParaFR With
                            {
                                .MenuID = MenuAllow.MenuID,
                                .BranchID = JS_Common.JS_BranchID,
                                .MRowID = txtMRowID.Text
                            }
                        AP.Func.AP_ShowEntryMsg(frmFR, tabList)
                    Case 2
                End Select
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        '-----------------------------------------------------------------------------------------------
        Select Case iStatus
            Case 2                      'Remove a New Added Row from the Data Table instead of Tracking the Changes from the Begining
                ' The new row is removed at the action bar's current Position. Delete uses
                ' PositionOld instead.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                ' Example: undoing the only row of an empty list leaves 0 rows, so iStatus becomes
                ' 0. Otherwise it returns to 1.
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3                      'return current row to the original version when First updated
                List.ListData.RejectChanges()    'Reload the List of the Current Temp Data Table on the Server
                List.ListEdit()
                iStatus = 1
        End Select
        ' The detail is reloaded after either branch. With iStatus 0 or 1, undo does nothing
        ' except this reload.
        Call DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        '-----------------------------------------------------------------------------------------------------------
        JS_Common.JS_ErrorPro.Clear()
        ' CanClose governs the list side: the list grid and the find bar follow it, and btnCalc
        ' takes the opposite value.
        dgcList.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        Call LockControl()                          'Set Unlock for Controls with the Old Tag
        ' These two overrides run after LockControl, so the setup flags take priority over its
        ' unlocking.
        If Not JS_Common.JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False
        With dgvItem
            ' The item grid can be edited only in add (2) or edit (3) mode.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filtering and sorting on the item grid are reset on every state change.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                ' In add mode the document number can be typed only when Trans.IsAuto is false.
                ' Focus goes to that box, or to the date when the box is disabled.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' In edit mode the document number is always locked.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        '------------------------------------------------------------------------------------------------
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' N through the action bar's control shortcut starts the same copy as the Copy menu item.
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub

    Private Sub Copy()
        ' Copy needs a loaded document (iStatus above 0) and leaves the form in add mode holding
        ' the copied data.
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        ' Each copied item row gets an empty RowID and iLocked 0, so it carries no row identity or
        ' lock from the source document.
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
    'End Copy

    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        '------------------------------------------------------------------------------------------------------------------------
        Call SB_Form(CStr(e.Button.Tag))
    End Sub

    Private Sub SB_Form(menuid As String)
        ' Scanning works only in add or edit mode (iStatus above 1), and BefSave(1) must pass
        ' first.
        If iStatus <= 1 Then Return
        If BefSave(1) = False Then Return       'Save
        Select Case menuid
            ' SS and SB differ only in the dialog type. Each starts a new session and loads items
            ' only if at least one scan was recorded, passing the dialog's session on to SB_Load.
            Case "SS"
                Dim frmRets As New SS.SS_frmIdentityWget
                With frmRets
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = cmbStageID.Text
                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With
            Case "SB"
                Dim frmRets As New SS.SS_frmIdentityRget
                With frmRets
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = cmbStageID.Text
                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With
        End Select
    End Sub

    Private Sub SB_Load()
        ' An error jumps to ErrLine, which also runs on success, so the wait form always closes.
        ' Err.Number decides whether a message is shown.
        On Error GoTo ErrLine
        JS_Funs.JS_WaitFormShow()
        Dim drwISS As DataRow = List.ItemISS_Get()
        ' With no row returned, the order and receipt numbers already in the boxes are kept and
        ' passed to InfoIS_Get.
        If drwISS IsNot Nothing Then
            txtMOID.Text = drwISS("MOID")
            txtIRID.Text = drwISS("RSID")
        End If
        List.InfoIS_Get(txtIRID.Text, txtMOID.Text)
        ' LocalID1 is blanked on every item row after the load.
        For Each drwItem As DataRow In List.ItemData.Rows
            With drwItem
                .Item("LocalID1") = ""
            End With
        Next
        ' Rebinding the item grid shows the refreshed ItemData, and selecting the detail page
        ' brings the grid into view.
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
ErrLine:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        '------------------------------------------------------------------------------------------------------------------------------------------------------------
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnItemBal.Enabled = iStatus >= 1       'Tồn tại
            btnSumM.Enabled = btnItemBal.Enabled    'Tổng hợp
            btnClean.Enabled = (iStatus = 2)        'Tồn tại vật tư dư
            txtMOID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("OI2"))     'Thêm chứng từ Đơn hàng
            btnMOID.Enabled = txtMOID.Enabled
            txtIRID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("OI3"))
            btnIRID.Enabled = txtIRID.Enabled
            txtMOID.Focus()
        End If
    End Sub

    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        '-------------------------------------------------------------------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False
        Dim frmSum As New AP.AP_frmItemSum3
        With frmSum
            .ItemData = List.ItemData
            .FldItemID = "ItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "ColorID"
            .FldSizeID = "SizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        '--------------------------------------------------------------------------------------------
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID
            If Not List.ItemSave() Then Return
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        '----------------------------------------------------------------------
        If JS_Funs.JS_ErrorValidate(txtMOID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMOID.Text
        Call MO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnIRD_Click(sender As Object, e As EventArgs) Handles btnIRID.Click
        '----------------------------------------------------------------------
        If JS_Funs.JS_ErrorValidate(txtIRID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtIRID.Text
        Call IR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnClean_Click(sender As Object, e As EventArgs) Handles btnClean.Click
        '--------------------------------------------------------------------------------------
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frmFind As New MM.MM_frmMaterialCLR With
            {
                .TransID1 = "MO",
                .TransID2 = List.Trans.TransID,
                .BranchID = cmbBranchID.Text,
                .ObjectID = slkObjectID.Text,
                .CleanDate = cldDocumentDate.DateTime
            }
        If frmFind.ShowDialog(Me) = DialogResult.OK Then
            List.SessionID = frmFind.SessionID
            Call CLR_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        '----------------------------------------------------------------------------------------------------------------------------------
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frmFind As New MM.MM_frmMaterialGMO With
            {
                .TransID1 = If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO"),
                .TransID2 = MenuAllow.MenuID,
                .ObjectID = slkObjectID.Text,
                .StageID = cmbStageID.Text,
                .MRowID = txtMRowID.Text,
                .MODate = cldDocumentDate.DateTime
            }
        If frmFind.ShowDialog(Me) = DialogResult.OK Then
            ' On OK, the chosen entry number fills the box and the dialog's session drives
            ' MO_Load.
            txtMOID.Text = frmFind.MenuAllow.EntryID
            List.SessionID = frmFind.SessionID
            Call MO_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        '----------------------------------------------------------------------------------------------------------------------------------
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frmFind As New MM.MM_frmMaterialGIR With
            {
                .TransID2 = List.Trans.TransID,
                .MRowID = txtMRowID.Text,
                .ObjectID = slkObjectID.Text,
                .IRDate = cldDocumentDate.DateTime
            }
        If frmFind.ShowDialog(Me) = DialogResult.OK Then
            ' On OK, the chosen receipt number fills the box and the dialog's session drives
            ' IR_Load.
            txtIRID.Text = frmFind.MenuAllow.EntryID
            List.SessionID = frmFind.SessionID
            Call IR_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        '----------------------------------------------------------------------------------
        If e.KeyCode = Keys.Enter Then btnIRD_Click(btnIRID, New EventArgs())
    End Sub

    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        '----------------------------------------------------------------------------------
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs())
    End Sub

    ''' <summary>
    ''' Follows the same pattern as SB_Load, but the items come from ItemMO_Get, and each row's
    ''' quantities are recalculated from QtyUM1 through CalcIM.CalcQty instead of LocalID1 being
    ''' blanked.
    ''' </summary>
    Private Sub MO_Load()
        On Error GoTo ErrLine
        JS_Funs.JS_WaitFormShow()
        Dim drwISS As DataRow = List.ItemMO_Get()
        If drwISS IsNot Nothing Then
            txtMOID.Text = drwISS("MOID")
            txtIRID.Text = drwISS("RSID")
        End If                                                      'End drwISS <> nothing
        ' InfoIS_Get uses the box values, which may have just been filled from the returned row.
        List.InfoIS_Get(txtIRID.Text, txtMOID.Text)
        For Each drwItem As DataRow In List.ItemData.Rows
            With drwItem
                CalcIM.CalcQty(drwItem, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
ErrLine:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Identical to MO_Load except that the rows come from ItemIR_Get.
    ''' </summary>
    Private Sub IR_Load()
        On Error GoTo ErrLine
        JS_Funs.JS_WaitFormShow()
        Dim drwISS As DataRow = List.ItemIR_Get()
        If drwISS IsNot Nothing Then
            txtMOID.Text = drwISS("MOID")
            txtIRID.Text = drwISS("RSID")
        End If                                                      'End drwISS <> nothing
        List.InfoIS_Get(txtIRID.Text, txtMOID.Text)
        For Each drwItem As DataRow In List.ItemData.Rows
            With drwItem
                CalcIM.CalcQty(drwItem, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
ErrLine:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub CLR_Load()
        On Error GoTo ErrLine
        JS_Funs.JS_WaitFormShow()
        ' No header row comes back here, so the order and receipt boxes and InfoIS_Get are left
        ' alone, and only the quantity recalculation runs.
        List.ItemCLR_Get()
        For Each drwItem As DataRow In List.ItemData.Rows
            With drwItem
                CalcIM.CalcQty(drwItem, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind
        tabDetail.SelectedTabPage = pageDetail
ErrLine:
        JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub dgvItem_MenuClick(sender As Object, e As EventArgs) Handles dgvItem.MenuClick
        '----------------------------------------------------------------------------------------------------
        If sender.RowIndex < 0 Then Return
        Dim drwCur As DataRow = dgvItem.GetDataRow(sender.RowIndex)
        ' The report is narrowed to the clicked row's ItemID, ColorID, SizeID and AbcID, with '%'
        ' in the branch, sales order, order, object and stage fields.
        Dim sFR As New JS_ParaFR With {
            .ReportID = CStr(sender.Tag),
            .SessionID = JS_Funs.JS_NewID(),
            .BranchID = "%",
            .PeriodID = JS_Common.JS_PeriodID,
            .SOID = "%",
            .MOID = "%",
            .ObjectID = "%",
            .StageID = "%",
            .ItemID = CStr(drwCur("ItemID")),
            .ColorID = CStr(drwCur("ColorID")),
            .SizeID = CStr(drwCur("SizeID")),
            .AbcID = CStr(drwCur("AbcID")),
            .iData = CByte(1),
            .iReport = 1,
            .iFilter = 0,
            .iReturn = 1,
            .IsChecked = False,
            .IsBranch = False,
            .IsReturn = False,
            .CanPrt = MenuAllow.IsPrt,
            .OptionText = Me.Text & ": " & .ItemID
            }
        ' Only MM83 is sent to a print routine. For any other tag the parameters are built and
        ' nothing more happens.
        Select Case sender.Tag
            Case "MM83"
                MM.MM_Print.MOBalM(sFR)
        End Select
    End Sub
End Class
