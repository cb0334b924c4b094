' Handles the order form's events: loading lookups and grids, switching between the list and
' document tabs, and turning action-bar commands (add, copy, edit, save, delete, undo, print) into
' calls on the List object. The shared iStatus field carries the state. It is 0 when the list is
' empty, 1 when browsing, 2 while a new or copied order is being entered and 3 while an existing
' one is edited. Handlers check it before they act, and StatusChanged sets which controls are
' usable. The recalculation buttons and the tool popup work on List's ItemF, ItemS and ItemM
' tables. Option Compare Text makes the = string comparisons here case-insensitive, while
' String.Equals calls stay case-sensitive.
Option Compare Text
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.SS
Imports DevExpress.Data
Imports DevExpress.Utils
Imports Welvotro.FR
Imports Welvotro.MM
Imports Welvotro.Libs.JS_Funs

Partial Public Class OM_frmOrder
    Inherits JS_Form

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Transaction settings for this menu are read into the action bar first and shared with
        ' List, because later steps read List.Trans (IsAuto, IsApp, iMsg).
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridF()
        GridS()
        GridM()
        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' The row-ID textbox stays on the form with zero width, so its TextChanged event still
        ' fires when the bound row changes.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, a row change must not reload the detail grids. Add, copy and
        ' undo call DetailLoad themselves.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage Is pageDoc Then
            ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
            ' current row's branch is looked up.
            Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
            ' Auto-numbering is offered only while browsing, and only when the row's branch is
            ' found and its IsEdit flag is true.
            btnAutoID.Enabled = (iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit")))
            DetailLoad(False)
        End If
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only while browsing. Add turns it off too, so a filter
                ' cannot hide the row being worked on.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then
                Else
                    ' Opening the document tab while browsing reloads the detail grids for the
                    ' current row.
                    DetailLoad(False)
                End If
        End Select
    End Sub


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Status is 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub dgvList_CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Each cell draw goes to the shared iColor helper, which colours the OrderID column from
        ' the row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        ' Find Data
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub


    Private Sub chkIsWrap_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsWrap.CheckedChanged
        ' A change to the wrap option marks the finished-item data as changed only during add or
        ' edit. The CalcM tool clears the flag.
        If iStatus <= 1 Then Exit Sub
        List.IsChangeF = True
    End Sub
    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' While browsing, the renumber dialog gets the current document's keys, and only an OK
        ' result copies its new number into the order ID. During add or edit, BefSave(1) must pass
        ' before SetAutoID assigns a number.
        If iStatus = 1 Then
            ' Auto number
            Dim fAutoID As New AP_frmReID
            With fAutoID
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldOrderDate.DateTime
                .EntryID1 = txtOrderID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then
                    txtOrderID.Text = .EntryID2
                End If
            End With
        Else : If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnContent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnContent.Click
        Dim mnuAllow As JS_MenuAllow = MenuAllow.Clone
        Dim fContent As New AP_frmContent
        With fContent
            .MenuAllow = mnuAllow
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtOrderID.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub btnCalcF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcF.Click
        If iStatus <= 1 Then Exit Sub

        ' Pending edits in ItemFData are committed before the loop, so the rows recalculated below
        ' start from an unchanged state.
        List.ItemFData.AcceptChanges()
        ' IsCalculating is raised only for the length of the loop. Scrap rows are skipped and
        ' every other row is recalculated from QtyUM1.
        CalcF.IsCalculating = True
        For Each nr As DataRow In List.ItemFData.Rows
            If CBool(nr("IsScrap")) Then
            Else : CalcF.CalcQty(nr, "QtyUM1")
            End If
        Next
        CalcF.IsCalculating = False

        ' The loop changes row values, so the footer totals are refreshed afterwards.
        dgbItemF.UpdateSummary()
    End Sub

    ''' <summary>
    ''' The loop runs over the scrap rows of ItemFData, the rows the semi-finished grid shows, and
    ''' then refreshes the semi-finished grid totals.
    ''' </summary>
    Private Sub btnCalcS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcS.Click
        If iStatus <= 1 Then Exit Sub

        List.ItemFData.AcceptChanges()
        CalcMS.IsCalculating = True
        For Each nr As DataRow In List.ItemFData.Rows
            If CBool(nr("IsScrap")) Then CalcMS.CalcQty(nr, "QtyUM1")
        Next
        CalcMS.IsCalculating = False

        dgvItemS.UpdateSummary()
    End Sub

    Private Sub btnCalcM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcM.Click
        If iStatus <= 1 Then Exit Sub

        ' Unlike the finished-item loop, every material row is recalculated, with no scrap filter.
        List.ItemMData.AcceptChanges()
        CalcMS.IsCalculating = True
        For Each nr As DataRow In List.ItemMData.Rows
            CalcMS.CalcQty(nr, "QtyUM1")
        Next
        CalcMS.IsCalculating = False

        dgvItemM.UpdateSummary()
    End Sub

    Private Sub btnAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddr.Click
        Dim nr As DataRow = AP_DevAddr(MenuAllow.Clone, True)
        ' When the address picker returns no row, the delivery address and receiver are left as
        ' they are.
        If nr Is Nothing Then Exit Sub
        txtDevAddr.Text = nr("Addr")
        txtDevReceiver.Text = nr("Contact")
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Both detail tables are committed before default stores are written into their StoreID
        ' columns. The item key is FItemID for finished rows and MItemID for material rows. This
        ' button does not check iStatus.
        List.ItemFData.AcceptChanges()
        List.ItemMData.AcceptChanges()

        With New AP_clsDefaultStore
            .IsFull = False
            .TransID = List.Trans.TransID
            .BranchID = Me.cmbBranchID.Text
            .ListLoad()
            .DefaultSet(List.ItemFData, "FItemID", "StoreID")
            .DefaultSet(List.ItemMData, "MItemID", "StoreID")
        End With
    End Sub
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The header button's Tag picks the action. Task and the default print/entry branch need a
        ' browsed record (status 1). UDS and Setup open configuration dialogs in any status.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub

                Dim fTask As New AP_clsTasks
                With fTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtOrderID.Text
                End With
                AP_ShowTaskPanel(fTask)

            Case "UDS"
                Dim f As New AP_frmDefaultStore
                With f
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = Me.cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case "Setup"
                Dim f As New MM.MM_frmFrameworkMO
                With f
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' The framework settings are reloaded only when the dialog reports a change,
                    ' because Copy and the tool popup read them.
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub
                ' Printing is refused above 100 checked rows.
                If dgvList.CheckSelection.SelectedCount > 100 Then
                    JS_ActionBar1.MsgSet = "Anh/Chị chỉ được chọn 100 phiếu/lần"
                    Exit Sub
                End If

                Dim p As New JS_ParaFR
                With p
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' Several checked rows on the list tab are sent as one print session.
                    ' Otherwise the session is blank and only the current MRowID is used.
                    If (tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1) Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else : .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(p, tabList)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' Status becomes 2 before the new row is added, so txtMRowID_TextChanged skips its reload.
        ' DetailLoad then runs once, explicitly.
        iStatus = 2
        ' Them
        List.ListAdd()
        List.ListRead()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar tags the sender "Deny" when the delete is not allowed.
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The order number is kept before deletion because the binding moves to another row
        ' afterwards, and the alert still needs it.
        Dim TranID As String = txtOrderID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' With 5 rows and position 4 deleted, 4 rows remain and 4 < 4 is false, so the last
            ' row (index 3) is selected. Deleting position 1 leaves the next order at position 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else : List.ListBind.MoveLast()
            End If

            ' The detail grids are reloaded only when the list became empty. Otherwise the
            ' position change reloads them through txtMRowID_TextChanged.
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", TranID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' Sua
        List.ListEdit()
        ' When the transaction type has no approval, the edited row's iApp is set to 3.
        iStatus = 3

        Dim nr As DataRow = List.ListPosition
        If List.Trans.IsApp = False Then nr("iApp") = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Print
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub


    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saves in a fixed order: validate, save finished and material lines under one new session
        ' ID, reload the details, and stop on any line error or finished-item limit. Only then is
        ' the header saved. On success the form goes back to browsing, and iMsg 1 shows the entry
        ' message panel.
        If BefSave(0) = False Then Exit Sub

        ' Save data
        With List
            .SessionID = JS_NewID()
            If .ItemFSave() = False Then Exit Sub
            If .ItemMSave() = False Then Exit Sub

            DetailLoad(True)
            If .ItemErrorsF() Then Exit Sub
            If .ItemErrorsM() Then Exit Sub
            If .ItemFLimit() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                Select Case List.Trans.iMsg
                    Case 1 : Dim p As New JS_ParaFR
                        With p
                            .MenuID = MenuAllow.MenuID
                            ' The message panel uses the global JS_BranchID rather than the branch
                            ' combo.
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(p, tabList)
                    Case 2
                End Select
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row at the current position. Status is then 1 or 0,
        ' depending on whether rows remain. Undoing an edit rejects the header changes and
        ' restores browse state. Either way, the detail grids are reloaded.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then iStatus = 1 Else iStatus = 0

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs on every status change. Errors are cleared, the tool popup is closed, and controls
        ' are switched on or off from CanClose and iStatus.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' Allow update 
        dgcList.Enabled = CanClose
        btnCalcF.Enabled = Not CanClose
        btnCalcS.Enabled = Not CanClose
        btnCalcM.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose

        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False

        chkIsDebtM.Enabled = (iStatus >= 2 AndAlso DefaultOM.iDebtM > 0)
        btnContent.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)

        With dgbItemF
            ' Detail grids are editable only in status 2 or 3. Their filters and sorting are
            ' cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' While browsing, auto-numbering follows the selected branch's IsEdit column, and
                ' a missing value gives 0 (disabled).
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' A manual order ID can be typed only when the transaction does not number
                ' automatically. Focus goes to the first editable field.
                txtOrderID.Enabled = Not List.Trans.IsAuto

                If txtOrderID.Enabled Then txtOrderID.Focus() Else cldOrderDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' When Inherited is above 0, branch, wrap and store are locked during edit. The
                ' order ID is always locked in edit.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cmbBranchID.Enabled = False
                    chkIsWrap.Enabled = False
                    cmbStoreID.Enabled = False
                End If
                txtOrderID.Enabled = False
                cldOrderDate.Focus()

        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClickBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClickBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                With New AP_frmItemCard
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text
                    .ShowDialog(Me)
                End With
            Case Else
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            ' N is the copy shortcut, shown as Ctrl+N on the Copy menu item.
            Case Windows.Forms.Keys.N : Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copy
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        SetActionBar()
        Dim iLock As Byte = 0
        For [iF] As Integer = 0 To List.ItemFData.Rows.Count - 1
            iLock = 0
            With List.ItemFData.Rows([iF])
                ' Each copied finished row gets a blank RowID and a fresh iLocked value.
                .Item("RowID") = ""
                'Them folder khong cho sua
                If .Item("FrameID") = "OO3" Then iLock = 1
                If .Item("FrameID") = "OO2" AndAlso Frw.fChangeItem("OO2") = 0 Then iLock = 1
                If .Item("FrameID") = "OO4" AndAlso Frw.fChangeItem("OO4") = 0 Then iLock = 1
                .Item("iLocked") = iLock
                .EndEdit()
            End With
        Next
        For iM As Integer = 0 To List.ItemMData.Rows.Count - 1
            With List.ItemMData.Rows(iM)
                ' Copied material rows are all unlocked and get blank RowIDs.
                .Item("RowID") = ""
                .Item("iLocked") = 0
            End With
        Next
    End Sub

    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                ' The item lookup list is reloaded first, then rebound to the form.
                With New CL_slkItemList
                    .DataLoad()
                    Item_DataLoad()
                End With
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                ' The tool popup toggles on the selected detail page. Each tool is enabled on
                ' opening from iStatus and whether Frw disables its code.
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()

                    btnExcel.Enabled = (iStatus >= 2) AndAlso Not Frw.IsDisable("OO1")

                    txtMPID.Enabled = (iStatus >= 2) AndAlso Not Frw.IsDisable("OO2")
                    btnMPID.Enabled = txtMPID.Enabled

                    txtMRID.Enabled = (iStatus >= 2) AndAlso Not Frw.IsDisable("OO3")
                    btnMRID.Enabled = txtMRID.Enabled

                    btnCSO.Enabled = (iStatus >= 2) AndAlso Not Frw.IsDisable("OO4")

                    btnCalcM2.Enabled = (iStatus >= 2)
                    btnReCalcM.Enabled = (iStatus = 3)
                    ' The recalc-material button is shown only when SetupAD.CZID equals "DVS",
                    ' compared case-sensitively. It is enabled only during edit.
                    btnReCalcM.Visible = SetupAD.CZID.Equals("DVS")

                    btnPrice.Enabled = (iStatus >= 2)

                    btnItemBal.Enabled = (iStatus >= 1)
                    btnSumF.Enabled = btnItemBal.Enabled
                    btnSumM.Enabled = btnItemBal.Enabled

                    If txtMPID.Enabled Then
                        txtMPID.Focus()
                    End If
                End If

            Case "CalcS"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageS
                ' IsLoading guards against a second run. If the finished-line save fails, Exit
                ' Select still reaches the reset below.
                If IsLoading Then Exit Sub
                IsLoading = True
                With List
                    .SessionID = JS_NewID()
                    If .ItemFSave() = False Then Exit Select

                    .ItemFLoad(True)
                    ' Finished lines are saved under a new session and reloaded, then
                    ' semi-finished lines are calculated from them. The Inherited flag is passed
                    ' through, and both grids are rebound.
                    .ItemSCalc(JS_ActionBar1.Info.Inherited > 0)
                End With

                dgcItemF.DataSource = List.ItemFBind
                dgcItemS.DataSource = List.ItemSBind

            Case "CalcM"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageM
                If IsLoading Then Exit Sub
                IsLoading = True
                With List
                    .SessionID = JS_NewID()
                    If .ItemFSave() = False Then Exit Select

                    .ItemFLoad(True)
                    ' Same sequence as CalcS, but material lines are calculated and only the
                    ' material grid is rebound.
                    .ItemMCalc(JS_ActionBar1.Info.Inherited > 0)
                End With
                dgcItemM.DataSource = List.ItemMBind

                ' The finished-item change flag is cleared only after a successful material
                ' calculation.
                List.IsChangeF = False
        End Select
        ' IsLoading is reset for every tag except the early exits above.
        IsLoading = False
    End Sub
End Class
