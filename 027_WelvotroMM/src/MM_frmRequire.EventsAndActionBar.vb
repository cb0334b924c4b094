' Handles the events and action-bar commands of a requirement form that has a list tab and a
' document tab, where each document has a grid of item lines. The shared field iStatus drives
' almost every handler: 0 means the list is empty, 1 means browsing, 2 means adding and 3 means
' editing, and most grid handlers do nothing unless it is above 1. A browsed record reaches the
' document through txtMRowID, whose change calls DetailLoad. Add, copy and undo set iStatus before
' moving the list position so that this reload is held back or allowed on purpose. Saving runs
' BefSave, ItemSave, a DetailLoad(True) reload and ListSave in that order, and it stops at the
' first step that fails.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports Welvotro.AP.Func
Imports Welvotro.CL.Func

Partial Public Class MM_frmRequire
    Inherits JS_Form

#Region "Check"
    ''' <summary>
    ''' Checks every item line and marks bad cells with column errors. A column holding an error is
    ''' made visible so the user can see it. The result is False when any row of ItemData still has
    ''' errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        With List.ItemData
            For I As Integer = 0 To .Rows.Count - 1
                Dim dr As DataRow = .Rows(I)
                dr.ClearErrors()
                ' The last row is skipped when its FItemID is empty, so a trailing blank line is
                ' never flagged as missing its item.
                If dr.Item("FItemID").Equals("") And I = .Rows.Count - 1 Then Continue For
                If dr.Item("FItemID").Equals("") Then dr.SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                ' Kho
                If dr.Item("StoreID").Equals("") Then
                    dr.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID").Visible = True
                End If
                ' Ngày đến hạn sản xuất
                If DateDiff(DateInterval.Day, cldRequireDate.DateTime, dr.Item("DateTime2")) < 0 Then
                    dr.SetColumnError("DateTime2", "Thời hạn sản xuất phải >= Ngày lập yêu cầu.")
                    dgvItem.Columns("DateTime2").Visible = True
                End If
                ' Ngày đến hạn giao hàng
                If Not dr.Item("SODRowID").Equals("") Then
                    If DateDiff(DateInterval.Day, dr.Item("DateTime2"), dr.Item("DevDateSO")) < 0 Then
                        dr.SetColumnError("DateTime2", "Thời hạn sản xuất phải <= Thời hạn giao hàng.")
                        dgvItem.Columns("DateTime2").Visible = True
                    End If
                End If
                If dr.HasErrors Then dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
#End Region

