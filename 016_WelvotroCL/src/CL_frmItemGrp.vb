' Maintains item groups on a list-and-detail form, with every grid row, edit box, combo and
' checkbox bound to the one BindingSource exposed by the List object. The find bar supplies a
' where clause to DataFind, which reloads the rows. The action bar drives the status flag through
' its values: 0 when there are no rows, 1 while browsing, 2 while adding or copying, 3 while
' editing. StatusChanged reacts to that flag by enabling or disabling controls. Save goes through
' BefSave, which validates the fields before List.ListSave runs, and in modal use the form returns
' the chosen group ID through MenuAllow.EntryID.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Public Class CL_frmItemGrp
    Inherits Welvotro.Libs.JS_Form

#Region "- Khai bao bien/doi tuong ..."
    '------------------------------------------------------------------------------
    Private Property List As New CL_clsItemGrp
    '------------------------------------------------------------------------------
#End Region
#Region "- Theo doi su thay doi tren bang luoi ..."
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Runs after each reload: status 1 when rows were found, 0 when the list is empty, so the
        ' action bar offers browse actions only when there is something to browse.
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a modal (picker) form closes on a double click; in normal use a double click just
        ' selects the row. The chosen ID is read from the bound text box, which follows the
        ' current row.
        If Me.Modal AndAlso e.Clicks > 1 Then
            Me.MenuAllow.EntryID = txtItemGrpID.Text
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    '------------------------------------------------------------------------------
#End Region
#Region "   'CAC BANG THAM CHIEU ..."
    Private Sub GridList()
        With New JS_GridLayout
            ' The saved column layout is keyed by the menu ID, so each menu keeps its own grid
            ' layout.
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    '------------------------------------------------------------------------------
    '   'HIEN THI THONG TIN CU TRO LEN ' GRID LIST 
    Private Sub DataFind(ByVal _Where As String)
        ' The grid and the action bar share the same BindingSource, so moving in either one moves
        ' the other and the bound detail controls.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        '.. Hien thi cac thong tin tim kiem.
        With JS_FindBar1
            ' Sets up the find bar for this menu, including the Excel file name derived from the
            ' menu ID and the Update entry handled in JS_FindBar1_MenuItemClick.
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = Me.MenuAllow.MenuID & ".xlsx"
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
        ' Every binding below targets List.ListBind with formatting enabled, so each control shows
        ' the matching column of the current row; text boxes and combos bind "Text", spin boxes
        ' "Value" and checkboxes "Checked".
        txtItemGrpID.DataBindings.Add("Text", List.ListBind, "ItemGrpID", True)
        txtItemGrpName1.DataBindings.Add("Text", List.ListBind, "ItemGrpName1", True)
        txtItemGrpName2.DataBindings.Add("Text", List.ListBind, "ItemGrpName2", True)
        txtRemark.DataBindings.Add("Text", List.ListBind, "Remark", True)

        cmbUMID.DataBindings.Add("Text", List.ListBind, "UMID", True)
        cmbUMID1.DataBindings.Add("Text", List.ListBind, "UMID1", True)
        cmbUMID2.DataBindings.Add("Text", List.ListBind, "UMID2", True)
        cmbUMID3.DataBindings.Add("Text", List.ListBind, "UMID3", True)
        nudiDecUM.DataBindings.Add("Value", List.ListBind, "iDecUM", True)
        nudiDecUM1.DataBindings.Add("Value", List.ListBind, "iDecUM1", True)
        nudiDecUM2.DataBindings.Add("Value", List.ListBind, "iDecUM2", True)
        nudiDecUM3.DataBindings.Add("Value", List.ListBind, "iDecUM3", True)
        nudiSplitMP.DataBindings.Add("Text", List.ListBind, "iSplitMP", True)
        cmbiItem.DataBindings.Add("Text", List.ListBind, "iItem", True)

        cmbStoreID.DataBindings.Add("Text", List.ListBind, "StoreID", True)
        cmbIvmAcctID.DataBindings.Add("Text", List.ListBind, "IvmAcctID", True)
        cmbOffAcctID.DataBindings.Add("Text", List.ListBind, "OffAcctID", True)
        cmbCostAcctID.DataBindings.Add("Text", List.ListBind, "CostAcctID", True)
        cmbSaleAcctID.DataBindings.Add("Text", List.ListBind, "SaleAcctID", True)
        cmbVatID1.DataBindings.Add("Text", List.ListBind, "VatID1", True)
        cmbVatID2.DataBindings.Add("Text", List.ListBind, "VatID2", True)
        cmbStageID.DataBindings.Add("Text", List.ListBind, "StageID", True)
        cmbJobID.DataBindings.Add("Text", List.ListBind, "JobID", True)

        chkIsColor.DataBindings.Add("Checked", List.ListBind, "IsColor", True)
        chkIsSize.DataBindings.Add("Checked", List.ListBind, "IsSize", True)
        chkIsAbc.DataBindings.Add("Checked", List.ListBind, "IsAbc", True)
        chkIsLotSeri.DataBindings.Add("Checked", List.ListBind, "IsLotSeri", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)

        ' The find panel is auto-hidden once it is configured, leaving room for the grid and
        ' detail area.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub
    Private Function BefSave() As Boolean
        ' Old error icons are cleared first so that only the problems from this attempt are shown.
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' Passes the current mode (2 add, 3 edit) to the list before it saves.
        List.iSave = Me.iStatus

        ' A True result marks a failed field. Or, not OrElse, is used so that every empty required
        ' control gets its error icon in one pass instead of stopping at the first one.
        If JS_ErrorValidate(txtItemGrpID, "") Or JS_ErrorValidate(txtItemGrpName1, "") _
            Or JS_ErrorValidate(cmbiItem, "") Or JS_ErrorValidate(cmbUMID, "") _
            Or JS_ErrorValidate(cmbUMID1, "") Or JS_ErrorValidate(cmbUMID2, "") _
            Or JS_ErrorValidate(cmbUMID3, "") Or JS_ErrorValidate(cmbStoreID, "") _
            Or JS_ErrorValidate(cmbIvmAcctID, "") Or JS_ErrorValidate(cmbOffAcctID, "") _
            Or JS_ErrorValidate(cmbCostAcctID, "") Or JS_ErrorValidate(cmbSaleAcctID, "") _
            Or JS_ErrorValidate(cmbVatID1, "") Or JS_ErrorValidate(cmbVatID2, "") Then
            Return False
        End If
        ' Item types 7, 8 and 9 also need a stage and a job. For example, type 8 with an empty
        ' stage is rejected, while type 1 skips this check.
        If {7, 8, 9}.Contains(CInt(cmbiItem.Text)) Then
            If JS_ErrorValidate(cmbStageID, "") Or JS_ErrorValidate(cmbJobID, "") Then Return False
        End If
        ' A duplicate group ID is reported on the ID box with the icon on its left, and the save
        ' is blocked.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtItemGrpID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtItemGrpID, "Mã nhóm hàng bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Sub LoadCombo()
        ' Each combo gets its own loader and filter. All filters keep locked entries out, so only
        ' active codes can be picked.
        With New CL_cmbItemUM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbItemUM
            .Combo = cmbUMID1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbItemUM
            .Combo = cmbUMID2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbItemUM
            .Combo = cmbUMID3
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Both VAT combos use the same source and differ only in IsOutput: 0 for cmbVatID1 and 1
        ' for cmbVatID2.
        With New CL_cmbVatList
            .Combo = cmbVatID1
            .Where = " WHERE (IsOutput=0) AND (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbVatList
            .Combo = cmbVatID2
            .Where = " WHERE (IsOutput=1) AND (IsLocked=0)"
            .DataLoad()
        End With
        ' Account combos list only non-parent accounts, each restricted to its own set of iAccount
        ' values.
        With New CL_cmbAccountList
            .Combo = cmbIvmAcctID
            .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,5,7))"
            .DataLoad()
        End With
        With New CL_cmbAccountList
            .Combo = cmbOffAcctID
            .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"
            .DataLoad()
        End With
        With New CL_cmbAccountList
            .Combo = cmbCostAcctID
            .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"
            .DataLoad()
        End With
        With New CL_cmbAccountList
            .Combo = cmbSaleAcctID
            .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (6,7))"
            .DataLoad()
        End With
        With New CL_cmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbJobList
            .Combo = cmbJobID
            .Where = " WHERE ((IsLocked=0) AND (IsProduct=1))"
            .DataLoad()
        End With
        ' Unlike the loaders above, the store loader uses DataGet, a filter without the WHERE
        ' keyword and IsAllow set to False; stores whose iStore is 2, 3 or 4 are excluded.
        With New CL_cmbStoreList
            .IsAllow = False
            .Combo = cmbStoreID
            .Where = "((IsLocked=0) AND (iStore NOT IN (2,3,4)))"
            .DataGet()
        End With
        ' The item-type combo is filled from the shared system list filtered on "iItem"; its
        ' CodeName column feeds txtiItemName.
        With New CL.AP_cmbSystemList
            .Combo = cmbiItem
            .FilterID = "iItem"
            .DataLoad()
        End With
    End Sub
    '------------------------------------------------------------------------------
