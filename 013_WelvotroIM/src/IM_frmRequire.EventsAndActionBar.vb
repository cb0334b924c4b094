' Handles the events of a document entry form: switching between the list page and the detail
' page, keeping lookup description fields in step with their codes, and running the add, edit,
' copy, delete, save and undo actions. iStatus carries the mode and is shared by nearly every
' handler: 0 means the list is empty, 1 means browsing rows, 2 means adding and 3 means editing.
' The action bar handlers set iStatus before loading details, and StatusChanged then re-applies
' enabling, read-only and focus for the new mode. List holds the header rows, their binding and
' the item rows that most handlers read or clear. Option Compare Text makes Select Case and = on
' strings case-insensitive, but String.Equals and array Contains stay case-sensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.Func
Imports Welvotro.AP
Imports Welvotro.SS

Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid

Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.FR
Imports Welvotro.SVR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Data

Partial Public Class IM_frmRequire
    Inherits JS_Form

#Region "Program Event"

    ''' <summary>
    ''' On the list page the grid's filter only applies while browsing. On the detail page the
    ''' filter is switched off, and details are reloaded only at iStatus 0 or 1, so unsaved input
    ''' typed during add or edit is not overwritten.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any rebinding of the list resets the mode from the row count: 0 when there are no rows,
        ' otherwise 1. This also drops an add or edit mode that was in progress.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' Changing the tab raises SelectedPageChanged, which loads the double-clicked row into the
        ' detail page.
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' The shared iColor helper is pointed at the cell being drawn, and paints the DocumentID
        ' column using that row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "DocumentID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

#End Region

