' Runs a stock document form. When the menu ID is "II" it is retitled as an internal stock
' receipt. Keyboard, tab, lookup, button and action-bar events are routed to the List object,
' which holds the header list (ListData/ListBind) and the item rows (ItemData). The integer
' iStatus is the mode every handler checks: 0 means an empty list, 1 means browsing, 2 means
' adding and 3 means editing. The add, edit and copy handlers raise it, while save, undo and
' delete lower it, and StatusChanged then resets editors, grids and focus. Saving runs one chain
' over a single session ID shared by List, IV and Dev. Option Compare Text makes = and Like string
' tests case-insensitive, but the .Equals and Contains checks below are unaffected.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports System.Data.SqlClient

Partial Public Class IM_frmInside
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Stops the form from showing its hidden controls when dual mode is off. The iData combo,
    ''' label and name box appear only when JS_SetupAP.IsDual is set.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Load lay dong du lieu: khong xoa
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            ' Selects every tab page once, and every entry and detail page under each of them, so
            ' each page is shown at least once. Because the loops count down, index 0 is left
            ' selected in every tab control at the end.
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        'Nhung doi tuong ko hien
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub
    ''' <summary>
    ''' Handles form-level shortcuts. F8 and Ctrl+B act only while adding or editing (iStatus 2 or
    ''' 3), while the F10–F12 keys and Ctrl+U work in any mode.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                If iStatus <= 1 Then Return
                dgcItem.SetFocus()

            Case Keys.F10
                SB_Form("SS")
            Case Keys.F11
                SB_Form("SB")
            Case Keys.F12
                SB_Form("BS")

            Case Else
                ' All other shortcuts need Ctrl. Each popup toggles: pressing the same combination
                ' again hides it.
                If e.Control = False Then Return
                If e.KeyCode = Keys.B Then
                    If iStatus <= 1 Then Return
                    flpBarcode.Options.CloseOnOuterClick = True
                    If flpBarcode.IsPopupOpen = True Then
                        flpBarcode.HidePopup()
                    Else
                        flpBarcode.ShowPopup()
                        ' Moves focus into the scanner control so that scanned input lands there
                        ' right after the popup opens.
                        BarScan1.Setfocus()
                    End If
                ElseIf e.KeyCode = Keys.U Then
                    flpTools.Options.CloseOnOuterClick = True
                    If flpTools.IsPopupOpen = True Then
                        flpTools.HidePopup()
                    Else
                        flpTools.ShowPopup()
                    End If
                End If
        End Select
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu ID must be loaded before List.Trans is assigned.
        ' The grid, cache, combo and find-bar setup then run before DataBind, so the bound
        ' controls already exist.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        Cache_Load()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Setting the width to zero keeps these boxes bound for change events and code reads, but
        ' hides them from the user.
        txtMRowID.Width = 0
        txtSysID.Width = 0
        If MenuAllow.MenuID.Equals("II") Then
            Me.Text = "Phiếu nhập kho nội bộ"
            grbList.Text = "PHIẾU NHẬP KHO NỘI BỘ"
            lblIEMode.Text = "Lý do nhập kho:"
            lblIRSID.Text = "Yêu cầu nhập kho"
        End If
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' The item information card is offered on every menu except "IE".
        If Not MenuAllow.MenuID.Equals("IE") Then
            JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
        End If
    End Sub
    ''' <summary>
    ''' Fires when the bound current record changes. Details are reloaded only while browsing
    ''' (iStatus 0 or 1) and only if the document page is visible. In add or edit mode it returns
    ''' early, so typed input is not replaced by a reload.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
            LockControl()
        End If
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list grid filter is active only while browsing. On the document page the
                ' filter is always off, so it cannot hide the current record.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad(False)
                LockControl()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A new data source drops the form to mode 1 when rows exist and to mode 0 when the list
        ' is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The "Excel" item opens a separate form as an MDI child. That form gets this form's
        ' MenuAllow object and menu ID.
        Select Case sender.Tag
            Case "Excel"
                With New IM_frmInsideExcel
                    .MdiParent = JS_MainForm
                    .MenuAllow = MenuAllow
                    .MenuAllow.MenuID = MenuAllow.MenuID
                    .Show()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' The object name always follows the lookup. The debt, reference and debt account fields are
    ''' cleared only in add or edit mode, so browsing a saved document keeps its loaded values.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Return
        txtDebtID.Text = ""
        txtRefID.Text = ""
        txtDebtAcctID.Text = ""
    End Sub
    Private Sub slkIEModeID_EditValueChanged(sender As Object, e As EventArgs) Handles slkIEmodeID.EditValueChanged
        If iStatus <= 1 Then Return
        ' The memo is filled from the mode name only when the user changes the editor. Values set
        ' by binding or by code leave the memo alone.
        If slkIEmodeID.IsEditorActive = False Then Return
        txtMemo1.Text = slkIEmodeID.GetColumnValue("IEModeName1", "")
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        ' Fills the driver and registration number from the chosen truck, but only while adding or
        ' editing.
        If iStatus <= 1 Then Return
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
        txtDevTruck.Text = slkDevTruckID.GetColumnValue("RegisterNo", "")
    End Sub
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' While browsing (iStatus = 1), opens the renumbering dialog with this document's context and
    ''' writes back EntryID2 on OK. In any other mode it runs the BefSave(1) pre-check first and
    ''' then requests an automatic number.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP.AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
                .Dispose()
            End With
        Else
            If BefSave(1) = False Then Return 'Commit 1'
            SetAutoID(True)
        End If
    End Sub
    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        ' The weighing routine reads the document row ID and date from MenuAllow.ParaFR. A Nothing
        ' result stops here; otherwise the list is re-read for editing.
        If Func.AP_Weigh(MenuAllow) Is Nothing Then Return
        List.ListEdit()
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Return
        ' Accepts pending changes on the item rows before recalculating. IsCalculating stays True
        ' for the whole loop and is reset afterwards. Rows flagged IsScale are skipped; every
        ' other row is recalculated from QtyUM1.
        List.ItemData.AcceptChanges()
        CalcIM.IsCalculating = True
        For Each Dr As DataRow In List.ItemData.Rows
            If Dr("IsScale") Then
                'Don gian hoa cho phieu Nhap nguyen vat lieu'
            Else
                CalcIM.CalcQty(Dr, "QtyUM1")
            End If
        Next
        CalcIM.IsCalculating = False
        ' Totals are refreshed once after the loop instead of once per row.
        dgvItem.UpdateSummary() 'Rieng viec tinh toan'
    End Sub
    ''' <summary>
    ''' Copies defaults from the chosen mode onto every item row. A blank default leaves the row's
    ''' value alone. For example, if the mode has StoreID "K1" and a blank ProjID, every row gets
    ''' StoreID K1 and keeps its own ProjID.
    ''' </summary>
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        If iStatus <= 1 Then Return
        ' Does nothing if the mode lookup fails validation.
        If JS_ErrorValidate(slkIEmodeID) = True Then Return
        List.ItemData.AcceptChanges()
        For Each Dr As DataRow In List.ItemData.Rows
            If Not slkIEmodeID.GetColumnValue("StoreID", "").Equals("") Then Dr("StoreID") = slkIEmodeID.GetColumnValue("StoreID", "") 'Thay bang kho thuc nhap trong muc dich nhap kho'
            If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then Dr("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
            If Not slkIEmodeID.GetColumnValue("ProjID", "").Equals("") Then Dr("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
            If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then Dr("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
            If Not slkIEmodeID.GetColumnValue("CostID", "").Equals("") Then Dr("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
        Next
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks and entry panels need a current saved document (mode 1). The Setup and UDS
                ' dialogs open in any mode and get a clone of MenuAllow.
                If iStatus <> 1 Then Return
                Dim objTask As New AP.AP_clsTasks
                With objTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                Call Func.AP_ShowTaskPanel(objTask)
                'Button Setup
            Case "Setup"
                Dim frmF As New IM_frmFrameworkIE
                With frmF
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Framework data is reloaded only when the setup dialog reports a change.
                    If .IsChanged = True Then Frw.DataLoad()
                End With
            Case "UDS"
                Dim franl As New AP.AP_frmDefaultStore
                With franl
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case Else
                If iStatus <> 1 Then Return
                Dim Para As New JS_ParaFR
                With Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' On the list page with more than one row selected, the selected rows are
                    ' collected into a session ID. Otherwise the session ID is blank and only the
                    ' current MRowID is used.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                Call Func.AP_ShowEntryPanel(Para, tabList)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' iStatus is set to 2 before ListAdd. This makes txtMRowID_TextChanged return early when
        ' the new row moves the binding, so the form is prepared by the explicit DetailLoad that
        ' follows.
        dgvList.ActiveFilterEnabled = False 'Phai dat truoc cai tren
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Runs before delete. It refreshes the details and action bar, then checks the balance through
    ''' IV for every menu except "IE". Marking sender.Tag as "Deny" makes ClickDel return without
    ''' deleting.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
        If sender.Tag.Equals("Deny") Then Exit Sub
        If MenuAllow.MenuID.Equals("IE") Then Exit Sub
        With IV
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            If .IsOverBal2 Then
                sender.Tag = "Deny"
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The document number is captured before deletion, because the bound text box moves to
        ' another record afterwards.
        Dim DocumentID As String = txtDocumentID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the cursor at the same index, which now holds the following row. If the
            ' deleted row was last, it moves to the new last row. For example, deleting index 4 of
            ' 5 leaves 4 rows, 4 >= 4, so it moves to index 3.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' When the list is empty no record change will occur, so the details are cleared
            ' explicitly.
            If iStatus = 0 Then DetailLoad(False) 'Chu y
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", DocumentID), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            ' When the transaction has no approval step, iApp on the current row is set to 3 and
            ' the row is re-read before editing starts.
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
                List.ListRead()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Prints the selected list rows, or the current MRowID, under a session ID built from
        ' them.
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The chain runs in order and stops at the first failure. BefSave(0) runs first, then
        ' ItemSave under a new session ID. Next come the item error and balance checks (balance
        ' only for menu "IE"), then DevSave, and finally ListSave. The session ID is passed to IV
        ' and Dev, so they work on the same saved item rows.
        If BefSave(0) = False Then Return 'Commit 0: bat buoc. Het phai commit luon, neu ko se gay lap'
        With List
            .SessionID = JS_NewID()
            If .ItemSave() = False Then Return
            DetailLoad(True)
        End With
        'Kiem tra kho phe đuyet'
        If Not {"IST", "MOC", "IEV"}.Contains(txtSysID.Text) Then   'IE: ko phai Chuyen bo phan, Chuyen noi bo, Phieu dieu chinh
            If List.ItemErrors Then Return
            If MenuAllow.MenuID.Equals("IE") Then   'Phieu nhap kho
                With IV
                    'Kiem tra chay o day: cho tren luoi hien ra'
                    .SessionID = List.SessionID
                    .TransID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .iData = JS_IsNull(cmbiData.Text, 1)
                    If .IsOverBal1 = True Then Exit Sub
                End With
            End If
        End If
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' Dev receives the mode before it is reset, so it can tell an add (2) from an edit
            ' (3).
            .iSave = iStatus
            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevTruck = txtDevTruck.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text
            If .DevSave() = False Then Exit Sub 'Commit 1
        End With
        With List
            If .ListSave() Then
                ' The form returns to browse mode only after the header save succeeds. If any
                ' earlier step fails, it stays in add or edit mode so the user can correct and
                ' save again.
                iStatus = 1 'chu y'
                .ListEdit()
                bgrWorker.RunWorkerAsync()
                ' The message panel is shown only when the transaction settings ask for it.
                If .Trans.iMsg Then
                    Dim Para As New JS_ParaFR
                    With Para
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With
                    Call Func.AP_ShowEntryMsg(Para, tabList)
                End If
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved new row and accepts the removal so it is not left
            ' pending. The form then drops to mode 0 if the list is now empty, otherwise to mode
            ' 1.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges() 'Neu tuc thac them dong du lieu ma di tu trang nay sang trang khac _Cam bay
                iStatus = IIf(List.ListCount < 1, 0, 1) 'Dung tra ve Edit ma mang du lieu trong'
            Case 3
                ' Undoing an edit rejects all pending header changes and re-reads the row before
                ' returning to browse mode.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' Resets the UI after any mode change. It clears errors, closes the tools popup, relocks
    ''' controls and clears the item grid's filter and sort. Sorting and the list grid follow
    ''' CanClose, while the calculate button has the opposite state.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        LockControl()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        BarScan1.EntryID = ""
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False
        With dgvItem
            ' Item rows can be edited only in add or edit mode.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                ' A new document's number can be typed only when automatic numbering is off. Focus
                ' goes to the number box if it is enabled, otherwise to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An existing document's number cannot be changed while editing. It is changed
                ' through btnAutoID instead.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                ' Switches to the document page first so txtMRowID holds the record whose card is
                ' shown.
                With New Welvotro.AP.AP_frmItemCard
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text
                    .ShowDialog(Me)
                End With
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
#Region "Copy: Don gian hoa"
#Region "Sao chep: Trong do IR = Yeu cau va RI = Nhap tra lai phieu xuat chuyen noi bo - Tao rieng mot thu tuc cho no'"
    ''' <summary>
    ''' Copy needs add permission and a current record. It enters add mode and then clears RowID on
    ''' each copied item row so the rows are saved as new. Rows linked to MOMRowID or IRSRowID keep
    ''' their iLocked value. All other rows are unlocked.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            With List.ItemData.Rows(i)
                .Item("RowID") = ""
                'Neu da SP co kehoach dieu do san xuat 'trong do bao gom gia'
                If Not JS_IsNull(.Item("MOMRowID"), "").Equals("") Then Continue For
                If Not JS_IsNull(.Item("IRSRowID"), "").Equals("") Then Continue For
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
#End Region
#End Region
#Region "Scan Barcoder"
    ''' <summary>
    ''' Only scanned IR or IS entries are handled. The scanned entry ID becomes both the session ID
    ''' and the request reference, and the current item rows are discarded. New rows are loaded only
    ''' for the pairs II with IR and IE with IS. With any other pair the item list stays empty.
    ''' </summary>
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        If Not {"IR", "IS"}.Contains(BarScan1.TransID1) Then Exit Sub
        'Gan nguoc lai cho nay'
        List.SessionID = BarScan1.EntryID
        txtIRSID.Text = BarScan1.EntryID
        'Load thong tin len ben duoi'
        List.ItemData.Rows.Clear()
        If MenuAllow.MenuID.Equals("II") AndAlso BarScan1.TransID1.Equals("IR") Then
            RS_Load() 'Load du lieu
        ElseIf MenuAllow.MenuID.Equals("IE") AndAlso BarScan1.TransID1.Equals("IS") Then
            RS_Load() 'Load du lieu
        End If
        EntryClear()
    End Sub
    ''' <summary>
    ''' Sets all three unit quantities to zero on every item row. Rows loaded from a scanned entry
    ''' keep their items but start with no quantity.
    ''' </summary>
    Private Sub EntryClear()
        For Each Dr As DataRow In List.ItemData.Rows
#Region "Reset so luong"
            Dr("QtyUM1") = 0 'Chuyen doi don vi tinh'
            Dr("QtyUM2") = 0
            Dr("QtyUM3") = 0
#End Region
        Next
    End Sub
#End Region
End Class
