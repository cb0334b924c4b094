' Handles the edit events of a document form that keeps a master list (List) and its detail rows
' (List.DetailData), shown in dgvDetail and dgvVat. iStatus sets the form's mode: add sets it to
' 2, edit to 3, a successful save to 1, and delete to 1 or 0 depending on whether rows remain.
' Detail edits only take effect when iStatus is above 1. The Calc.IsCalculating flag is shared by
' the amount handlers to stop recalculations from running inside each other. A flyout EntryBar and
' a tools popup add bulk close, Excel import and reference loading, and they pause
' close-on-outer-click while their dialogs are open. With Option Compare Text, the string Select
' Case branches match without regard to case.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL

Partial Public Class CB_frmRequire
    Inherits Welvotro.Libs.JS_Form

#Region "Event Detail"
    ''' <summary>
    ''' Runs lookup side effects or amount recalculation after a detail cell changes. The first
    ''' Select Case picks the group of columns and the inner one picks the column itself.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' At 0 (empty) or 1 (viewing) the form is not adding or editing, so cell changes made here
        ' are ignored.
        If iStatus <= 1 Then Exit Sub
        Dim Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "AccountID", "DebtObjID", "VatID"
                Dim cboRow As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If cboRow Is Nothing Then Exit Sub
                Dim iKey As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' Looks up the combo's source record for the new key. If the key is not in the
                ' list, the row is left as it is and nothing is reset.
                Dim DataRow As Object = cboRow.GetDataSourceRowByKeyValue(iKey)
                If DataRow Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "AccountID"
                        With Row
                            ' Clears DebtID and RefID, which the RefID button fills together with
                            ' AccountID.
                            .Item("DebtID") = ""
                            .Item("RefID") = ""
                        End With
                    Case "DebtObjID"
                        With Row
                            .Item("DebtObjName") = DataRow.Item("ObjectName1")
                            .Item("DebtID") = ""
                            .Item("RefID") = ""
                            ' 2. Thong tin quyet toan
                            .Item("OrglID") = "VND"
                            .Item("OrglRate") = 1
                            ' Hoa don 
                            .Item("InvName") = DataRow.Item("ObjectName1")
                            .Item("InvAddr") = DataRow.Item("Address1")
                            .Item("InvCode") = DataRow.Item("TaxCode")
                            .Item("InvSeri") = DataRow.Item("InvSeri")
                        End With
                    Case "VatID"
                        ' The flag is raised so that cell changes made by CalcVat hit the check in
                        ' the amount branch and exit there instead of recalculating again.
                        Calc.IsCalculating = True    'Stop proceesing
                        Calc.CalcVat(Row, "BaseAmt1")
                        Calc.IsCalculating = False    'Resume proceesing
                End Select
            Case "OrglAmt1", "BaseAmt1", "OrglAmt2", "BaseAmt2"
                ' Any error jumps to L0 so the flag is always lowered. If it stayed True, every
                ' later amount edit would exit at the check below.
                On Error GoTo L0
                If Calc.IsCalculating Then Exit Sub
                Calc.IsCalculating = True    'Stop proceesing
                ' Calc reads the header's currency, rate and amounts from the form controls before
                ' it works on the row.
                Calc.OrglID = cmbOrglID.Text
                Calc.OrglRate = nudOrglRate.Value
                Calc.OrglAmt = nudOrglAmt.Value
                Calc.BaseAmt = nudBaseAmt.Value

                Select Case e.Column.Name
                    Case "OrglAmt1", "BaseAmt1"
                        ' An edit to amount 1 recalculates the paired amount and the VAT from the
                        ' column that changed, then calls DetailAddRow.
                        Calc.CalcAmt1(Row, e.Column.Name)
                        Calc.CalcVat(Row, e.Column.Name)
                        DetailAddRow()
                    Case "OrglAmt2", "BaseAmt2"
                        Calc.CalcAmt2(Row, e.Column.Name)
                End Select

' Normal completion reaches this label too, so the flag is reset on both paths.
L0:
                Calc.IsCalculating = False    'Resume proceesing

        End Select
    End Sub
    ''' <summary>
    ''' A copied row gets an empty RowID and iLocked 0, so it counts as a new, unlocked row.
    ''' </summary>
    Private Sub dgvDetail_RowCopied(sender As Object, e As EventArgs) Handles dgvDetail.RowCopied
        Dim Row As DataRow = TryCast(sender, DataRow)
        With Row
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        Dim Row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub
        ' Rows with iLocked 2 or higher cannot be edited; cancelling here stops the editor from
        ' opening on any of their cells.
        If Row("iLocked") >= 2 Then
            e.Cancel = True
        End If
    End Sub
    Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        ' Skips the refill while the mouse is moving over the grid, so a drag does not call
        ' DetailCellFill for every row it passes.
        If dgvDetail.MouseMoving Then Exit Sub
        DetailCellFill()
    End Sub
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        DetailAddRow()
    End Sub
    Private Sub dgcDetailSetAddRow() Handles dgcDetail.SetAddRow
        DetailAddRow()
    End Sub
    ''' <summary>
    ''' On the RefID column, the button either creates a new debt ("Plus") or picks an existing open
    ''' balance, and the result is written into the row. On any other column, the button opens a
    ''' text editor for that cell.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        Dim Row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub
        If dgvDetail.FocusedColumn.Name.Equals("RefID") Then
            Dim DebtObjID As String = Row("DebtObjID")
            Dim DebtObjName As String = Row("DebtObjName")
            ' A debt object must be chosen before a reference can be set.
            If DebtObjID.Equals("") Then Exit Sub
            If e.Button.Tag.Equals("Plus") Then
                Dim frm As New AP_frmDebtAdd With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text,
                    .iData = 1, .DebtObjID = DebtObjID, .DebtAcctID = "", .InvRemark = txtMemo1.Text, .InvDate = cldDocumentDate.DateTime}
                If frm.ShowDialog() = DialogResult.OK Then
                    Row("AccountID") = frm.DebtAcctID
                    Row("DebtID") = frm.DebtID
                    Row("RefID") = frm.RefID
                    Row("OrglID") = frm.OrglID
                    Row("OrglRate") = frm.OrglRate
                    Row("InvNo") = frm.InvNo
                    Row("InvDate") = frm.InvDate
                    Row("InvRemark") = frm.InvRemark
                End If
            Else
                ' Opens the balance picker for the chosen object and branch, with the document
                ' date as the reference date.
                Dim frm As New AP_frmDebtBal With {.MenuAllow = MenuAllow.Clone, .TransID = MenuAllow.MenuID, .BranchID = cmbBranchID.Text,
                    .iData = 1, .DebtObjID = DebtObjID, .DebtObjName = DebtObjName, .DebtAcctID = "%", .RefDate = cldDocumentDate.DateTime, .IsBal = True}
                If frm.ShowDialog() = DialogResult.OK Then
                    Dim RowRef As DataRow = frm.SelectedRow()
                    If RowRef Is Nothing Then Exit Sub
                    Row("AccountID") = RowRef("DebtAcctID")
                    Row("DebtID") = RowRef("DebtID")
                    Row("RefID") = RowRef("RefID")
                    Row("OrglID") = RowRef("OrglID")
                    Row("OrglRate") = RowRef("OrglRate")
                    Row("InvNo") = RowRef("InvNo")
                    Row("InvDate") = RowRef("InvDate")
                    Row("InvRemark") = RowRef("InvRemark")
                    ' The picked balance is copied as it is when MenuID is "DR" and negated
                    ' otherwise. For example, an OrglBal of 500 gives an OrglAmt1 of 500 for "DR"
                    ' and -500 for any other menu.
                    If MenuAllow.MenuID.Equals("DR") Then
                        Row("OrglAmt1") = RowRef("OrglBal")
                    Else
                        Row("OrglAmt1") = -1 * RowRef("OrglBal")
                    End If
                    ' The amount is set directly on the DataRow, so the converted amount is
                    ' recalculated explicitly here.
                    Calc.CalcAmt1(Row, "OrglAmt1")
                End If
            End If
            ' Commits the row, then pushes RefID into the focused cell so the open editor shows
            ' the new value instead of the old one.
            Row.EndEdit()
            dgvDetail.SetFocusedValue(Row("RefID"))
        Else
            ' The current cell text is passed into the dialog. On OK, it is written to both the
            ' editor and the row.
            Dim frm As New AP_frmRemark With {.Remark = Row(dgvDetail.FocusedColumn.Name)}
            If frm.ShowDialog() = DialogResult.OK Then
                dgvDetail.SetFocusedValue(frm.Remark)
                Row(dgvDetail.FocusedColumn.Name) = frm.Remark
            End If
        End If
    End Sub