#Region "Grid Detail"
    ''' <summary>
    ''' A copied line gets an empty RowID so it is stored as a new line. Its iLocked value is
    ''' cleared only when it has no MPMRowID.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim dr As DataRow = TryCast(sender, DataRow)
        With dr
            .Item("RowID") = ""
            ' Copy dữ liệu kế hoạch Bill thì không gán holding.
            If JS_IsNull(.Item("MPMRowID"), "").Equals("") Then
                ' Không cho copy Holding.
                .Item("iLocked") = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clicking the grid while adding or editing appends a line. On an empty grid, BefSave(1) must
    ''' pass first.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Return
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Return
        End If
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' On a locked line (iLocked above 0), the item, colour and size cells cannot be edited. Every
    ''' other column still can.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim dr As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub
        If dr.Item("iLocked") <= 0 Then Exit Sub
        With dgvItem
            Select Case .FocusedColumn.Name
                Case "FItemID", "FColorID", "FSizeID"
                    e.Cancel = True
            End Select
        End With
    End Sub

    Private Sub dgvItem_ButtonEditClick() Handles dgvItem.ButtonEditClick
        Dim dr As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub
        With dgvItem
            ' The LotNo button opens a lot-balance picker filtered by this line's branch, item,
            ' store, colour, size and units. It does nothing until an item is chosen.
            If .FocusedColumn.Name.Equals("LotNo") Then
                Dim ItemID As String = dr.Item("FItemID")
                If ItemID.Equals("") Then Exit Sub
                Using frm As New AP_frmLotBal
                With frm
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = 1
                    .List.ItemID = ItemID
                    .List.IsBal = True
                    .IvmAcctID = ""
                    .StoreID = dr.Item("StoreID")
                    .ItemName = dr.Item("ItemName1")
                    .ColorID = dr.Item("FColorID")
                    .SizeID = dr.Item("FSizeID")
                    .UMID1 = dr.Item("UMID1")
                    .UMID2 = dr.Item("UMID2")
                    If .ShowDialog Then
                        Dim dtSource As DataRow = .SelectedRow
                        If dtSource Is Nothing Then Exit Sub
                        dr.Item("LotID") = dtSource.Item("LotID")
                        dr.Item("LotNo") = dtSource.Item("LotNo")
                        ' SetFocusedValue updates the open editor so the grid shows the new lot at
                        ' once, alongside the change to the DataRow.
                        dgvItem.SetFocusedValue(dtSource.Item("LotNo"))
                    End If
                End With
                End Using
            Else
                ' Every other button column opens a free-text remark dialog on the focused
                ' column's value. The value is written back only on OK.
                Using frm As New AP_frmRemark
                With frm
                    .Remark = dr.Item(dgvItem.FocusedColumn.Name)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        dgvItem.SetFocusedValue(frm.Remark)
                        dr.Item(dgvItem.FocusedColumn.Name) = frm.Remark
                    End If
                End With
                End Using
            End If
        End With
    End Sub
#End Region

#Region "Grid Item Handles"
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "FItemID"
                ' Choosing an item copies its name, stage, store, units, decimals and Factor1 from
                ' the combo's data-source row into the line. Nothing is copied when the key has no
                ' matching row.
                Dim rCombo As JS_ComboX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If rCombo Is Nothing Then Exit Sub
                Dim iValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim rowData = rCombo.GetDataSourceRowByKeyValue(iValue)
                If rowData Is Nothing Then Exit Sub
                With dr
                    .Item("ItemName1") = rowData.Item("ItemName1")
                    .Item("StageID") = rowData.Item("StageID")
                    .Item("StoreID") = rowData.Item("StoreID")
                    .Item("UMID1") = rowData.Item("UMID1")
                    .Item("UMID2") = rowData.Item("UMID2")
                    .Item("iDecUM1") = rowData.Item("iDecUM1")
                    .Item("iDecUM2") = rowData.Item("iDecUM2")
                    .Item("Factor1") = rowData.Item("Factor1")
                End With
                ItemAddRow()
            Case "QtyUM1", "QtyUM2"
                ' The error jump lands on Err_Qty, and normal flow also falls through to it, so
                ' IsCalculating is cleared whether CalcQty succeeds or fails.
                On Error GoTo Err_Qty
                ' While a calculation is running, a nested quantity change exits at once. This
                ' stops a recalculation from starting again inside itself.
                If QtyCalc.IsCalculating Then Exit Sub
                QtyCalc.IsCalculating = True
                QtyCalc.CalcQty(dr, e.Column.Name)
                dgvItem.UpdateSummary()
                ItemAddRow()
Err_Qty:
                QtyCalc.IsCalculating = False
        End Select
    End Sub
#End Region

#Region "Form"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each page of tabList is selected from last to first, and for each one every page of
        ' tabCommon and tabDetail is selected too, so index 0 is left selected in all three.
        ' Reaching pageDoc raises tabList_SelectedPageChanged, which loads the detail while
        ' browsing.
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For J As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = J
            Next
            For K As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = K
            Next
        Next
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are fetched before List.Trans takes them.
        ' EntryBarLoad runs before anything can open the flyout that hosts the entry bar.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        'Khai báo Class xử lý dữ liệu theo từng màn hình
        List.Trans = JS_ActionBar1.Info.Trans
        'Gọi các hàm chính load Form.
        EntryBarLoad()
        GridList()
        GridItem()
        ComboLoad()
        FindBarLoad()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' These two bound controls are given zero width, which hides them while still letting
        ' their values change. Changes to txtMRowID drive the detail reloads.
        txtMRowID.Width = 0
        nudiSource.Width = 0
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Reloads happen only while browsing and with the document tab open. During add or edit
        ' the position change caused by ListAdd or ListCopy does not reload here.
        If iStatus > 1 Then Return
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        btnAutoID.Enabled = iStatus = 1
        DetailLoad(False)
    End Sub
#End Region

#Region "List"
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' These page names are compared with "=", so Option Compare Text makes the match
        ' case-insensitive.
        Dim iPage As String = tabList.SelectedTabPage.Name
        If iPage = pageList.Name Then
            ' The list filter is active only while browsing, so a new or edited row is never
            ' hidden by it.
            dgvList.ActiveFilterEnabled = iStatus <= 1
        ElseIf iPage = pageDoc.Name Then
            dgvList.ActiveFilterEnabled = False
            If iStatus > 1 Then Exit Sub
            DetailLoad(False)
        End If
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Cells in the RequireID column are coloured by the value in the iColor column of each
        ' row.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "RequireID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
#End Region

#Region "Find Handles"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
#End Region

#Region "ActionBar Handles"
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' While browsing, a dialog renames the ID of the saved document. On OK its EntryID2
        ' replaces txtRequireID. Otherwise the document must pass BefSave(1) before SetAutoID
        ' assigns an ID.
        If iStatus = 1 Then
            Dim frm As New AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtRequireID.Text
                .MaxLen = txtRequireID.Properties.MaxLength
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtRequireID.Text = .EntryID2
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        ' Every line is recalculated from QtyUM1 with the flag set, so the CellValueChanged
        ' quantity path stays idle. The Finally block clears the flag even if CalcQty throws.
        List.ItemData.AcceptChanges()
        QtyCalc.IsCalculating = True
        Try
            For Each dr As DataRow In List.ItemData.Rows
                QtyCalc.CalcQty(dr, "QtyUM1")
            Next
        Finally
            QtyCalc.IsCalculating = False
        End Try
        dgvItem.UpdateSummary()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Works only while browsing. "Task" opens the task panel for the current document, and any
        ' other tag toggles the entry-bar flyout.
        If iStatus <> 1 Then Return
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim frm As New AP_clsTasks
                With frm
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtRequireID.Text
                End With
                AP_ShowTaskPanel(frm)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        ' Multi-close is allowed only when the flyout is opened from the list
                        ' page.
                        .IsMultiClose = tabList.SelectedTabPage.Name.Equals(pageList.Name)
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus becomes 2 before ListAdd, so the txtMRowID change it causes does not reload.
        ' DetailLoad then loads the blank document explicitly.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor stays at the deleted row's index, or moves to the last row when that
            ' index is now past the end. Deleting index 4 of 5 rows leaves 4 rows, 4 is not below
            ' 4, so MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left, the position does not change and txtMRowID raises nothing, so the
            ' empty document is loaded here.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        With List.ListPosition
            ' When the transaction is not set as IsApp, editing sets the record's iApp to 3.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim RowID As String = ""
        ' The open document is printed when on the document page or when at most one list row is
        ' selected. Otherwise RowID is passed empty along with dgvList.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then RowID = txtMRowID.Text
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, RowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            ' Save stops when ItemSave fails or reports IsOverItem. The lines are reloaded with
            ' DetailLoad(True), and the header is saved only if ItemErrors is false.
            If .IsOverItem Then Exit Sub
            DetailLoad(True)
            If .ItemErrors Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                ' After a successful save, when the transaction has IsMsg set, the entry bar is
                ' pointed at this document and its message action runs.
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

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the row being dropped. One saved row plus the new one
                ' gives 2, so status returns to 1, while a lone new row returns it to 0.
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Editing is undone by rejecting every pending change in ListData, then calling
                ' ListEdit again.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' iStatus is already 0 or 1 here. If the position really moves, txtMRowID reloads the
        ' detail; when it stays the same nothing fires, so DetailLoad is called directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        ' Controls are enabled or disabled by CanClose, and the item grid is read-only unless
        ' adding or editing. Grid filters and sorting are cleared on every status change.
        btnCalc.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' While browsing, the ID button is enabled only when the selected branch's IsEdit
                ' column allows it.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2      ' Add moi
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' When the transaction numbers documents automatically, the ID box is locked and
                ' focus goes to the date.
                txtRequireID.Enabled = Not List.Trans.IsAuto
                If txtRequireID.Enabled Then txtRequireID.Focus() Else cldRequireDate.Focus()
            Case 3      ' Sua du lieu
                tabList.SelectedTabPage = pageDoc
                ' Once prgProcPer is above 0, the branch and chkIsWrap can no longer be changed
                ' while editing.
                If CByte(JS_IsNull(prgProcPer.EditValue, 0)) > 0 Then
                    cmbBranchID.Enabled = False
                    chkIsWrap.Enabled = False
                End If
                txtRequireID.Enabled = False
                cldRequireDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copy works only while browsing and when adding is allowed. iStatus is set to 2 before
    ''' ListCopy so the position change does not reload the detail.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        With List.ItemData
            For I As Integer = 0 To .Rows.Count - 1
                With .Rows(I)
                    .Item("RowID") = ""
                    ' Copy dữ liệu kế hoạch Bill thì không gán holding.
                    If Not JS_IsNull(.Item("MPMRowID"), "").Equals("") Then Continue For
                    ' Không cho copy Holding.
                    .Item("iLocked") = 0
                    .EndEdit()
                End With
            Next
        End With
    End Sub
#End Region

#Region "Controls "
    Private Property FlyoutPanel() As FlyoutPanel
        Get
            Return _FlyoutPanel
        End Get
        Set(ByVal value As FlyoutPanel)
            _FlyoutPanel = value
        End Set
    End Property

    Private Property EntryBar() As AP_EntryBar
        Get
            Return _EntryBar
        End Get
        Set(ByVal value As AP_EntryBar)
            _EntryBar = value
        End Set
    End Property

    ''' <summary>
    ''' Sets up the entry bar to fill the flyout panel and routes its four events to this form's
    ''' handlers. The panel is anchored to the top of tabList, closes on an outside click and stays
    ''' open when its owner is hidden.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.MultiCloseClick, AddressOf MultiCloseClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = PopupToolWindowAnchor.Top
            .Options.AnimationType = PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub
#End Region

End Class