#Region "Bar Event"

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        ' These three handlers copy the description column of the chosen lookup row into a
        ' read-only name box, so each name follows its code.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")

    End Sub

    Private Sub cmbTransRQ_TextChanged(sender As Object, e As EventArgs) Handles cmbTransRQ.TextChanged
        ' Only in add or edit mode: a new source type makes the entered items and the IEmode
        ' choice invalid, so both are cleared before a default target type is picked.
        If iStatus <= 1 Then Return
        List.ItemData.Rows.Clear()
        slkIEmodeID.Text = ""

        ' The default target type depends on the menu. For example, under IS, "SO" gives "SI", but
        ' under any other menu "SO" gives "ST". Outside IS there is no "EO" case, so "EO" leaves
        ' the target empty.
        If MenuAllow.MenuID.Equals("IS") Then
            Select Case cmbTransRQ.Text
                Case "SO"
                    slkTransIV.Text = "SI"
                Case "PO"
                    slkTransIV.Text = "PT"
                Case "MO"
                    slkTransIV.Text = "ME"
                Case "OO"
                    slkTransIV.Text = "OE"
                Case "EO"
                    slkTransIV.Text = "IE"
                Case Else
                    slkTransIV.Text = ""
            End Select
        Else
            Select Case cmbTransRQ.Text
                Case "SO"
                    slkTransIV.Text = "ST"
                Case "PO"
                    slkTransIV.Text = "PI"
                Case "MO"
                    slkTransIV.Text = "MF"
                Case "OO"
                    slkTransIV.Text = "OF"
                Case Else
                    slkTransIV.Text = ""
            End Select
        End If

    End Sub

    Private Sub slkTransIV_EditValueChanged(sender As Object, e As EventArgs) Handles slkTransIV.EditValueChanged
        ' In add or edit mode, changing the target type also clears the entered items and the
        ' IEmode choice, for the same reason as the source type.
        If iStatus <= 1 Then Return
        List.ItemData.Rows.Clear()
        slkIEmodeID.Text = ""
    End Sub

    Private Sub slkIEmodeID_BeforePopup(sender As Object, e As EventArgs) Handles slkIEmodeID.BeforePopup
        Dim iFilter As CriteriaOperator
        ' The IEmode popup lists only rows whose TransID equals the current target type, so it
        ' shows nothing that fits until a target is chosen.
        iFilter = CriteriaOperator.Parse("TransID = ?", slkTransIV.Text)
        slkIEmodeID.Filter = iFilter
    End Sub

    Private Sub slkTransIV_BeforePopup(sender As Object, e As EventArgs) Handles slkTransIV.BeforePopup
        Dim iFilter As CriteriaOperator

        ' The target popup allows a wider set than the default that cmbTransRQ_TextChanged
        ' assigns. For example, IS with "PO" defaults to "PT" but also allows "IT". With no source
        ' type matched, a fixed mixed list is offered for each menu.
        If MenuAllow.MenuID.Equals("IS") Then
            Select Case cmbTransRQ.Text
                Case "SO"
                    iFilter = New InOperator("TransID", {"SI"})
                Case "PO"
                    iFilter = New InOperator("TransID", {"PT", "IT"})
                Case "MO"
                    iFilter = CriteriaOperator.Parse("TransID = ?", "ME")
                Case "OO"
                    iFilter = New InOperator("TransID", {"OE", "OT"})
                Case "EO"
                    iFilter = CriteriaOperator.Parse("TransID = ?", "IE")
                Case Else
                    iFilter = New InOperator("TransID", {"IE", "IT", "IX", "IA", "SI", "PT"})
            End Select
        Else
            Select Case cmbTransRQ.Text
                Case "SO"
                    iFilter = CriteriaOperator.Parse("TransID = ?", "ST")
                Case "PO"
                    iFilter = New InOperator("TransID", {"PI", "IT"})
                Case "MO"
                    iFilter = New InOperator("TransID", {"MI", "MF"})
                Case "OO"
                    iFilter = New InOperator("TransID", {"OI", "OF"})
                Case "EO"
                    iFilter = CriteriaOperator.Parse("TransID = ?", "IE")
                Case Else
                    iFilter = New InOperator("TransID", {"II", "IA", "IT", "PI", "ST"})
            End Select
        End If

        slkTransIV.Filter = iFilter
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Return
                ' Tab or Enter in the last memo box starts item entry: if the grid has no rows,
                ' ItemAdd creates the first one, and then focus moves into the item grid.
                If dgvItem.RowCount <= 0 Then ItemAdd()
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        ' The owner name is refreshed in every mode. Driver and shipper are overwritten only in
        ' add or edit mode, so browsing a record does not change its stored values.
        txtTruckOwner.Text = slkDevTruckID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Return
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
        txtDevShipper.Text = slkDevTruckID.GetColumnValue("DevShipper", "")

    End Sub

    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        Dim objRow As DataRow

        ' AP_ObjAddr returns the chosen address row, or Nothing when nothing is picked, and in
        ' that case the fields stay unchanged.
        objRow = AP_ObjAddr(slkObjectID.Text, txtObjectName.Text, True)
        If objRow Is Nothing Then Return

        txtDevAddr.Text = objRow.Item("Addr")
        txtDevReceiver.Text = objRow.Item("Name")
        txtDevRemark.Text = objRow.Item("Remark")
        txtDevAddrID.Text = objRow.Item("MRowID")

        ' While browsing, nothing will be saved through the form, so the chosen address is written
        ' straight away through ListAddr using its MRowID. In add or edit mode it is stored later
        ' with the rest of the document.
        If iStatus <> 1 Then Return
        List.ListAddr(objRow.Item("MRowID"))
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' StatusChanged enables this button only at iStatus 1 or 2. When browsing, a renumbering
        ' dialog opens for the current document, and its new number is shown only if the dialog
        ' returns OK. When adding, the header is checked with BefSave(1) before SetAutoID assigns
        ' a number.
        If iStatus = 1 Then
            Dim iFrm As New AP_frmReID
            With iFrm
                .TransID = MenuAllow.MenuID : .TransName = Text
                .MRowID = txtMRowID.Text : .BranchID = cmbBranchID.Text : .ObjectID = slkObjectID.Text : .BankAcnoID = ""
                .DataID = 1 : .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text : .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then txtDocumentID.Text = .EntryID2
                .Dispose()
            End With
        Else
            If BefSave(1) = False Then Return
            SetAutoID(True)
        End If

    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Dim iRow As DataRow

        If iStatus <= 1 Then Return
        ' Pending item changes are accepted first. IsCalculating is raised for the whole loop and
        ' lowered afterwards. Each row's quantities are recomputed from QtyUM1, and the summary
        ' footers are then refreshed once.
        List.ItemData.AcceptChanges()
        QtyCalc.IsCalculating = True
        For Each iRow In List.ItemData.Rows
            QtyCalc.CalcQty(iRow, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Dim iFrm As XtraForm
        ' The buttons are told apart by their Tag. Task and the default entry panel need a browsed
        ' document (iStatus 1). Setup reloads Frw only when its dialog reports a change.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Return
                Dim clsTask As New AP_clsTasks
                With clsTask
                    .MenuID = MenuAllow.MenuID : .MRowID = txtMRowID.Text : .EntryID = txtDocumentID.Text
                End With
                AP_ShowTaskPanel(clsTask)
            Case "Setup"
                iFrm = New IM_frmFrameworkRS
                With DirectCast(iFrm, IM_frmFrameworkRS)
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    If .IsChanged = True Then Frw.DataLoad()
                End With
            Case "UDS"
                iFrm = New AP_frmDefaultStore
                With DirectCast(iFrm, AP_frmDefaultStore)
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case Else
                If iStatus <> 1 Then Return
                Dim iPara As New JS_ParaFR
                With iPara
                    .MenuID = MenuAllow.MenuID : .OptionText = Text : .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A shared print session is built only when the list page is showing and more
                    ' than one row is checked. Otherwise SessionID is emptied and the panel works
                    ' from the single MRowID.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(iPara, tabList)
        End Select

    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is dropped before the new row is added so that an active filter cannot hide
        ' it. iStatus is set to 2 before DetailLoad, so the empty new record is what gets loaded.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()

    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Before delete goes ahead, the detail page is refreshed from the current row if it is
        ' showing, and the action bar state is reset.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        Dim strDelID As String

        ' A Tag of "Deny" on the sender means the action bar refused the delete.
        If sender.Tag.Equals("Deny") Then Return
        ' The document number is captured first, because after the row is removed the bound text
        ' box shows a different row.
        strDelID = txtDocumentID.Text

        If List.ListDel Then
            ' The row is removed at the position held before the action, and the removal is
            ' accepted so it does not remain pending. The cursor then stays at that index when
            ' possible. For example, deleting index 2 of 5 leaves the cursor on the next row at
            ' index 2, while deleting index 4 of 5 gives 4 < 4 false, so MoveLast goes to index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' Details are reloaded only when the list is now empty, which clears the fields.
            ' Otherwise the position change already moved the bound row.
            If iStatus = 0 Then DetailLoad(False)
            Welvotro.Libs.JS_Funs.JS_ShowAlert(Me, $"Đã xóa thành công chứng từ: {strDelID}", "Thông báo . . .")
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Dim objRow As DataRow

        If sender.Tag.Equals("Deny") Then Return
        ' The page is switched while iStatus is still 1, so SelectedPageChanged loads the current
        ' row's details. Only after that is edit mode (3) entered. When the transaction does not
        ' use approval, the current row's iApp is set to 3.
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        iStatus = 3
        objRow = List.ListPosition
        If Not List.Trans.IsApp Then objRow.Item("iApp") = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session is built from the list grid together with the current MRowID, and then
        ' the report is printed.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The save order matters. The header is checked, a new session ID is issued, and the item
        ' rows are saved and reloaded into the detail view. Item errors or an item limit stop the
        ' save before the header rows are written. After a successful ListSave, the form returns
        ' to browsing and re-enters ListEdit.
        If BefSave(0) = False Then Return
        With List
            .SessionID = JS_NewID()
            If .ItemSave() = False Then Return
            DetailLoad(True)
            If .ItemErrors = True Then Return
            If .ItemLimit = True Then Return
            If .ListSave() Then
                iStatus = 1
                .ListEdit()

                ' When the transaction's iMsg is 1, a message panel opens for the saved document.
                ' A value of 2 currently does nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim iPara As New JS_ParaFR
                        With iPara
                            .MenuID = MenuAllow.MenuID : .BranchID = JS_Common.JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(iPara, tabList)
                    Case 2

                End Select
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved new row and returns to mode 1 or 0 depending on how
        ' many rows remain. Undoing an edit rejects every pending change in ListData and returns
        ' to browsing. Details are reloaded in all cases.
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

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' This runs on every mode change. The list grid and find bar are usable only when CanClose
        ' is true, while the calculate and remark controls are usable only when it is false. The
        ' item grid is read-only at iStatus 0 or 1, and its filter and sorting are cleared each
        ' time.
        JS_Common.JS_ErrorPro.Clear()
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnCalc.Enabled = Not CanClose

        txtDevRemark.Enabled = Not CanClose

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            ' The renumber button is disabled above and then enabled per mode. When browsing, the
            ' branch's IsEdit column decides it. When adding, it is always enabled, and the number
            ' box can be typed into only when the transaction does not number documents itself.
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                ' In edit mode, the document number and both transaction types are locked. Ship
                ' number and truck stay editable only while prgRS is 0.
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False
                cmbTransRQ.Enabled = False
                slkTransIV.Enabled = False

                nudDevShipNo.Enabled = IIf(prgRS.EditValue = 0, True, False)
                slkDevTruckID.Enabled = IIf(prgRS.EditValue = 0, True, False)
                cldDocumentDate.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Copy duplicates the current document into a new one. Info opens the item card for the
        ' document on the detail page.
        Select Case Sender.Tag
            Case "Copy"
                Copy()

            Case "Info"
                tabList.SelectedTabPage = pageDoc

                Dim iFrm = New AP_frmItemCard
                With iFrm
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text

                    .ShowDialog(Me)
                End With

        End Select

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut triggers the same Copy as the menu.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        Dim drList As DataRow
        Dim intLocked As Byte

        ' Copy needs add permission and a current document (iStatus 1 or higher). The form enters
        ' add mode and ListCopy duplicates the record.
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()

        intLocked = 0
        ' In each copied item, RowID is cleared so the row is saved as new. iLocked is reset for
        ' every row and set to 1 only when IRSDRowID is not empty.
        For Each drList In List.ItemData.Rows
            intLocked = 0
            With drList
                .Item("RowID") = ""
                If Not .Item("IRSDRowID").Equals("") Then intLocked = 1
                .Item("iLocked") = intLocked
                .EndEdit()
            End With
        Next

    End Sub

    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            ' Reload refreshes the shared item lookup list first, then reloads this form's item
            ' data from it.
            Case "Reload"
                Dim clsList As New CL_slkItemList
                clsList.DataLoad()
                Item_DataLoad()
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The button toggles the tools popup, which is attached to the current detail page. Every
        ' time the popup opens, all tool states are worked out again from the current mode and
        ' transaction types.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False : flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen = True Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            btnItemBal.Enabled = iStatus >= 1 : btnSum.Enabled = iStatus >= 1

            ' Each tool needs add or edit mode, a matching source type and a feature key that Frw
            ' has not disabled, and the keys differ between IS and other transactions. For
            ' example, IS in add mode with source "PO" enables the PO box unless "IS4" is
            ' disabled. Equals and Contains are case-sensitive here.
            If List.Trans.TransID.Equals("IS") Then
                btnExcel.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("") AndAlso Not slkTransIV.Text.Equals("") AndAlso Not Frw.IsDisable("IS1")
                txtSOID.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("SO") AndAlso Not Frw.IsDisable("IS2")
                txtPOID.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("PO") AndAlso Not Frw.IsDisable("IS4")
                txtMOID.Enabled = iStatus > 1 AndAlso {"MO", "OO"}.Contains(cmbTransRQ.Text) AndAlso Not Frw.IsDisable("IS3")
                txtEOID.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("EO") AndAlso List.Trans.TransID.Equals("IS") AndAlso Not Frw.IsDisable("IS5")
            Else
                btnExcel.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("") AndAlso Not slkTransIV.Text.Equals("") AndAlso Not Frw.IsDisable("IR1")
                txtSOID.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("SO") AndAlso Not Frw.IsDisable("IR4")
                txtPOID.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("PO") AndAlso Not Frw.IsDisable("IR2")
                txtMOID.Enabled = iStatus > 1 AndAlso {"MO", "OO"}.Contains(cmbTransRQ.Text) AndAlso Not Frw.IsDisable("IR3")
                txtEOID.Enabled = False
            End If

            ' When the source is "PO" and the target is "IT", the OSS tool takes over and the PO
            ' box and button are turned off below.
            btnOSS.Enabled = iStatus > 1 AndAlso cmbTransRQ.Text.Equals("PO") AndAlso slkTransIV.Text.Equals("IT")
            txtMOID.Properties.Buttons(0).Visible = {"ME", "OE"}.Contains(slkTransIV.Text)

            ' Each button follows the enabled state of its paired text box. Multi and Get follow
            ' the Excel tool.
            btnMulti.Enabled = btnExcel.Enabled : btnGet.Enabled = btnExcel.Enabled
            btnSOID.Enabled = txtSOID.Enabled : btnPOID.Enabled = txtPOID.Enabled
            btnMOID.Enabled = txtMOID.Enabled : btnEOID.Enabled = txtEOID.Enabled

            If btnOSS.Enabled = True Then txtPOID.Enabled = False : btnPOID.Enabled = False
        End If
    End Sub

    Private Sub btnSumM_Click(sender As Object, e As System.EventArgs) Handles btnSum.Click
        ' Outer-click closing is switched off while the modal summary dialog is open, so clicks
        ' inside the dialog do not close the popup. It is restored afterwards. The dialog receives
        ' the item rows, their column names and the current mode, and an OK result needs no
        ' further action.
        flpTools.Options.CloseOnOuterClick = False
        With New AP_frmItemSum3
            .ItemData = List.ItemData
            .FldItemID = "ItemID" : .FldItemName = "ItemName1" : .FldColorID = "ColorID"
            .FldSizeID = "SizeID" : .FldAbcID = "AbcID" : .FldUMID1 = "UMID1" : .FldUMID2 = "UMID2" : .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1" : .FldQtyUM2 = "QtyUM2" : .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then

            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region
End Class