#End Region

#Region "Event List"
    ''' <summary>
    ''' Turns off the list filter so the new record is not hidden, enters add mode, creates the
    ''' master row, loads an empty detail and refreshes the bar.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Before a delete, the detail is reloaded when the document page is showing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The bar marks a refused action with the Tag "Deny".
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            ' After a successful delete, the row is removed at its old position. AcceptChanges
            ' keeps the removal from remaining as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Keeps the same index if it still exists, otherwise moves to the last row. For
            ' example, with 5 rows, deleting index 4 leaves 4 rows; 4 is not below 4, so the list
            ' moves to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left, the detail is reloaded explicitly so it shows empty.
            If iStatus = 0 Then
                DetailLoad(False)
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' Enters edit mode. When the transaction type does not use IsApp, iApp is set to 3 and the
        ' record is read again.
        List.ListEdit()
        iStatus = 3
        Dim Row As DataRow = List.ListPosition()
        With Row
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
                List.ListRead()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim RowID As String = ""
        ' With several rows selected outside the document page, RowID stays empty. Otherwise only
        ' the current document is printed, using the session id returned by ListPrt.
        If dgvList.GetSelectedRows.Count > 1 AndAlso Not tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            'Lap nhieu chung tu
        Else
            RowID = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, RowID)
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Order matters: validate, take a new session id, save the detail, reload it, stop on
        ' errors, then save the master. Only then does the form return to view mode and optionally
        ' send a message through EntryBar.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .DetailSave() Then Exit Sub
            DetailLoad(True)
            If .HasErrors() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                If List.Trans.IsMsg Then
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .OnMsgClicked()
                    End With
                End If
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' While adding, the count still includes the new row. With 3 rows, Undo returns to
            ' mode 1; if the new row is the only one, it returns to mode 0. The new row is then
            ' removed.
            Case 2
                If List.ListCount() > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                ' While editing, ListEdit is called again and the form returns to view mode.
                iStatus = 1
                List.ListEdit()
        End Select
        ' If the position is already the old one, the detail is reloaded directly. Otherwise the
        ' old position is restored.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    ''' <summary>
    ''' Resets the controls whenever the mode changes, starting with the states shared by all modes.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnObjBank.Enabled = (iStatus = 1) AndAlso MenuAllow.IsEdit
        ' Nhap ty gia du lieu
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvDetail
            ' Both grids are read-only unless the form is adding or editing. Their filters and
            ' sorting are cleared on every change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvVat
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                ' In view mode, AutoID follows the selected branch's IsEdit column.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' When the transaction numbers itself (IsAuto), the document id is locked and
                ' focus goes to the date instead.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' The document id cannot change while editing.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim str As Object = Sender.Tag
        ' The "Copy" menu item and the N key shortcut both run Copy.
        Select Case str
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    ''' <summary>
    ''' Duplicates the loaded document as a new one in add mode. It needs adding to be allowed and a
    ''' document to be loaded (iStatus above 0).
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2

        List.ListCopy()
        ' Each copied detail row is cleared of RowID and iLocked, as in RowCopied, so it saves as
        ' new and stays editable.
        For i As Integer = 0 To List.DetailData.Rows.Count - 1
            Dim Row As DataRow = List.DetailData.Rows(i)
            With Row
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next

    End Sub
