' Handles the events of a product form that pairs a record list with a detail page holding three
' item grids and a delivery block, and drives the action-bar cycle of add, copy, edit, delete,
' save and undo. The shared field iStatus carries the mode: these handlers set it to 0 when the
' list is empty, 1 while browsing, 2 for a new record and 3 for editing, and most handlers check
' it first. Moving between records or tabs reloads the detail through DetailLoad. Saving runs in a
' fixed order: item tables, then delivery data, then the header. The entry bar lives in a flyout
' panel anchored to the tab control.
Option Compare Text

Imports Welvotro.Libs, Welvotro.Libs.JS_Common
Imports Welvotro.AP
Imports DevExpress.Utils, DevExpress.Utils.Win, DevExpress.XtraEditors
Imports DevExpress.XtraTab, DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Base, DevExpress.XtraGrid.Columns

Partial Public Class MM_frmProduct
    Inherits Welvotro.Libs.JS_Form

    Private Sub dgvItemM_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        ' Grid edits only trigger quantity work in add or edit mode; while browsing the handler
        ' returns before touching QtyCalc or IsChangeF.
        If iStatus <= 1 Then Return
        Dim dr As DataRow = dgvItemM.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any error in the calculation jumps to L0, so IsCalculating is always released
                ' and cannot block later edits.
                On Error GoTo L0
                With QtyCalc
                    ' CalcQty writes other unit columns back into the row, which raises this event
                    ' again; the IsCalculating flag makes those nested calls return at once.
                    If .IsCalculating Then Return

                    .QtyUM3 = "QtyUM3"
                    .IsCalculating = True
                    .CalcQty(dr, e.Column.Name)
                End With
                dgvItemM.UpdateSummary()
        End Select
L0:
        ' Reached both on success and after an error; a column outside the three quantity columns
        ' also lands here and simply resets the flag.
        QtyCalc.IsCalculating = False

        ' IsChangeF is cleared after grid edits, row copies and row deletions, and set True only
        ' by chkIsWrap in edit mode.
        List.IsChangeF = False
    End Sub

    Private Sub dgvItemM_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItemM.RowCopied
        ' A copied row gets a blank RowID and iLocked 0, the same reset Copy applies to every
        ' detail row.
        Dim dr As DataRow = TryCast(sender, DataRow)
        With dr
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = False
    End Sub

    Private Sub dgvItemM_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemM.RowDeleted
        List.IsChangeF = False
    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Selects every page of tabList in reverse, and for each one every page of tabCommon and
        ' tabDetail, so each page has been selected once and all three controls end on their first
        ' page. Selecting pageDoc here also runs tabList_SelectedPageChanged, which loads the
        ' detail while iStatus is 0 or 1.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next

        ' Opening and closing the flyout once at startup leaves it hidden.
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Transaction settings must be loaded before List takes them, because the grid, combo and
        ' binding setup that follows reads List.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        Call EntryBarLoad()
        Call GridList()
        Call GridF()
        Call GridS()
        Call GridM()
        Call ComboLoad()
        Call FindBarLoad()
        ' DataBind runs after every grid and combo is built, so bound controls exist when data
        ' arrives.
        Call DataBind()

        ' These two boxes stay bound but take no space; txtMRowID still raises TextChanged when
        ' the current record moves.
        txtMRowID.Width = 0
        nudiSource.Width = 0

        ' The tags "Copy" and "Info" are the keys that JS_ActionBar1_MenuClick dispatches on.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub

    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, the ID change comes from the form itself, so the detail is not
        ' reloaded.
        If iStatus > 1 Then Exit Sub
        ' On the list page the detail load is deferred until pageDoc is selected.
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        btnAutoID.Enabled = (iStatus = 1)
        Call DetailLoad(False)
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only on the list page and only while browsing; for
                ' example, with iStatus 2 the filter stays off even after going back to the list.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                Call DetailLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Resets the mode from the row count: a data source with 3 rows gives 1, an empty one
        ' gives 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        ' Each lookup copies the CodeName column of its chosen row into the matching read-only
        ' name box.
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub chkIsWrap_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsWrap.CheckedChanged
        ' Only a change made in add or edit mode marks IsChangeF.
        If Not iStatus > 1 Then Exit Sub
        List.IsChangeF = True
    End Sub

    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' While browsing, the ID is changed through the re-ID dialog, which gets the current ID
        ' and maximum length; the new ID is written back only on OK.
        If iStatus = 1 Then
            Dim frmReID As New AP_frmReID
            With frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
        Else
            ' In other modes an ID is generated only if BefSave(1) passes.
            If Not BefSave(1) Then Exit Sub
            Call SetAutoID()
        End If
    End Sub

    Private Sub btnCalcF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcF.Click
        If Not iStatus > 1 Then Exit Sub

        ' AcceptChanges commits pending edits in the table, marking all its rows Unchanged, before
        ' the bulk recalculation.
        List.ItemFData.AcceptChanges()
        ' The flag is held for the whole loop so the grid's CellValueChanged handler does not
        ' start its own calculation for each row.
        QtyCalc.IsCalculating = True
        For Each dr As DataRow In List.ItemFData.Rows
            ' Main and scrap lines share ItemFData: this button skips rows with IsScrap True,
            ' while btnCalcS handles only those rows. Each row is recalculated with QtyUM1 as the
            ' source column.
            If dr("IsScrap") Then Continue For
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False

        dgvItemF.UpdateSummary()
    End Sub

    Private Sub btnCalcS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcS.Click
        If Not iStatus > 1 Then Exit Sub

        List.ItemFData.AcceptChanges()
        QtyCalc.IsCalculating = True
        For Each dr As DataRow In List.ItemFData.Rows
            ' Mirror of btnCalcF: only scrap rows of ItemFData are recalculated here.
            If Not dr("IsScrap") Then Continue For
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False

        dgvItemS.UpdateSummary()
    End Sub

    Private Sub btnCalcM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcM.Click
        If Not iStatus > 1 Then Exit Sub

        List.ItemMData.AcceptChanges()
        QtyCalc.IsCalculating = True
        ' Every row of ItemMData is recalculated from QtyUM1, with no scrap filter.
        For Each dr As DataRow In List.ItemMData.Rows
            QtyCalc.CalcQty(dr, "QtyUM1")
        Next
        QtyCalc.IsCalculating = False

        dgvItemM.UpdateSummary()
    End Sub