#End Region
#Region "- Khu vuc thiet lap cac ham/su kien ..."
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combos are filled before DataBind attaches the bindings, so the first bound values
        ' land in lists that are already loaded.
        Me.GridList()
        '.. Cmb danh muc hien ho dung chung tu load het vao.
        Call LoadCombo()
        Me.DataBind()

        ' Adds a Copy entry under the Add button; its Tag "Copy" is routed by
        ' JS_ActionBar1_MenuClick.
        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub
    '------------------------------------------------------------------------------
    'Change Text ComBox UM2, UM3, Decimal
    Private Sub nudiDecUM_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM.ValueChanged
        ' The unit and decimal syncing below runs only in add or edit mode (status 2 or 3), so
        ' loading or browsing rows never rewrites bound values.
        If Me.iStatus <= 1 Then Exit Sub
        ' Copies the decimal count to the second unit only when both units are the same unit code.
        If cmbUMID.Text.Equals(cmbUMID1.Text) Then nudiDecUM1.Value = nudiDecUM.Value
    End Sub
    Private Sub nudiDecUM1_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM1.ValueChanged
        If Me.iStatus <= 1 Then Exit Sub
        If cmbUMID1.Text.Equals(cmbUMID2.Text) Then nudiDecUM2.Value = nudiDecUM1.Value
        If cmbUMID1.Text.Equals(cmbUMID3.Text) Then nudiDecUM3.Value = nudiDecUM1.Value
    End Sub
    Private Sub nudiDecUM2_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM2.ValueChanged
        If Me.iStatus <= 1 Then Exit Sub
        ' Syncs in the reverse direction, from the third decimal back to the second, when those
        ' two units match.
        If cmbUMID1.Text.Equals(cmbUMID2.Text) Then nudiDecUM1.Value = nudiDecUM2.Value
    End Sub
    Private Sub cmbUMID_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID.TextChanged
        If Me.iStatus <= 1 Then Exit Sub
        ' Setting cmbUMID1 fires its own TextChanged, which sets cmbUMID2, which sets cmbUMID3.
        ' Picking unit X in the first combo therefore fills all four with X and resets every
        ' decimal count to 2.
        cmbUMID1.Text = cmbUMID.Text
        ' Setting the decimal count raises nudiDecUM_ValueChanged, which passes it on to the next
        ' unit when that unit is the same.
        nudiDecUM.Value = 2
    End Sub
    Private Sub cmbUMID1_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID1.TextChanged
        If Me.iStatus <= 1 Then Exit Sub
        cmbUMID2.Text = cmbUMID1.Text
        nudiDecUM1.Value = 2
    End Sub
    Private Sub cmbUMID2_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID2.TextChanged
        If Me.iStatus <= 1 Then Exit Sub
        cmbUMID3.Text = cmbUMID2.Text
        nudiDecUM2.Value = 2
    End Sub
    Private Sub cmbUMID3_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID3.TextChanged
        If Me.iStatus <= 1 Then Exit Sub
        nudiDecUM3.Value = 2
    End Sub
    '------------------------------------------------------------------------------
    Private Sub cmbiItem_TextChanged(sender As Object, e As EventArgs) Handles cmbiItem.TextChanged
        ' Shows the name of the selected item type from the combo's CodeName column.
        txtiItemName.Text = cmbiItem.GetColumnValue("CodeName")
    End Sub
