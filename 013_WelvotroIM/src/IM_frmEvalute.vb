' Runs the evaluation document's list-and-detail screen. The find bar fills the list through
' DataFind, and showing the document tab loads the current header's lines through DetailLoad. The
' action bar drives add, edit, delete, save and undo by setting iStatus, which decides whether the
' item grid, the Excel import and the blank entry line are available. All data goes through the
' one IM_clsEvalute in List: the header controls bind to its ListBind and the item grid shows its
' ItemData. Saving runs BefSave, then ItemSave and ListSave under a fresh SessionID.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

''' <summary>
''' Price-evaluation document screen (menu IEV) over IM_clsEvalute: a header with branch, data layer
''' and memo, and item lines whose cost per unit 2 is CostUM1 * Factor2. iStatus 0 no record, 1
''' browsing, 2 adding, 3 editing.
''' </summary>
Public Class IM_frmEvalute
    Inherits JS_Form
    ''' <summary>
    ''' The one holder of the header list, its binding source and the item lines; every handler
    ''' reads and writes through it.
    ''' </summary>
    Private Property List As New IM_clsEvalute

#Region "Lookups"
    Private Sub Item_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim Items As New CL_slkItemList
        ' Only items whose iItem value is above zero are offered in the ItemID lookup.
        Dim q = From row In JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select row
        With Items
            .SearchX = SearchX
            .DataSet(JS_Data.JS_Linq2Table(q, JS_dtItem))
        End With
        ' The handler is hooked only while IsShowed is false, as in the call from Me_Load, so
        ' reloads started by AftRefresh do not add it again.
        If Not IsShowed Then AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        With New CL_slkItemColor
            .SearchX = SearchX
            ' The lookup gets its own copy of the shared color table, not the table itself.
            .DataSet(JS_dtColor.Copy)
        End With
        If Not IsShowed Then AddHandler SearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        With New CL_slkItemSize
            .SearchX = SearchX
            .DataSet(JS_dtSize.Copy)
        End With
        If Not IsShowed Then AddHandler SearchX.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only unlocked branches that the menu allows are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
    End Sub
#End Region

#Region "List"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' The find panel starts auto-hidden so the list grid gets the room.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()
        ' By default only the sheets of the current period are listed.
        Dim F1 As New JS_Find With {.DataField = "PeriodID", .DataFunc = "=", .DataValue = JS_PeriodID}
        With JS_FindBar1
            .FindDefaultAdd(F1)
            .Except = ""
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub DataBind()
        ' Every binding uses ListBind, so moving its position changes the header fields; the
        ' txtMRowID text change that follows is what triggers DetailLoad.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DetailLoad()
        ' Calls made while the form is loading fetch no lines.
        If Not IsShowed Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub
#End Region

#Region "Save"
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            ' SetActionBar hands the mode and the current document's keys to the action bar on add
            ' and before delete, edit and save, after first switching to the document tab.
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Header fields are written back into the list before the mode is recorded and the fields
        ' are checked.
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, runs both validators, so both empty fields are marked at once.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(txtMemo1, "") Then Return False

        ' Moving focus off the grid and ending the current edit commits a cell still being typed
        ' into ItemData before the blank line is removed.
        txtMemo2.Focus()
        Me.BindingContext(List.ItemData).EndCurrentEdit()
        ' The blank line kept for entry is dropped before the lines are checked and saved.
        JS_Data.JS_DelRow(List.ItemData, "ItemID", "")
        ' If only the blank line existed, no rows remain and the save stops with the message on
        ' the action bar.
        If List.ItemData.Rows.Count <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        ' Costs are recomputed last, so the saved lines carry CostUM1 * Factor2 from their final
        ' values.
        List.ItemCalc()
        Return True
    End Function
#End Region

#Region "Items"
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The item grid's layout is stored under the menu ID plus "I", apart from the list
            ' grid's layout.
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' Keeps one blank line at the end while adding or editing: a row is appended when the grid is
    ''' empty or the focused last row already has an ItemID.
    ''' </summary>
    Private Sub ItemAddRow()
        ' No line is added in modes 0 and 1 or before lines are loaded. None is added under an
        ' active filter either, where the last visible row need not be the table's last row.
        If iStatus <= 1 OrElse List.ItemData Is Nothing Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If dgvItem.RowCount > 0 Then
            ' A row is appended only from the last row, and only once that row has an ItemID. With
            ' three rows and focus on the third holding an item, a fourth blank row is added; with
            ' focus on the second, nothing is added.
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
        List.ItemNew()
    End Sub

    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim Row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If Row Is Nothing Then Exit Sub
        Select Case e.Column.FieldName
            Case "ItemID"
                Dim Search As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
                If Search Is Nothing Then Exit Sub
                ' The chosen ID is looked up in the lookup's own rows; an unknown ID leaves the
                ' line unchanged.
                Dim Item = Search.GetRowByKeyValue(CStr(JS_Funs.JS_IsNull(Row("ItemID"), "")))
                If Item Is Nothing Then Exit Sub
                Row("ItemName1") = Item("ItemName1")
                Row("UMID1") = Item("UMID1")
                Row("UMID2") = Item("UMID2")
                ' Choosing an item on the last line opens a new blank line below it.
                ItemAddRow()
            Case "CostUM1", "Factor2"
                ' A change to either factor of the unit-2 cost recalculates the lines.
                List.ItemCalc()
        End Select
    End Sub

    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItem.Click
        ItemAddRow()
    End Sub

    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExcel.Click
        Dim Excel As New AP_ImportExcel() With {.Excel = "IEV.xlsx"}
        If Excel.ShowDialog() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        ' The import refills ItemData, and rebinding shows the new rows.
        List.ItemExcel()
        dgcItem.DataSource = List.ItemData
        JS_WaitFormClose()
    End Sub
#End Region

#Region "Form and action bar"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        GridList()
        GridItem()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' The record ID box stays on the form so its binding fires TextChanged, but with zero
        ' width it is not seen.
        txtMRowID.Width = 0
    End Sub

    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        ' Lines reload on a record change only while browsing with the document tab showing;
        ' during add or edit the lines being entered are kept.
        If iStatus > 1 OrElse tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        If tabList.SelectedTabPage Is pageDoc AndAlso iStatus <= 1 Then DetailLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new list sets the mode from the count: 1 if there are records, 0 if none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef, JS_ActionBar1.ClickEditBef, JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag means the action bar refused the action.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If Not List.ListDel() Then Exit Sub
        ' AcceptChanges keeps the removed row from staying pending as a deletion. Position then
        ' follows: deleting position 4 of 5 rows leaves 4 rows, so the last row (3) is chosen;
        ' otherwise the next row takes the old position.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' With no record left, no position change will reload the lines, so DetailLoad is called
        ' directly.
        If iStatus = 0 Then DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        List.ListPosition().Item("iApp") = 3
        ' iStatus is set to 3 before ItemAddRow, which adds nothing in modes 0 and 1.
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' Lines first, then the header, under one new SessionID. A failed line save leaves the form in
    ''' edit mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                ' After both saves succeed, the screen returns to browsing and reloads the lines
                ' as stored.
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new header row at the current position, with no
                ' deletion left pending.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount > 0, 1, 0)
            Case 3
                ' Undoing an edit restores the header rows to their loaded values.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' Both cases reload the lines, discarding unsaved line changes.
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The list and the find bar follow CanClose, so no other record can be picked while it is
        ' false.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnExcel.Enabled = iStatus > 1
        ' Lines are read-only in modes 0 and 1.
        dgvItem.OptionsBehavior.ReadOnly = iStatus <= 1
        If iStatus > 1 Then cmbBranchID.Focus()
    End Sub
#End Region
End Class
