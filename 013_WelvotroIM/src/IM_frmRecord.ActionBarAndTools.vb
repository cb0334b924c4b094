' Handles the action bar, tool popups and barcode scanning for a document form with a header list
' and item lines. The shared iStatus field drives everything: 0 means no record, 1 view, 2 add and
' 3 edit. Handlers read it to gate actions and enable controls, and StatusChanged reapplies the
' control rules after each change. Saving runs in a fixed order: BefSave, ItemSave under a fresh
' SessionID, DetailLoad(True), ItemErrors, then ListSave. Option Compare Text makes = , <> and
' Select Case string tests case-insensitive, but the .Equals calls stay exact.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Datel
Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared

Partial Public Class IM_frmRecord
    Inherits Welvotro.Libs.JS_Form


    ''' <summary>
    ''' Before edit mode starts, the lines are reloaded, but only when the document tab is showing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A Tag of "Deny" cancels the edit; Equals matches it exactly, ignoring Option Compare
        ' Text.
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        ' The current list row's iApp is set to 3, matching the edit value of iStatus.
        With List.ListPosition : .Item("iApp") = 3 : End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session comes from ListPrt, keyed by the grid's MRowID column and the current
        ' record's MRowID.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each step exits on failure, so the header ListSave runs only after the lines save and pass
    ''' ItemErrors. In the single-line If, both iStatus = 1 and DetailLoad belong to Then and run
    ''' only on success.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            Call DetailLoad(True)
            If .ItemErrors() Then Exit Sub
            If .ListSave() Then iStatus = 1 : DetailLoad()
        End With
    End Sub
    ''' <summary>
    ''' For an add, the new row at the bar position is removed and committed with AcceptChanges so
    ''' no pending change remains. For an edit, RejectChanges restores the original values.
    ''' DetailLoad then runs for every status.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                ' With no rows left the status becomes 0 (no record); otherwise it returns to
                ' view.
                If List.ListCount < 1 Then iStatus = 0 : Exit Select Else iStatus = 1
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear() : flpTools.HidePopup()
        ' The list grid, find bar and recalc button follow CanClose, so browsing and editing
        ' exclude each other.
        btnAutoID.Enabled = False : dgcList.Enabled = CanClose : JS_FindBar1.Enabled = CanClose : btnCalc1.Enabled = Not CanClose
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False

        With dgvItem
            ' Item lines are read-only in statuses 0 and 1 and editable in add or edit.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on every status change, so no hidden filter carries
            ' over between modes.
            .ActiveFilter.Clear() : .ClearSorting()
        End With
        Select Case iStatus
            Case 1 'View
                ' In view, the auto-ID button follows the branch's IsEdit column, with 0 as the
                ' default.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2 'Add
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True : txtDocumentID.Enabled = True
                ' txtDocumentID is enabled on the line before, so this branch always focuses it.
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3 'Edit
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False : cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Under Option Compare Text, a Tag of "copy" also matches.
        Select Case Sender.Tag
            Case "Copy" : Call Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copy needs add permission and a current record (iStatus other than 0). It switches to add
    ''' mode and duplicates the header through ListCopy.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus = 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc : iStatus = 2
        List.ListCopy()

        'Detail
        For I As Integer = 0 To List.ItemData.Rows.Count - 1
            ' Each copied line's RowID is blanked so it does not keep the source line's ID.
            ' EndEdit commits the change on the row.
            With List.ItemData.Rows(I)
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub

    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' Header buttons work only in add or edit mode.
        If iStatus < 2 Then Exit Sub
        Select Case e.Button.Tag
            Case "Reload" : Dim slk As New CL.CL_slkItemList : slk.DataLoad() : Item_DataLoad()
            Case "Scan" : Call BarcodeShow()
            Case "Scale"
                Dim fr As New SS.SS_frmIdentityRec()
                With fr
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text : .StoreID = cmbStoreID.Text : .SessionID = JS_NewID()
                    ' After the scale dialog closes, List takes the dialog's session, so SS_Load
                    ' pulls the lines recorded under it.
                    .ShowDialog() : List.SessionID = .SessionID : SS_Load()
                End With
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The popup is anchored to the selected detail page; clicking while it is open closes it.
        flpTools.OwnerControl = tabDetail.SelectedTabPage : flpTools.Options.CloseOnHidingOwner = False : flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then flpTools.HidePopup() : Exit Sub
        flpTools.ShowPopup()
        ' Item balance is also available in view; the other tools need add or edit.
        btnItemBal.Enabled = iStatus >= 1 : btnExcel.Enabled = iStatus > 1 : btnMulti.Enabled = iStatus > 1 : btnBal.Enabled = iStatus > 1 : btnCalc1.Enabled = iStatus > 1
    End Sub
    Private Sub btnItemBal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' When editing, unsaved lines are first saved under a new session so the balance includes
        ' them. In view, the saved record's MRowID serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If
        ' Outer-click closing is turned off while the balance window is shown, then restored.
        flpTools.Options.CloseOnOuterClick = False : AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID) : flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The template name is the menu ID plus "D.xlsx"; for menu ID "IM01" it is "IM01D.xlsx".
        Dim dg As New AP_ImportExcel() : dg.Excel = MenuAllow.MenuID & "D.xlsx"
        If dg.ShowDialog(Me) = DialogResult.OK Then
            JS_WaitFormShow() : List.ItemExcel() : dgcItem.DataSource = List.ItemBind : JS_WaitFormClose()
        End If
        flpTools.HidePopup() : flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False : Dim dg As New AP_frmItemMulti
        With dg
            ' The picker offers only items matching the Except expression: unlocked and with iItem
            ' above 0.
            .List.ListID = "CLI" : .List.FilterID = "CLI" : .List.MenuID = "CLI" : .List.Except = "((IsLocked=0) AND (iItem>0))"
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                With .SelectedList
                    For I As Integer = 0 To .Count - 1
                        Call ItemNew()
                        With dgvItem
                            ' ItemNew appends a line, whose handle is taken from the last
                            ' DataTable row. ItemID is then set through the grid rather than on
                            ' the DataRow.
                            Dim rHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
                            .FocusedColumn = dgvItem.Columns("ItemID")
                            .FocusedRowHandle = rHandle
                            .SetRowCellValue(rHandle, "ItemID", dg.SelectedList(I))
                        End With
                    Next
                    ' Lines that still have an empty ItemID are removed.
                    JS_DelRow(List.ItemData, "ItemID", "")
                End With
            End If
            .Dispose()
        End With : flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnBal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBal.Click
        ' Errors jump to L0, so the wait form closes and outer-click closing is restored on any
        ' failure.
        On Error GoTo L0
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False : JS_WaitFormShow() : Call List.ItemBal() : dgcItem.DataSource = List.ItemBind
        For I As Integer = 0 To List.ItemData.Rows.Count - 1 : List.ItemData.Rows(I).EndEdit() : Next
L0:     JS_WaitFormClose() : flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc1.Click, btnCalc2.Click
        ' Changes are accepted before recalculating. IsCalculating stays True across the loop and
        ' is reset at L0 even after an error.
        On Error GoTo L0 : JS_WaitFormShow() : List.ItemData.AcceptChanges() : QtyCalc.QtyUM3 = "QtyUM3" : QtyCalc.IsCalculating = True
        For Each dw In List.ItemData.Rows
            ' Scale-weighed lines keep their quantities and are skipped.
            If dw.Item("IsScale") Then Continue For
            Call QtyCalc.CalcQty(dw, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False : dgvItem.UpdateSummary()
' L0 is also reached on success. A message appears only when an error number or description is
' set.
L0:     Dim sErr As String = Err.Description : QtyCalc.IsCalculating = False : JS_WaitFormClose()
        If Err.Number <> 0 OrElse sErr <> "" Then MsgBox(sErr, MsgBoxStyle.Exclamation)
    End Sub
    Private Sub SS_Load()
        ' Loads the scale lines for List.SessionID, rebinds the item grid and shows the detail
        ' page; errors only close the wait form.
        On Error GoTo L0 : JS_WaitFormShow() : Call List.ItemSS_Get() : dgcItem.DataSource = List.ItemBind : tabDetail.SelectedTabPage = pageDetail
L0:     JS_WaitFormClose()
    End Sub

#Region " Barcode "
    Private Sub BarcodeShow()
        ' Scanning needs add or edit mode and a passing BefSave(1). Each call toggles the scanner
        ' popup.
        If iStatus <= 1 Then Exit Sub

        'Save
        If Not BefSave(1) Then Exit Sub

        flpBarcode.Options.CloseOnOuterClick = False

        If flpBarcode.IsPopupOpen Then
            flpBarcode.HidePopup()
        Else
            flpBarcode.ShowPopup()

            'Setings Barcode
            With BarScan1
                ' The scanner gets the branch and the menu ID as TransID2, has manual entry
                ' disabled and takes focus.
                .EnableEntry = False : .BranchID = cmbBranchID.Text : .TransID2 = MenuAllow.MenuID : .Setfocus()
            End With
        End If
        flpBarcode.Options.CloseOnOuterClick = True
    End Sub
    Private Sub AP_ucBarcode1_Barcode() Handles BarScan1.ItemLoad
        ' An empty ItemID is ignored. Blank lines are cleared first so the new line from ItemNew
        ' is the last row, as GetRowHandle expects.
        If BarScan1.ItemID.Equals("") Then Exit Sub
        JS_DelRow(List.ItemData, "ItemID", "")
        Dim dw As DataRow = ItemNew()
        With BarScan1
            ' Scanned fields go straight into the DataRow, while ItemID and one quantity are also
            ' written through the grid below.
            dw.Item("IdentityID") = .IdentityID : dw.Item("LocalID") = .LocalID : dw.Item("ItemID") = .ItemID
            dw.Item("ColorID") = .ColorID : dw.Item("SizeID") = .SizeID : dw.Item("AbcID") = .AbcID
            dw.Item("QtyUM1") = .QtyUM1 : dw.Item("QtyUM2") = .QtyUM2 : dw.Item("QtyUM3") = .QtyUM3
        End With
        With dgvItem
            Dim rHandle As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1) : .FocusedRowHandle = rHandle : .SetRowCellValue(rHandle, "ItemID", BarScan1.ItemID)
            ' The first unit that equals "KG", checked in the order UM1, UM2, UM3, gets its
            ' quantity re-set. For example, UMID1 "PCS" and UMID2 "KG" re-set QtyUM2.
            If dw.Item("UMID1").Equals("KG") Then
                .SetRowCellValue(rHandle, "QtyUM1", BarScan1.QtyUM1)
            ElseIf dw.Item("UMID2").Equals("KG") Then
                .SetRowCellValue(rHandle, "QtyUM2", BarScan1.QtyUM2)
            ElseIf dw.Item("UMID3").Equals("KG") Then
                .SetRowCellValue(rHandle, "QtyUM3", BarScan1.QtyUM3)
            End If

            'Setting for Cell
            .IsEnterFocus = False : .HideEditor()
        End With
        ' Any blank line left after the scan is removed.
        JS_DelRow(List.ItemData, "ItemID", "")
    End Sub
#End Region

End Class
