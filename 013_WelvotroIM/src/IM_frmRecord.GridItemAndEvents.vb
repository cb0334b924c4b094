' Drives the item grid and the surrounding controls of a record-entry form: it sets up the grids,
' keeps one blank entry row at the end of the items, fills row fields from lookup dialogs, and
' switches between the document list and the document detail. All handlers share iStatus: 0 means
' no documents, 1 means browsing a document, and 2 or more means adding or editing one, which is
' the only time item rows may change. The List object holds the document list, its binding and the
' item table that the grid edits. Me_Load must run first, because it builds the grids and loads
' every lookup source before DataBind. Option Compare Text makes the = and Like string comparisons
' in this file ignore case.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP.Func
Imports Welvotro.AP
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class IM_frmRecord
    Inherits JS_Form

#Region "Items"

    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        With New JS_GridLayout
            ' The layout key is the menu ID plus "I", so the item grid of each menu keeps its own
            ' saved layout.
            .GridID = MenuAllow.MenuID + "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True ' View Grid tu ket (Bung loi)
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default    'Use DoubleClick for ButtonEdit (cbo Item)
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            ' ItemAddRow treats the last row handle as the blank entry row, which only holds while
            ' rows stay in the order they were entered.
            .OptionsCustomization.AllowSort = False      'No sort ListItem in GridView
            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            .Columns("UMID3").Fixed = Columns.FixedStyle.Right
            .Columns("UMID2").Fixed = Columns.FixedStyle.Right
            .Columns("UMID1").Fixed = Columns.FixedStyle.Right
        End With
        'cmb On dgv
        With New CL_cmbAccountList
            Dim cmb As JS_ComboX = TryCast(dgvItem.Columns.ColumnByFieldName("IvmAcctID").ColumnEdit, JS_ComboX)
            .ComboX = cmb
            ' The account dropdown offers only the rows of JS_dtAcct whose iAccount byte is 0 or
            ' 5, in a table with the schema of JS_dtAcct.
            .DataSet(JS_Linq2Table((From row In JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_dtAcct))
        End With
    End Sub

    ''' <summary>
    ''' Appends a blank item row, but only while editing with no grid filter and only when the
    ''' focused row is the last one and already has an item. This keeps exactly one empty line at
    ''' the bottom for the next entry.
    ''' </summary>
    Private Sub ItemAddRow()
        If iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' Pending row edits are committed before the row count and the focused row are checked.
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()
        ' With no rows at all there is no focused row to test, so a first row is added at once.
        If dgvItem.RowCount <= 0 Then GoTo UnEntry
        If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub  'Reach Last Row
        ' A last row whose ItemID is still empty is already the blank entry row, so a second one
        ' is never added.
        If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
UnEntry:
        ItemNew()
    End Sub

    Function ItemNew() As DataRow
        Return List.ItemNew
    End Function

    ''' <summary>
    ''' Each button opens a picker for the focused column and copies the chosen values into the
    ''' focused data row. Rows without an ItemID are ignored, because every picker needs the item.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim dr As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub
        If dr.Item("ItemID").Equals("") Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                Dim fr As New AP_frmLotBal
                With fr
                    ' The lot picker shows balances for this item in the branch and data set
                    ' chosen on the form. Only LotID and LotNo are taken from the chosen lot.
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = cmbiData.Text
                    .List.ItemID = dr.Item("ItemID")
                    .ItemName1 = dr.Item("ItemName1")
                    .UMID1 = dr.Item("UMID1")
                    .UMID2 = dr.Item("UMID2")
                    If .ShowDialog <> DialogResult.OK Then Exit Sub
                    Dim drPara As DataRow = .SelectedRow
                    If drPara Is Nothing Then Exit Sub
                    dr.Item("LotID") = drPara.Item("LotID")
                    dr.Item("LotNo") = drPara.Item("LotNo")
                    dgvItem.SetFocusedCell()
                End With
            Case "IdentityID"
                ' The button tagged "Delete" only clears the identity. Fields copied by an earlier
                ' pick, such as AbcID or the quantities, are kept.
                If e.Button.Tag.Equals("Delete") Then
                    dr.Item("IdentityID") = ""
                    Exit Sub
                End If
                Dim fr As New SS.SS_frmIdentityBal_Find
                With fr
                    .ItemID = dr.Item("ItemID")
                    .ColorID = dr.Item("ColorID")
                    .SizeID = dr.Item("SizeID")
                    .StoreID = cmbStoreID.Text
                    If .ShowDialog = Windows.Forms.DialogResult.OK AndAlso
                        .SelectedRow IsNot Nothing Then
                        With .SelectedRow
                            dr.Item("IdentityID") = .Item("IdentityID")
                            dr.Item("AbcID") = .Item("AbcID")
                            ' IdentityID and AbcID are always copied. The account, location, sales
                            ' order and all three quantities are copied only when the chosen
                            ' identity has a StoreID.
                            If Not .Item("StoreID").Equals("") Then
                                dr.Item("IvmAcctID") = .Item("IvmAcctID")
                                dr.Item("LocalID") = .Item("LocalID")
                                dr.Item("SOmRowID") = .Item("SOmRowID")
                                dr.Item("SOID") = .Item("SOID")
                                dr.Item("QtyUM1") = .Item("QtyUM1")
                                dr.Item("QtyUM2") = .Item("QtyUM2")
                                dr.Item("QtyUM3") = .Item("QtyUM3")
                            End If
                        End With
                        dgvItem.SetFocusedCell()
                    End If
                End With
            Case "SOID" 'Only when Insert Record
                If e.Button.Tag.Equals("Delete") Then
                    dr.Item("SOmRowID") = ""
                    dr.Item("SOID") = ""
                    Exit Sub
                End If
                Dim fr As New AP_frmPrintList
                With fr
                    ' Each lookup gets a fresh session ID. Single selection means only the first
                    ' returned row is used: its MRowID goes to SOmRowID and its PrintID goes to
                    ' SOID.
                    .Listed.SessionID = JS_NewID()
                    .Listed.MenuID = MenuAllow.MenuID
                    .Listed.ListID = "SO"
                    .Listed.FilterID = "SO"
                    .Listed.Except = ""              'All Nhap, Xuat
                    .Listed.IsMultiSelect = False
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                    Dim dt As DataTable = .Listed.DataSaved
                    If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Exit Sub
                    Dim dr1 As DataRow = dt.Rows(0)
                    dr.Item("SOmRowID") = dr1.Item("MRowID")
                    dr.Item("SOID") = dr1.Item("PrintID")
                    dgvItem.SetFocusedCell()
                End With
            Case Else
                Dim fr As New AP_Remark
                With fr
                    ' Any other button column is edited as free text. The result is written both
                    ' to the open editor and to the data row, so the editor does not put back the
                    ' old value when it closes.
                    .Remark = dr.Item(dgvItem.FocusedColumn.Name)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark)
                        dr.Item(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Reacts to edits only while a document is being added or edited.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim cmb As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If cmb Is Nothing Then Exit Sub
                Dim ID As String = JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), "")
                ' The chosen item code is looked up in the rows of the search editor. If the code
                ' is not found, nothing is copied.
                Dim drPara As Object = cmb.GetRowByKeyValue(ID)
                If drPara Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "ItemID"
                        With dr
                            .Item("ItemName1") = drPara.Item("ItemName1")
                            .Item("IvmAcctID") = drPara.Item("IvmAcctID")
                            .Item("UMID1") = drPara.Item("UMID1")
                            .Item("UMID2") = drPara.Item("UMID2")
                            .Item("UMID3") = drPara.Item("UMID3")
                            .Item("iDecUM1") = drPara.Item("iDecUM1")
                            .Item("iDecUM2") = drPara.Item("iDecUM2")
                            .Item("iDecUM3") = drPara.Item("iDecUM3")
                            .Item("IsColor") = drPara.Item("IsColor")
                            .Item("IsSize") = drPara.Item("IsSize")
                            .Item("IsAbc") = drPara.Item("IsAbc")
                            .Item("IsLotSeri") = drPara.Item("IsLotSeri")
                            .Item("Factor1") = drPara.Item("Factor1")
                            .Item("Factor3") = drPara.Item("Factor3")
                        End With
                        ' Choosing an item on the last row is what adds the next blank line.
                        ItemAddRow()
                    Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                        If QtyCalc.IsCalculating Then Exit Sub
                        If CBool(dr.Item("IsScale")) Then Exit Sub  'Weight formula
                        QtyCalc.CalcQty(dr, e.Column.Name)
                End Select
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                ' No calculation starts while QtyCalc reports one already running, so values
                ' written by CalcQty do not start another pass.
                If QtyCalc.IsCalculating Then Exit Sub
                If CBool(dr.Item("IsScale")) Then Exit Sub  'Weight formula
                ' CalcQty gets the name of the changed column, so it knows which value the others
                ' are worked out from.
                QtyCalc.CalcQty(dr, e.Column.Name)
        End Select
    End Sub

    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' The grid control's add-row request, a click on the grid and choosing an item all go through
    ''' the same append rules.
    ''' </summary>
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow()
    End Sub

    'Fillter Item if IsScale=true
    Private Sub dgvItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim dr As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        Select Case dgvItem.FocusedColumn.Name
            Case "ItemID", "ColorID", "SizeID"
                ' Lines with IsScale set cannot change item, color or size. A row with no data row
                ' is not checked for IsScale.
                If dr IsNot Nothing AndAlso CBool(dr.Item("IsScale")) Then e.Cancel = True : Exit Sub 'Weight formula
                ' For all three columns the filter is set on the ItemID editor, so the item list
                ' shows only items whose IsLocked is False.
                With TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
                    .Filter = New DevExpress.Data.Filtering.InOperator("IsLocked", New Boolean() {False})
                End With
            Case "LocalID"
                With TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
                    ' Locations are limited to the store now chosen on the form.
                    .Filter = New DevExpress.Data.Filtering.InOperator("StoreID", New String() {cmbStoreID.Text})
                End With
            Case "AbcID"
                With TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                    ' ABC codes are limited to the item of the focused row.
                    .Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {CStr(dr.Item("ItemID"))})
                End With
        End Select
    End Sub