#Region " ..:: Form Actions ::.. "

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick

        ' The group buttons work only while browsing a saved record.
        If iStatus <> 1 Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Task As New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                Call AP.Func.AP_ShowTaskPanel(Task)
            Case Else
                ' Any button other than "Task" toggles the flyout: a second click closes it
                ' without reloading.
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                    Exit Sub
                End If

                FlyoutPanel.ShowPopup()
                ' The entry bar is pointed at the current menu, branch and record before it loads.
                With EntryBar
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .DataLoad()
                End With
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list filter is switched off before the row is added, so a filter cannot hide the new
        ' record.
        dgvList.ActiveFilterEnabled = False
        ' iStatus is set to 2 before ListAdd and DetailLoad, so txtMRowID_TextChanged skips its
        ' reload while the row is created.
        iStatus = 2

        List.ListAdd()
        Call DetailLoad(False)

        ' New records take the import/export mode from DefaultMM.IEModeID2.
        cmbIEModeID.Text = DefaultMM.IEModeID2

        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)

        SetActionBar()

        ' sender.Tag carries a veto from this pre-delete step to JS_ActionBar1_ClickDel; once it
        ' holds "Deny", the balance check below is skipped.
        If sender.Tag.Equals("Deny") Then Exit Sub

        With New IM_clsItemInstant
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = cmbiData.Text
            ' If IsOverBal2 reports that deleting this record would break item balances, the
            ' delete is refused.
            If .IsOverBal2 Then sender.Tag = "Deny"
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel Then
            ' The deleted row is removed at the position saved by the action bar before deletion.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the same index when a row still exists there, otherwise moves to the last row.
            ' For example, deleting index 4 of 5 rows leaves 4 rows, 4 < 4 fails, and the position
            ' moves to index 3.
            If (JS_ActionBar1.PositionOld < List.ListBind.Count) Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' With no rows left, no position change will reload the detail, so it is cleared
            ' explicitly.
            If iStatus = 0 Then Call DetailLoad(False)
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

        With List.ListPosition
            ' For transactions without IsApp, editing sets iApp to 3 on the current row and
            ' BindRead refreshes the bound controls.
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
                List.BindRead()
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' A single selected row, or printing from the detail page, passes the current record ID;
        ' with several rows selected on the list page, MRowID stays empty and ListPrt gets the
        ' grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        Call SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            ' One new session ID is shared by the item saves, the delivery data and the header
            ' save below.
            .SessionID = JS_NewID()

            If Not .ItemFSave Then Exit Sub
            If Not .ItemMSave Then Exit Sub 'Lưu trước List.ListSave() để chạy thủ tục InveTrans

            ' The detail is reloaded with True after the item saves, so the error and over-limit
            ' flags below are read from fresh data.
            Call DetailLoad(True)

            ' Each failed check exits with iStatus unchanged, so the form stays in add or edit
            ' mode for correction.
            If .ItemErrorsF Then Exit Sub
            If .ItemErrorsM Then Exit Sub

            If .IsOverMB Then Exit Sub
            If .IsOverMR Then Exit Sub
            If .IsOverFB Then Exit Sub
        End With

        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' The current mode, 2 or 3, is passed to the delivery save.
            .iSave = iStatus
            .MRowID = txtMRowID.Text

            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevMobile = txtDevMobile.Text

            If Not .DataSave Then Exit Sub
        End With

        With List
            ' Only a successful header save returns the form to browsing, and only then is a
            ' message sent through the entry bar when the transaction has IsMsg.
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

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo

        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row, then the mode depends on the rows left: 0
                ' when none remain, 1 otherwise.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                iStatus = IIf(List.ListCount < 1, 0, 1)
            Case 3
                iStatus = 1

                ' Undoing an edit rejects the header table's pending changes and calls ListEdit
                ' again.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position is already where it was before the action, assigning it changes nothing,
        ' so the detail is reloaded directly.
        If (List.ListBind.Position = JS_ActionBar1.PositionOld) Then
            Call DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        flpTools.HidePopup()
        FlyoutPanel.HidePopup()

        ' Calculation buttons and the address box follow the inverse of CanClose, while the find
        ' bar and list grid follow CanClose itself.
        btnCalcF.Enabled = Not CanClose
        btnCalcS.Enabled = Not CanClose
        btnCalcM.Enabled = Not CanClose

        txtDevAddr.Enabled = Not CanClose

        JS_FindBar1.Enabled = CanClose
        ' btnAutoID starts disabled and is turned on again only in the cases below.
        btnAutoID.Enabled = False

        dgcList.Enabled = CanClose

        ' The data lookup is disabled unless SetupAP.IsDual.
        If Not SetupAP.IsDual Then
            cmbiData.Enabled = False
        End If

        With dgvItemF
            ' All three item grids are editable only in modes 2 and 3, and each status change
            ' clears their filters and sorting.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                ' While browsing, automatic ID depends on the branch row's IsEdit column.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True

                ' When the transaction numbers IDs automatically, the ID box is disabled and focus
                ' goes to the document date instead.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An existing record's ID cannot be typed over during edit.
                txtDocumentID.Enabled = False

                cldDocumentDate.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
            Case "Info"
                tabList.SelectedTabPage = pageDoc
                ' The item card opens modally for the current record under this transaction's ID.
                With New AP_frmItemCard
                    .TransID = List.Trans.TransID
                    .MRowID = txtMRowID.Text

                    .ShowDialog(Me)
                End With
        End Select
    End Sub

    Private Sub Copy()
        ' Copying requires the Add right and browsing mode, the same as a normal add.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        iStatus = 2

        List.ListCopy()

        ''---------------------------------------------------
        ''Reset RowID = ""
        Dim _Index As Integer = 0
        Dim _Index2 As Integer = 0
        ' ItemFData holds both main and scrap lines, so these two loops reset every detail row of
        ' the copy; EndEdit commits each row's edit.
        For _Index = 0 To List.ItemFData.Rows.Count - 1
            With List.ItemFData.Rows(_Index)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next

        For _Index2 = 0 To List.ItemMData.Rows.Count - 1
            With List.ItemMData.Rows(_Index2)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub

