' Handles the events and action-bar commands of a document-entry form that has a list tab, a
' document tab, an export grid (dgvExp) and an import grid (dgvImp). The shared field iStatus
' drives everything: it is 0 when the list is empty, 1 when a saved record is shown, 2 after Add
' or Copy, and 3 after Edit, and most handlers check it before acting. Saving runs in a fixed
' order: BefSave, item save, DetailLoad(True), IV balance check, delivery save, then ListSave, all
' tied together by one SessionID. Option Compare Text makes the Select Case comparisons on column,
' page and tag names case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs.JS_Common
Partial Public Class IM_frmAlter
    Inherits JS_Form
#Region "Form Events"
    ''' <summary>
    ''' On a row with iLocked above zero, the item, color and size cells can't be edited, and the
    ''' quantity cells are blocked too when IsScale is set. On an unlocked row, the LocalID and
    ''' AbcID lookups are narrowed to match the row before the editor opens.
    ''' </summary>
    Private Sub dgvImp_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvImp.ShowingEditor
        Dim row As DataRow = dgvImp.GetFocusedDataRow()
        If (row Is Nothing) Then Exit Sub
        If row("iLocked") > 0 Then
            Select Case dgvImp.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID"
                    e.Cancel = True
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If CBool(row("IsScale")) Then
                        e.Cancel = True
                    End If
            End Select
            ' Locked rows leave here, so their LocalID and AbcID editors keep whatever filter was
            ' set for the last unlocked row.
            Exit Sub
        End If
        Select Case dgvImp.FocusedColumn.Name
            Case "LocalID"
                Dim JS_Searchs As JS_SearchX = TryCast(dgvImp.Columns("LocalID").ColumnEdit, JS_SearchX)
                ' This shows entries with a blank StoreID plus those of the row's store. For
                ' example, a row in store K01 gets StoreID In ("", "K01").
                JS_Searchs.Filter = New InOperator("StoreID", {"", CStr(row("StoreID"))})
            Case "AbcID"
                Dim JS_Searchs As JS_SearchX = TryCast(dgvImp.Columns("AbcID").ColumnEdit, JS_SearchX)
                JS_Searchs.Filter = New InOperator("ItemID", {"", CStr(row("ItemID"))})
        End Select
    End Sub
    Private Sub dgvImp_Click(sender As Object, e As EventArgs) Handles dgvImp.Click
        ImpAddRow()
    End Sub
    'Cuốn bảng kê xuất và nhập theo nhau khi di chuyển
    Private Sub dgvImp_LeftCoordChanged(sender As Object, e As System.EventArgs) Handles dgvImp.LeftCoordChanged
        ' Only the export grid follows the import grid here, and the check skips the assignment
        ' when both already match.
        If dgvImp.LeftCoord <> dgvExp.LeftCoord Then
            dgvExp.LeftCoord = dgvImp.LeftCoord
        End If
    End Sub
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Both loops count down, so each tab control ends on page 0. Each tabList change raises
        ' tabList_SelectedPageChanged, which may call DetailLoad when pageDoc comes up.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Select Case True takes the first Case whose condition is True.
        Select Case True
            Case e.KeyCode = Keys.F8
                dgcExp.SetFocus()
            Case e.KeyCode = Keys.F10
                SB_Form("SS")
        End Select
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are loaded first and shared with List, because
        ' later steps such as btnAutoID_Click and StatusChanged read List.Trans.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridExp()
        GridImp()
        Cache_Load()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides these boxes but keeps them on the form, so the bound record ID still
        ' changes and txtMRowID_TextChanged still fires.
        txtMRowID.Width = 0
        txtSysID.Width = 0
        ' The fourth argument is the tag that JS_ActionBar1_MenuClick matches ("Copy", "Info").
        ' The Ctrl+N in the caption is handled by JS_ActionBar1_ControlShortcut.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)",
                                  "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng",
                                  "Info", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, details are not reloaded. On the list tab, loading waits until
        ' pageDoc is selected.
        If iStatus > 1 Then Exit Sub
        If Not (tabList.SelectedTabPage Is pageDoc) Then Exit Sub
        ' GetColumnValue falls back to 0 here, so with no branch row the button stays disabled.
        btnAutoID.Enabled = CBool(iStatus = 1) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
        DetailLoad(False)
    End Sub
    Private Sub cmbBranchID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBranchID.TextChanged
        ' The branch is bound after MRowID, so on moving to a document of another branch its
        ' IsEdit is read again here.
        If iStatus = 1 Then btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' The list's active filter is on only on the list tab while browsing. It is turned off
        ' whenever the document tab is shown.
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source resets the state to 1 if rows exist, or to 0 if none.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDevTruckID.EditValueChanged
        ' Only in add or edit mode does picking a truck fill in its TruckID text and driver name.
        If iStatus <= 1 Then Exit Sub
        slkDevTruckID.Text = CStr(slkDevTruckID.GetColumnValue("TruckID"))
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver")
    End Sub
    Private Sub cmbiOffset_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiOffset.TextChanged
        ' This and the next three handlers copy the CodeName of the chosen code into the text box
        ' beside it.
        txtiOffsetText.Text = cmbiOffset.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' For a saved record, this opens the renumbering dialog with the current document's
        ' details and takes EntryID2 as the new number on OK. While adding, it passes BefSave(1)
        ' first and then calls SetAutoID(True).
        If iStatus = 1 Then
            Dim frm As New AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID : .TransName = Me.Text
                .MRowID = CStr(txtMRowID.Text)
                .BranchID = CStr(cmbBranchID.Text)
                .ObjectID = CStr(slkObjectID.Text)
                .BankAcnoID = ""
                .DataID = CByte(cmbiData.Text)
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = CStr(txtDocumentID.Text)
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtDocumentID.Text = .EntryID2
                ' Forms shown with ShowDialog are not disposed on close, so Dispose is called
                ' here.
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet1.Click
        ' This only works in add or edit mode, and it stops when JS_ErrorValidate returns True for
        ' the mode box.
        If iStatus <= 1 Then Exit Sub
        If JS_ErrorValidate(slkIEmodeID1, "") Then Exit Sub
        ' AcceptChanges first marks all item rows unchanged, so only the values written below stay
        ' pending in ItemData.
        List.ItemData.AcceptChanges()
        For Each dr As DataRow In List.ItemData.Rows
            ' Mode 1 fills only rows whose IsImp is False; btnSet2_Click does the same for rows
            ' with IsImp True.
            If CBool(dr("IsImp")) Then Continue For
            ' Each field is overwritten only when the mode gives a non-blank value, so blank mode
            ' fields keep the row's own value.
            If Not CStr(slkIEmodeID1.GetColumnValue("StoreID", "")).Equals("") Then dr("StoreID") = slkIEmodeID1.GetColumnValue("StoreID", "") '<-- Ma kho
            If Not CStr(slkIEmodeID1.GetColumnValue("OffAcctID", "")).Equals("") Then dr("OffAcctID") = slkIEmodeID1.GetColumnValue("OffAcctID", "") '<-- Doi ung
            If Not CStr(slkIEmodeID1.GetColumnValue("ProjID", "")).Equals("") Then dr("ProjID") = slkIEmodeID1.GetColumnValue("ProjID", "") '<-- Ma cong trinh
            If Not CStr(slkIEmodeID1.GetColumnValue("JobID", "")).Equals("") Then dr("JobID") = slkIEmodeID1.GetColumnValue("JobID", "") '<-- Ma phi
            If Not CStr(slkIEmodeID1.GetColumnValue("CostID", "")).Equals("") Then dr("CostID") = slkIEmodeID1.GetColumnValue("CostID", "") '<-- Ma phi
        Next
    End Sub
    'Set du lieu cho truong thu 2
    Private Sub btnSet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet2.Click
        If iStatus <= 1 Then Exit Sub
        If JS_ErrorValidate(slkIEmodeID2, "") Then Exit Sub
        List.ItemData.AcceptChanges()
        For Each dr As DataRow In List.ItemData.Rows
            ' This is the mirror of btnSet1_Click. It takes only rows with IsImp True and copies
            ' each non-blank field from mode 2.
            If Not dr("IsImp") Then Continue For
            If Not CStr(slkIEmodeID2.GetColumnValue("StoreID", "")).Equals("") Then dr("StoreID") = slkIEmodeID2.GetColumnValue("StoreID", "") '<-- Ma kho
            If Not CStr(slkIEmodeID2.GetColumnValue("OffAcctID", "")).Equals("") Then dr("OffAcctID") = slkIEmodeID2.GetColumnValue("OffAcctID", "") '<-- Doi ung
            If Not CStr(slkIEmodeID2.GetColumnValue("ProjID", "")).Equals("") Then dr("ProjID") = slkIEmodeID2.GetColumnValue("ProjID", "") '<-- Ma cong trinh
            If Not CStr(slkIEmodeID2.GetColumnValue("JobID", "")).Equals("") Then dr("JobID") = slkIEmodeID2.GetColumnValue("JobID", "") '<-- Ma phi
            If Not CStr(slkIEmodeID2.GetColumnValue("CostID", "")).Equals("") Then dr("CostID") = slkIEmodeID2.GetColumnValue("CostID", "") '<-- Ma phi
        Next
    End Sub
    'Menu phu
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and the default branch need a saved record (iStatus 1). Setup and UDS open in any
        ' state, and Setup reloads Frw only when its dialog reports a change.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim tasks As New AP_clsTasks
                With tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = CStr(txtMRowID.Text)
                    .EntryID = CStr(txtDocumentID.Text)
                End With
                Call AP_ShowTaskPanel(tasks)
            Case "Setup"
                Dim frm As New IM_frmFrameworkIA
                With frm
                    .MenuAllow = Me.MenuAllow.Clone
                    .ShowDialog()
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case "UDS"
                Dim frm As New AP_frmDefaultStore
                With frm
                    .MenuAllow = Me.MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID : .ShowDialog()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim pr As New JS_ParaFR
                With pr
                    .MenuID = MenuAllow.MenuID : .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = CStr(txtMRowID.Text)
                    ' A print session is built from the selected MRowIDs only when more than one
                    ' list row is selected on the list tab. Otherwise SessionID is blank.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else : .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(pr, tabList)
        End Select
    End Sub
#End Region
#Region "Toolbars"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The state is set to 2 before ListAdd and DetailLoad, so the reload sees add mode.
        iStatus = CByte(2) : List.ListAdd() : DetailLoad(False) : SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then Call DetailLoad(False)
        SetActionBar()
        ' A "Deny" tag set earlier stops the check. If IsOverBal2 is True, the tag is set to
        ' "Deny", and JS_ActionBar1_ClickDel reads it and cancels.
        If sender.Tag.Equals("Deny") Then Exit Sub
        With IV
            .TransID = MenuAllow.MenuID : .MRowID = CStr(txtMRowID.Text)
            .iData = CByte(cmbiData.Text)
            If .IsOverBal2() Then sender.Tag = "Deny" : Exit Sub
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The number is kept before the row is removed, because the bound text box changes
        ' afterwards. It is used in the success message.
        Dim Isave As String = CStr(txtDocumentID.Text)
        If List.ListDel Then
            ' After RemoveAt, AcceptChanges drops the deleted row from ListData so it does not
            ' stay as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld) : List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' With 5 records and position 4 deleted, 4 rows remain and 4 >= 4, so MoveLast goes to
            ' 3. Deleting position 2 stays at 2, which now holds the next record.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then List.ListBind.MoveLast() Else List.ListBind.Position = JS_ActionBar1.PositionOld
            ' With rows left, the position change drives the detail reload. Only an empty list
            ' reloads here directly.
            If iStatus = 0 Then Call DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", Isave), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then Call DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit() : iStatus = CByte(3)
        ' When the transaction does not use approval, the current list row's iApp is set to 3 at
        ' the start of editing.
        If Not List.Trans.IsApp Then List.ListPosition!iApp = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The session comes from the selected list rows by MRowID, with the current document's
        ' MRowID passed in as well.
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, CStr(txtMRowID.Text), "MRowID")
        List.ListPrint(Me.MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave gets 0 here, while btnAutoID_Click calls it with 1.
        If Not BefSave(0) Then Exit Sub
        With List
            ' A fresh session ID is shared by the item, IV and delivery saves below. An early Exit
            ' Sub leaves iStatus unchanged, so the form stays in add or edit mode.
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
#Region "<< ITEM SAVE >>"
            ' Details are reloaded after ItemSave, and then ItemErrors and ItemLimit are checked.
            Call DetailLoad(True)
            If .ItemErrors Then Exit Sub
            If .ItemLimit Then Exit Sub
#End Region
        End With
#Region "<< ITEM INSTANT >>"
        With IV
            .SessionID = List.SessionID : .TransID = MenuAllow.MenuID : .MRowID = CStr(txtMRowID.Text)
            ' A blank data code is treated as 1 here.
            .iData = CByte(JS_IsNull(cmbiData.Text, 1))
            If .IsOverBal1() Then Exit Sub
        End With
#End Region
#Region "<< DELIVERY SAVE >>"
        With Dev
            .SessionID = List.SessionID : .TransID = MenuAllow.MenuID
            ' iSave gets the current state (2 when adding, 3 when editing).
            .iSave = iStatus : .MRowID = CStr(txtMRowID.Text)
            .DevTruckID = slkDevTruckID.Text : .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text : .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text : .DevTel = txtDevTel.Text : .DevWeigh = txtDevWeigh.Text
            If Not .DevSave() Then Exit Sub
        End With
#End Region
        With List
#Region "<< ELEMENT SAVE >>"
            ' The main record is saved last, only after all earlier checks pass. On success the
            ' form returns to state 1 and ListEdit is called again.
            If .ListSave() Then
                iStatus = CByte(1) : .ListEdit()
                ' RunWorkerAsync raises InvalidOperationException if bgrWorker is still busy.
                bgrWorker.RunWorkerAsync()
                If .Trans.iMsg <> 0 Then
                    Dim para As New JS_ParaFR
                    With para
                        ' The message panel gets JS_BranchID, not the value of cmbBranchID.
                        .MenuID = MenuAllow.MenuID : .BranchID = JS_BranchID : .MRowID = CStr(txtMRowID.Text)
                    End With
                    Call AP_ShowEntryMsg(para, tabList)
                End If
            End If
#End Region
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row at the current position. For example, with 3 saved
        ' documents, 3 rows remain and the state becomes 1. Undoing an edit rejects every pending
        ' change in ListData. Details are reloaded in both cases.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position) : List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then iStatus = CByte(1) Else iStatus = CByte(0)
            Case 3
                List.ListData.RejectChanges() : List.ListEdit() : iStatus = CByte(1)
        End Select
        Call DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' This runs on every state change. The list grid and find bar are enabled only when
        ' CanClose is true.
        JS_ErrorPro.Clear() : flpTools.HidePopup()
        dgcList.Enabled = CanClose : JS_FindBar1.Enabled = CanClose
        ' btnAutoID starts disabled and is re-enabled below only in states 1 and 2.
        btnAutoID.Enabled = False : BarScan1.EntryID = ""
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False
        With dgvExp
            ' Both grids are editable only in add or edit mode. Their filters and sorting are
            ' cleared on each status change.
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With
        With dgvImp
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' With automatic numbering, the document number is locked and focus goes to the
                ' date. It is always locked while editing.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False : cldDocumentDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
            Case "Info"
                ' Selecting pageDoc first runs tabList_SelectedPageChanged, which reloads details
                ' when not adding or editing.
                tabList.SelectedTabPage = pageDoc
                Dim frm As New AP_frmItemCard
                With frm
                    .TransID = List.Trans.TransID : .MRowID = CStr(txtMRowID.Text)
                    .ShowDialog(Me)
                End With
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Call Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Nothing happens unless Add is allowed and there is a record to copy (iStatus above 0).
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus > 0 Then
            tabList.SelectedTabPage = pageDoc
            iStatus = CByte(2) : List.ListCopy()
            For i As Integer = 0 To List.ItemData.Rows.Count - 1
                With List.ItemData.Rows(i)
                    !RowID = ""
                    ' Rows with an IRSRowID keep their iLocked value. For example, one such row
                    ' and two plain rows leave only the two plain rows unlocked.
                    If Not JS_IsNull(!IRSRowID, "").Equals("") Then Continue For
                    !iLocked = 0 : .EndEdit()
                End With
            Next
        End If
    End Sub
#End Region
End Class