#End Region

#Region "Control"

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each page is selected from last to first, so every page has been shown once and the
        ' first page is left selected. The detail tabs are handled the same way.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next
        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
        ' The data-set selector and its caption are shown only when the dual-data setup is on.
        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grids are built first and DataBind runs last, after every lookup source and combo
        ' has been loaded.
        GridList()
        GridItem()
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        txtMRowID.Width = 0 'Hide unused txtbox
        ' Adds a Copy entry under the Add button of the action bar.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                ' Enter or Tab in the last header field moves into the item grid, with
                ' IsEnterFocus set.
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' The detail is reloaded for the new current document only while browsing and only while
        ' the document page is shown. During adding or editing it is left alone, so typed values
        ' are not overwritten.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ' Renumbering is offered only while browsing an existing record of a branch that allows it.
        btnAutoID.Enabled = iStatus = 1 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
        DetailLoad(False)
    End Sub
    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        ' The branch is bound after MRowID, so on moving to a document of another branch its
        ' IsEdit is read again here.
        If iStatus = 1 Then btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
    End Sub

#End Region

#Region "List"

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only while browsing. Leaving it on during an add could
                ' hide the new document.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ' Opening the document page shows the current list row, unless a record is being
                ' added or edited.
                DetailLoad(False)

        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The state is 1 when the list has documents and 0 when it has none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region