#End Region

#Region "Bang tong hop ket qua: Detail + Master"
    ''' <summary>
    ''' Both are created with the form. EntryBarLoad places the bar inside the flyout, and the save
    ''' handler also uses EntryBar to send messages.
    ''' </summary>
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP_EntryBar
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
            .IsMultiClose = True
        End With
        ' The before and after button events control whether the flyout closes on an outside click
        ' while a bar action runs.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.MultiCloseClick, AddressOf MultiCloseClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = 5
            .Options.AnimationType = 0
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub
    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Needs at least one checked list row. The flyout is kept open during the dialog, and on OK
    ''' the search runs again to refresh the list.
    ''' </summary>
    Private Sub MultiCloseClick(sender As Object, e As EventArgs)
        If dgvList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        FlyoutPanel.Options.CloseOnOuterClick = False
        Dim frmEntryClose As New AP_frmEntryClose With {.TransID = MenuAllow.MenuID, .TransName = Text, .GridView = dgvList, .MenuAllow = MenuAllow.Clone}
        If frmEntryClose.ShowDialog = DialogResult.OK Then
            JS_FindBar1.Find()
        End If
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Copies the bar's closed and approval states into the header combos and commits them to the
    ''' current list row.
    ''' </summary>
    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

    ''' <summary>
    ''' Toggles the tools popup. Excel import and reference loading are enabled only while adding or
    ''' editing.
    ''' </summary>
    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
            btnRef.Enabled = iStatus > 1
        End If
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The import template name is the menu id plus ".xlsx".
        Dim frmImportExcel As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If frmImportExcel.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            ' The currency and rate are set once, then the amounts of every imported row are
            ' recalculated before both grids are bound to the same detail table.
            List.DetailExcel()
            Calc.OrglID = cmbOrglID.Text : Calc.OrglRate = nudOrglRate.Value
            For Each Row As DataRow In List.DetailData.Rows
                Calc.CalcAmt(Row)
            Next
            dgcDetail.DataSource = List.DetailData
            dgcVat.DataSource = List.DetailData
            JS_WaitFormClose()
        End If
        flpTools.HidePopup()
    End Sub
    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        ' BefSave(1) validates first. The picker allows several balances to be selected, and its
        ' session id is what RefLoad uses to fill the detail.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Using frm As New AP_frmDebtBal With {.TransID = MenuAllow.MenuID, .BranchID = cmbBranchID.Text, .iData = 1,
            .DebtObjID = cmbObjectID.Text, .DebtObjName = txtObjectName.Text, .DebtAcctID = "%",
            .RefDate = cldRequireDate.DateTime, .IsBal = True, .IsMultiSelect = True}
        If frm.ShowDialog() = DialogResult.OK Then
            List.SessionID = frm.SessionID
            List.RefLoad()
            ' Each loaded row is recalculated from OrglAmt1 with the flag raised, so the change
            ' handler does not recalculate as well.
            For Each Row As DataRow In List.DetailData.Rows
                Calc.IsCalculating = True    'Stop proceesing
                Calc.OrglID = cmbOrglID.Text
                Calc.OrglRate = nudOrglRate.Value
                Calc.CalcAmt1(Row, "OrglAmt1")
                Calc.IsCalculating = False    'Resume proceesing
            Next
            dgcDetail.DataSource = List.DetailData
            dgcVat.DataSource = List.DetailData
        End If
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