#End Region

#Region " ..:: Form Control Actions ::.. "

#Region " ..:: Entry Bar ::.. "

    ''' <summary>
    ''' The entry bar is built in code and placed into FlyoutPanel; this must run before anything
    ''' shows the flyout or loads the bar.
    ''' </summary>
    Private Sub EntryBarLoad()
        'EntryBar
        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With

        ' The three handlers below hook the bar's before-click, after-click and status-change
        ' events.
        AddHandler EntryBar.ButtonBefClick, New AP_EntryBar.OnButtonBefClick(AddressOf ButtonBefClick)
        AddHandler EntryBar.ButtonAftClick, New AP_EntryBar.OnButtonAftClick(AddressOf ButtonAftClick)
        AddHandler EntryBar.EntryStatusChanged, New AP_EntryBar.OnEntryStatusChanged(AddressOf EntryStatusChanged)

        'FlyoutPanel1
        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = PopupToolWindowAnchor.Bottom
            .Options.AnimationType = PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            ' Anchored to tabList at the bottom with slide animation; an outer click closes the
            ' panel except while a bar button is being processed.
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With

    End Sub

    Private Sub ButtonBefClick(sender As Object, e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False 'Sau khit click trên EntryBar_ButtonBefClick sẽ đóng luôn EntryBar nên phải cấm
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As System.EventArgs)
        ' Restores closing on outer clicks once the bar's button action has finished.
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As Object, e As System.EventArgs)
        ' Setting these lookups also refreshes their name boxes through their TextChanged
        ' handlers; EndEdit then pushes the values into the bound record.
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

#End Region

#End Region

End Class