#Region "Detail"

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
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
        ' While browsing, the button opens the renumber dialog for the saved document and shows
        ' the new number it returns. While editing, the document is first checked with BefSave(1)
        ' and then numbered by SetAutoID.
        If iStatus = 1 Then 'Display frmAutoID
            With New AP_frmReID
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
                .IsAuto = False
                If .ShowDialog = DialogResult.OK Then txtDocumentID.Text = .EntryID2
                .Dispose()
            End With
        Else                '"SAVE"
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and status panels are shown only for a saved document that is being browsed.
        If iStatus <> 1 Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim fr As New AP_clsTasks
                With fr
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                    .IsRef = False
                    .IsTask = False
                End With
                AP_ShowTaskPanel(fr)
            Case "Status"
                Dim fr As New JS_ParaFR
                With fr
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .IsChecked = False
                End With
                AP_ShowEntryPanel(fr, tabList)
        End Select
    End Sub

#End Region

#Region "Action"

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus is set to 2 before ListAdd, so that txtMRowID_TextChanged and
        ' tabList_SelectedPageChanged, which exit when iStatus is above 1, do not reload the
        ' detail while the record is added. DetailLoad is then called once.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Reloads the detail before a delete, so the shown document is the one about to be
        ' removed.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A sender tagged "Deny" has refused the delete, so nothing is removed.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            ' The row is removed from the binding at the position saved before the delete, then
            ' the list table commits the removal.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The row that took the deleted index becomes current. For example, deleting index 2
            ' of 5 rows leaves 4 rows, so position 2 now shows the former index 3. Deleting index
            ' 4 leaves 4 rows, 4 < 4 fails, and MoveLast goes to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then 'Display the next Row
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else                                                    ' Margin Bottom
                List.ListBind.MoveLast()
            End If
            ' When the last document is gone, the detail is reloaded with iStatus at 0.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

#End Region

End Class
