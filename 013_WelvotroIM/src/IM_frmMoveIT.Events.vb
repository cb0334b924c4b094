' Handles the events of a document-entry form that has a header list, a document page and an item
' grid, sending user edits into the current header row of [List] and into the item rows in
' [List].ItemData. The shared iStatus field gates many of the handlers: dgvList_DataSourceChanged
' sets it to 0 for an empty list or 1 when rows exist, and the edit handlers act only when it is
' above 1. Item-grid edits fill item attributes from the item lookup and pick stores by the
' iIEMode of the mode chosen in slkIEmodeID. Quantity and cost changes go to CalcIM, and totals
' are then refreshed through ItemAdd and UpdateSummary. Option Compare Text makes the string
' Select Case tests on column names case-insensitive.
Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTab
Imports Welvotro.CL
Imports Welvotro.Svr

Partial Public Class IM_frmMoveIT
    Inherits JS_Form

#Region " Events "

    ''' <summary>
    ''' Runs only while a document is being edited (iStatus above 1). For ItemID, the chosen key is
    ''' looked up in the column's JS_SearchX editor, and a missing editor or an unknown key jumps to
    ''' L1 without touching the row. Quantity and cost columns are recalculated through CalcIM.
    ''' Every handled column ends with a call to ItemAdd.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim drv As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If drv Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"
                Dim sltl As JS_SearchX = CType(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If sltl Is Nothing Then GoTo L1
                Dim itemid As String = CStr(JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), ""))
                Dim drvX = sltl.GetRowByKeyValue(itemid)
                If drvX Is Nothing Then GoTo L1

                Select Case e.Column.Name
                    Case "ItemID"
                        With drv
                            .Item("ItemName1") = drvX.Item("ItemName1")
                            .Item("IvmAcctID") = drvX.Item("IvmAcctID")
                            .Item("UMID1") = drvX.Item("UMID1")
                            .Item("UMID2") = drvX.Item("UMID2")
                            .Item("UMID3") = drvX.Item("UMID3")
                            .Item("iDecUM1") = drvX.Item("iDecUM1")
                            .Item("iDecUM2") = drvX.Item("iDecUM2")
                            .Item("iDecUM3") = drvX.Item("iDecUM3")
                            .Item("Factor1") = drvX.Item("Factor1")
                            .Item("Factor3") = drvX.Item("Factor3")

                            ' Lot fields are cleared whenever the item changes, so no lot from the
                            ' previous item stays on the row.
                            .Item("LotID") = ""
                            .Item("LotNo") = ""

                            ' A missing mode yields iIEMode 0 and takes the Else branch. Example:
                            ' in mode 1, with an item stored in S1 and a mode that has no StoreID,
                            ' both StoreID1 and StoreID2 become S1. If the mode has a StoreID,
                            ' only StoreID1 is set here and StoreID2 keeps its value.
                            Select Case slkIEmodeID.GetColumnValue("iIEMode", 0)
                                Case 1
                                    .Item("StoreID1") = drvX.Item("StoreID")
                                    If CStr(slkIEmodeID.GetColumnValue("StoreID", "")).Equals("") Then
                                        .Item("StoreID2") = drvX.Item("StoreID")
                                    End If
                                Case Else
                                    .Item("StoreID2") = drvX.Item("StoreID")
                                    If CStr(slkIEmodeID.GetColumnValue("StoreID", "")).Equals("") Then
                                        .Item("StoreID1") = drvX.Item("StoreID")
                                    End If
                            End Select
                        End With

                        Call ItemAdd()
                End Select
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error from here on, such as CBool on a null IsScale, is sent to L1
                ' instead of being raised.
                On Error GoTo L1
                ' A change raised while CalcIM is already calculating is ignored, so values
                ' written back by the calculation do not start another round.
                If CalcIM.IsCalculating Then Exit Sub
                ' Rows flagged IsScale are passed to CalcAmt and the rest to CalcQty, each with
                ' the name of the edited column.
                If CBool(drv("IsScale")) Then
                    CalcIM.CalcAmt(drv, e.Column.Name)
                Else
                    CalcIM.CalcQty(drv, e.Column.Name)
                End If

                Call ItemAdd()
                dgvItem.UpdateSummary()
            ' Cost edits always go through CalcQty, whatever the row's IsScale flag says.
            Case "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo L1
                If CalcIM.IsCalculating Then Exit Sub
                CalcIM.CalcQty(drv, e.Column.Name)

                Call ItemAdd()
                dgvItem.UpdateSummary()
        End Select
' Every path except a nested change ends here, including runtime errors trapped by On Error GoTo L1,
' so IsCalculating is cleared before the outer handler returns.
L1:
        CalcIM.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Prepares a copied item row; drvold and drv refer to the same DataRow taken from sender.
    ''' RowID is blanked so the copy carries no row identity. Rows linked by IRSRowID or SODRowID
    ''' stop there and keep their iLocked value, while unlinked rows are unlocked, and EndEdit
    ''' commits the changes only on that unlinked path.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim drvold As DataRow = TryCast(sender, DataRow)
        Dim drv As DataRow = drvold

        drv("RowID") = ""


        If Not JS_Funs.JS_IsNull(drv("IRSRowID"), "").Equals("") Then Exit Sub
        If Not JS_Funs.JS_IsNull(drv("SODRowID"), "").Equals("") Then Exit Sub

        drv("iLocked") = 0

        With drv
            .EndEdit()
        End With
        drv = Nothing
    End Sub

    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        Call ItemAdd()
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        Call ItemAdd()
    End Sub

    ''' <summary>
    ''' Controls which cells may be edited in the focused row. Rows with iLocked above 0 always
    ''' block ItemID, ColorID and SizeID. They also block SOID once SODRowID is filled and block
    ''' quantities on IsScale rows. They return before the lookup filters below are set.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim drv As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If drv("iLocked") > 0 Then ' Đã xác nhận (PM)

            Dim id As String = dgvItem.FocusedColumn.Name
            Select Case id
                Case "SOID"
                    If Not drv("SODRowID").Equals("") Then e.Cancel = True
                Case "ItemID", "ColorID", "SizeID"
                    e.Cancel = True
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If CBool(drv("IsScale")) Then e.Cancel = True
            End Select
            Exit Sub
        End If

        ' For unlocked rows, each lookup list is narrowed to the row's own context: locations of
        ' StoreID1 or StoreID2, or AbcID entries of the row's ItemID. Each filter is a
        ' single-value InOperator.
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID1"
                Dim ls As JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, JS_SearchX)
                ls.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {CStr(drv("StoreID1"))})
            Case "LocalID2"
                Dim ls As JS_SearchX = TryCast(dgvItem.Columns("LocalID2").ColumnEdit, JS_SearchX)
                ls.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {CStr(drv("StoreID2"))})
            Case "AbcID"
                Dim ls As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                ls.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {CStr(drv("ItemID"))})
        End Select
    End Sub

    ''' <summary>
    ''' Thrilldown runs every time the form is activated, not only on first show.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every tab page once, working in reverse, so the loops end at index 0 and leave
        ' the first page of each tab control selected. The inner tabEntry and tabDetail loops
        ' repeat for every tabList page.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For k = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        ' The dual-data controls are visible only when the setup reports IsDual.
        lbliData.Visible = JS_Common.JS_SetupAP.IsDual
        cmbiData.Visible = JS_Common.JS_SetupAP.IsDual
        txtiDataName.Visible = JS_Common.JS_SetupAP.IsDual
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 and Ctrl+B act only while editing, while F11, F12 and Ctrl+U work in any state.
        Select Case e.KeyCode
            Case Keys.F8
                If iStatus <= 1 Then Exit Sub
                dgcItem.SetFocus()
            Case Keys.F11
                Call SB_Form("SB")
            Case Keys.F12
                Call SB_Form("BS")
            Case Else
                If e.Control Then
                    If e.KeyCode = Keys.B Then
                        If iStatus <= 1 Then Exit Sub
                        ' Ctrl+B toggles the barcode popup. On opening, BarScan1 receives the
                        ' current branch and the TransID from [List].Trans before it takes focus.
                        flpBarcode.Options.CloseOnOuterClick = True
                        If flpBarcode.IsPopupOpen Then
                            flpBarcode.HidePopup()
                        Else
                            flpBarcode.ShowPopup()
                            With BarScan1
                                .EnableEntry = True
                                .BranchID = cmbBranchID.Text
                                .TransID2 = [List].Trans.TransID
                                .Setfocus()
                            End With
                        End If
                    ElseIf e.KeyCode = Keys.U Then
                        flpTools.Options.CloseOnOuterClick = True
                        If flpTools.IsPopupOpen Then
                            flpTools.HidePopup()
                        Else
                            flpTools.ShowPopup()
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Transaction settings are loaded for this menu and handed to [List] first, ahead of the
        ' grid, cache, combo, find bar and binding setup.
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        [List].Trans = JS_ActionBar1.Info.Trans
        Call GridList()
        Call GridItem()
        Call Cache_Load()
        Call ComboLoad()
        Call FindBarLoad()
        Call DataBind()
        ' Zero width hides the two key fields while keeping them on the form; txtMRowID's
        ' TextChanged handler drives detail loading.
        txtMRowID.Width = 0 : txtSysID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                ' Tab or Enter moves from this memo straight into the item grid, with IsEnterFocus
                ' set first.
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged

        ' Reloads the details when the header key changes, but only outside editing and only while
        ' the document page is visible. Changes made while the list page is showing are picked up
        ' by tabList_SelectedPageChanged when the document page is opened.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        ' Renumbering through btnAutoID is enabled only when iStatus is 1.
        btnAutoID.Enabled = iStatus = 1
        DetailLoad(False)
        LockControl()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter stays active only while not editing, and it is switched off on
                ' the document page.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                LockControl()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new list source resets the state: 1 when the list has rows, 0 when it is empty.
        ' Either value closes the edit gates of the other handlers.
        iStatus = CByte(IIf([List].ListCount() > 0, 1, 0))
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub


    ''' <summary>
    ''' Changing either object or the offset type clears the debt, reference and debt account
    ''' fields, but only during editing.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        If iStatus <= 1 Then Exit Sub

        txtDebtID.Text = "" : txtRefID.Text = "" : txtDebtAcctID.Text = ""
    End Sub

    Private Sub slkObjectID2_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID2.EditValueChanged
        If iStatus <= 1 Then Exit Sub

        txtDebtID.Text = "" : txtRefID.Text = "" : txtDebtAcctID.Text = ""
    End Sub

    Private Sub cmbiOffset_TextChanged(sender As Object, e As EventArgs) Handles cmbiOffset.TextChanged
        ' The offset name is refreshed in every state, before the editing check.
        txtiOffsetText.Text = cmbiOffset.GetColumnValue("CodeName")
        If iStatus <= 1 Then Exit Sub

        txtDebtID.Text = "" : txtRefID.Text = "" : txtDebtAcctID.Text = ""
    End Sub

    Private Sub slkIEmodeID_EditValueChanged(sender As Object, e As EventArgs) Handles slkIEmodeID.EditValueChanged
        ' Copies the mode's defaults into the current header row during editing; an empty mode is
        ' ignored.
        If iStatus <= 1 Then Exit Sub
        If slkIEmodeID.Text.Equals("") Then Exit Sub

        With [List].ListPosition()
            .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
            .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
            .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
            .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")

            ' iIEMode maps to iOffset as follows: 1 gives 2, 2 gives 1, and anything else gives 0.
            Select Case slkIEmodeID.GetColumnValue("iIEMode", 0)
                Case 1
                    .Item("iOffset") = 2
                Case 2
                    .Item("iOffset") = 1
                Case Else
                    .Item("iOffset") = 0
            End Select

        End With
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Exit Sub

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

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' With iStatus 1, the document is renumbered through AP_frmReID, and txtDocumentID takes
        ' EntryID2 only when the dialog returns OK. In any other state the document must pass
        ' BefSave(1) before SetAutoID(True) is called.
        If iStatus = 1 Then
            Dim frm As New AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = CByte(cmbiData.Text)
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = [List].Trans.IsAuto
                Dim drr As DialogResult = .ShowDialog
                If drr = DialogResult.OK Then txtDocumentID.Text = .EntryID2
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            Call SetAutoID(True)
        End If
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        ' The weighing call gets the document key and date through MenuAllow.ParaFR. A non-Nothing
        ' result leads to [List].ListEdit.
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime
        Dim s As String = Func.AP_Weigh(MenuAllow)
        If Not s Is Nothing Then
            [List].ListEdit()
        End If
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub

        ' AcceptChanges commits pending item edits and marks every item row Unchanged before the
        ' loop. Each row not flagged IsScale is then recalculated from QtyUM1, and scale rows are
        ' left as they are.
        [List].ItemData.AcceptChanges()
        For Each dr As DataRow In [List].ItemData.Rows
            If CBool(dr("IsScale")) Then
            Else
                CalcIM.CalcQty(dr, "QtyUM1")
            End If

        Next

        dgvItem.UpdateSummary()
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        Call MenuAllow.SetStatusBar("") ' Thực hiện gọi hàm trong Mỗi Form
        ' Applies the selected mode to every item row during editing. The run stops when
        ' JS_ErrorValidate reports the mode field.
        If iStatus <= 1 Then Exit Sub
        If JS_ErrorValidate(slkIEmodeID) Then Exit Sub

        [List].ItemData.AcceptChanges()
        For Each drIt As DataRow In [List].ItemData.Rows
            ' Mirrors the store choice in dgvItem_CellValueChanged: in mode 1 the mode's StoreID
            ' fills StoreID2, and in any other mode it fills StoreID1. Each default is copied only
            ' when it is non-empty, so blank mode values never overwrite values already on a row.
            Select Case slkIEmodeID.GetColumnValue("iIEMode", 0)
                Case 1
                    If Not CStr(slkIEmodeID.GetColumnValue("StoreID", "")).Equals("") Then
                        drIt("StoreID2") = slkIEmodeID.GetColumnValue("StoreID", "")
                    End If
                Case Else
                    If Not CStr(slkIEmodeID.GetColumnValue("StoreID", "")).Equals("") Then
                        drIt("StoreID1") = slkIEmodeID.GetColumnValue("StoreID", "")
                    End If
            End Select

            If Not CStr(slkIEmodeID.GetColumnValue("OffAcctID", "")).Equals("") Then
                drIt("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
            End If
            If Not CStr(slkIEmodeID.GetColumnValue("ProjID", "")).Equals("") Then
                drIt("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
            End If
            If Not CStr(slkIEmodeID.GetColumnValue("JobID", "")).Equals("") Then
                drIt("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
            End If
            If Not CStr(slkIEmodeID.GetColumnValue("CostID", "")).Equals("") Then
                drIt("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
            End If

        Next
    End Sub


    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Tag picks the action. Task and the Else branch need iStatus 1, while UDS and Setup open
        ' their dialogs in any state. Setup reloads Frw only when the dialog reports IsChanged.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub

                Dim cls As New AP_clsTasks
                With cls
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                Func.AP_ShowTaskPanel(cls)
            Case "UDS"
                Dim frm As New AP_frmDefaultStore
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case "Setup"
                Dim frm As New IM_frmFrameworkIT
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub

                Dim paraFR As New JS_ParaFR
                With paraFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) Then
                        ' A session built from the MRowID of the selected list rows is made only
                        ' when more than one row is selected on the list page. Otherwise SessionID
                        ' stays empty.
                        If dgvList.SelectedRowsCount > 1 Then
                            .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                        Else
                            .SessionID = ""
                        End If
                    Else
                        .SessionID = "" ' Khong hien thi trang thai
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(paraFR, tabList)
        End Select
    End Sub

    Private Sub btnInv_Click(sender As Object, e As EventArgs) Handles btnInv.Click
        ' The branch is set before Data_Get, and the invoice series and number are read from the
        ' setup only after that call.
        AP_Shared.SetupAD.BranchID = cmbBranchID.Text
        AP_Shared.SetupAD.Data_Get()
        txtInvSeri.Text = AP_Shared.SetupAD.IntSeri
        txtInvNo.Text = AP_Shared.SetupAD.IntNo
    End Sub

    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        ' The picker gets the second object's ID and name. A Nothing result leaves the delivery
        ' address and receiver fields unchanged.
        Dim dr As DataRow = Func.AP_ObjAddr(slkObjectID2.Text, slkObjectID2.GetColumnValue("ObjectName1", ""), True)
        If dr Is Nothing Then Exit Sub
        txtDevAddr.Text = dr("Addr")
        txtDevReceiver.Text = dr("Name")
    End Sub

#End Region

End Class