#Region "   'Start thiet lap menu quick find."
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
            Case "Update"
                ' The Excel update dialog updates CL_tblItemGrp matched on ItemGrpID, through a
                ' template table whose name is built from JS_OutputName.
                With New AP.AP_frmExcelUpdate
                    .MenuAllow = Me.MenuAllow.Clone
                    .MenuID = Me.MenuAllow.MenuID
                    .GridID = Me.MenuAllow.MenuID
                    .ColPrimary = "ItemGrpID"
                    .TblUpdate = "CL_tblItemGrp"
                    .TblTempl = "z" + JS_OutputName + "_CL_tmpItemGrp"
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' After a successful update the search runs again, so the grid shows the
                        ' imported values.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Same result as the modal double click, but without checking whether the form is modal.
        Me.MenuAllow.EntryID = txtItemGrpID.Text
        Me.DialogResult = DialogResult.OK
    End Sub
    '------------------------------------------------------------------------------
#End Region
    '------------------------------------------------------------------------------
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' Opens the re-ID dialog with the current ID and the box's maximum length; on OK the new
        ' ID is written back into the bound box.
        With New AP.CL_frmReID
            .CLID = Me.MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtItemGrpID.Text
            .MaxLen = txtItemGrpID.Properties.MaxLength
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtItemGrpID.Text = .ID2
            End If
        End With
    End Sub
    Private Sub btnPro_Click(sender As Object, e As EventArgs) Handles btnPro.Click
        Dim frmPro As CL_frmItemGrpV
        ' Builds a separate permission object for the same menu, user and branch and loads it, so
        ' the child form's MenuID can end in "V" without changing this form's MenuAllow.
        Dim _Allow As New Libs.JS_MenuAllow
        With _Allow
            .MenuID = Me.MenuAllow.MenuID
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowLoad()
        End With
        frmPro = New CL_frmItemGrpV
        With frmPro
            .MenuAllow = _Allow
            .MenuAllow.MenuID = Me.MenuAllow.MenuID & "V"
            ' The child form receives this form's List object itself, so it works on the same
            ' rows. Its dialog result is not used.
            .List = List
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
            End If
        End With
    End Sub
    '------------------------------------------------------------------------------
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so that the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        Me.iStatus = 2
        txtItemGrpID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' ListDel returning True means the delete succeeded. The row is then removed from the
        ' binding, and AcceptChanges keeps the removal from staying as a pending change.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            Me.iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the same index when rows remain after it. For example, deleting index 4 of 5
            ' rows leaves 4 rows, 4 is not less than 4, so the cursor moves to the last row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        List.ListEdit()
        Me.iStatus = 3
        txtItemGrpName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return
        With List
            ' EndEdit pushes pending control values into the row before ListSave runs. Status
            ' returns to 1 only when the save succeeds; otherwise the form stays in add or edit
            ' mode.
            .ListBind.EndEdit()
            If .ListSave Then
                Me.iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case Me.iStatus
            ' Undoing an add drops the unsaved row at the current position and accepts the change,
            ' then returns to browse, or to the empty state when no rows remain.
            Case Is = 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount > 0 Then Me.iStatus = 1 Else Me.iStatus = 0
            Case Is = 3
                ' Undoing an edit calls ListEdit again and returns to browse mode.
                List.ListEdit()
                Me.iStatus = 1
        End Select
        ' Puts the cursor back on the row that was current before the add or edit.
        If Not (List.ListBind.Position = JS_ActionBar1.PositionOld) Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar are usable only when the form may close, so the user cannot
        ' switch rows in the middle of an edit.
        dgcList.Enabled = Me.CanClose
        dgvList.ActiveFilterEnabled = Me.iStatus <= 1
        JS_FindBar1.Enabled = Me.CanClose
        ' The re-ID, property and inventory-account buttons work only while browsing with edit
        ' rights. The inventory button also needs MenuAllow.iSPC equal to 10 or an admin user.
        btnID.Enabled = (Me.iStatus = 1 And Me.MenuAllow.IsEdit)
        btnIvm.Enabled = (btnID.Enabled AndAlso (Me.MenuAllow.iSPC = 10 OrElse JS_IsAdmin))
        btnPro.Enabled = btnID.Enabled
        txtRemark.Enabled = Me.iStatus > 1
        ' Each attribute checkbox opens for editing only when the matching AP setup option is on.
        chkIsColor.Enabled = Me.iStatus > 1 AndAlso SetupAP.IsColor
        chkIsSize.Enabled = Me.iStatus > 1 AndAlso SetupAP.IsSize
        chkIsAbc.Enabled = Me.iStatus > 1 AndAlso SetupAP.IsAbc
        ' The group ID box is disabled during an edit; changing an existing ID goes through the
        ' btnID dialog.
        If Me.iStatus = 3 Then txtItemGrpID.Enabled = False
    End Sub
    '------------------------------------------------------------------------------
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    '------------------------------------------------------------------------------
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy is ignored when the action bar does not allow adding. Status is set to 2 before
        ' ListCopy, so the new row is saved as an add.
        If JS_ActionBar1.AddEnable = 0 Then Return
        Me.iStatus = 2
        List.ListCopy()
        txtItemGrpID.Focus()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub btnIvm_Click(sender As Object, e As EventArgs) Handles btnIvm.Click

        ' Nothing changes unless the user confirms. The success message appears only when
        ' SetIvmAcct returns True.
        If AP_ConfirmAlert() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If List.SetIvmAcct Then JS_ShowAlert(Me, "Đã chỉnh tài khoản tồn kho thành công.", "Thông báo . . .")

    End Sub


#End Region

End Class
