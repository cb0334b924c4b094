' Maintains wage price sheets: a searchable list of header records, a document page with bound
' header fields, an item grid of prices and a grid of departments or employees the sheet applies
' to. The find bar's WHERE clause goes through DataFind into List, whose ListBind drives the list
' grid, the action bar and the bound controls; moving to another header row changes txtMRowID,
' which reloads both detail tables. iStatus is shared by every handler: 0 means no rows, 1
' browsing, 2 adding, 3 editing, and data-changing handlers return early at 1 or lower. Saving
' validates through BefSave, then writes items, employees and header in that order, stopping at
' the first failure.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors

Public Class YP_frmWagePrice
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Holds the header list, its binding source and the item and employee detail tables; every
    ''' handler reads and writes through this one instance.
    ''' </summary>
    Private Property List As New YP_clsWagePrice
    ''' <summary>
    ''' Lays out the list grid from saved layout "YPP" and turns on check selection, which
    ''' ClickPrint reads through CheckSelection.SelectedRows.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim fGrid As New JS_GridLayout
        With fGrid
            .GridID = "YPP"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
    End Sub
    ''' <summary>
    ''' Adds a default filter matching CreatorID to the login id, loads the saved find settings for
    ''' "YPP" and runs the search once, then auto-hides the panel.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fFind As New JS_Find
        With fFind
            .DataField = "CreatorID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_LoginID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(fFind)
            .FindLoad("YPP")
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub
    Private Sub IniForm()
        ' The three-letter TransID picks the suffix appended to the group caption; any other id
        ' leaves the caption unchanged.
        Select Case List.TransID
            Case "YPY" : grbList.Text &= " SỢI"
            Case "YPW" : grbList.Text &= " DỆT"
            Case "YPC" : grbList.Text &= " TRÁNG"
            Case "YPF" : grbList.Text &= " IN FLEXO"
            Case "YPM" : grbList.Text &= " IN MÀNG"
            Case "YPS" : grbList.Text &= " CẮT"
            Case "YPE" : grbList.Text &= " HOÀN TẤT"
            Case "YPR" : grbList.Text &= " TẠO HẠT"
        End Select
        ' Employee id and name columns stay hidden, and the employee picker button is hidden here,
        ' so only the department picker is visible in the tools popup.
        With dgbEmp
            .Columns("EmpID").Visible = False
            .Columns("EmpName").Visible = False
        End With
        btnEmp2.Visible = False
        dgbItem.HideBand()
    End Sub
    ''' <summary>
    ''' Binds four controls to the current row of ListBind; the txtMRowID binding is what raises
    ''' TextChanged when the position moves, and that drives the detail reload.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cldApplyDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ApplyDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' Reloads the list with the given WHERE clause; setting the grid's DataSource lets
    ''' dgvList_DataSourceChanged recompute iStatus from the new row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

    End Sub
    ''' <summary>
    ''' Clears errors and messages, pushes the bound control values into List with ListWrite and
    ''' copies the mode into iSave. Step 1 stops there and always returns True, which commits edits
    ''' before a picker opens; step 0 (save) also runs IsCheckDetail and validates txtMemo1, where
    ''' JS_ErrorValidate returning True means an error was found.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        List.ListWrite()
        List.iSave = iStatus
        If bStep = 1 Then Return True
        If Not IsCheckDetail() Then Return False
        If JS_ErrorValidate(txtMemo1, "") Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Does nothing until the form has been shown; otherwise loads both detail tables and rebinds
    ''' both grids. Every caller in this form passes False.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Return
        List.ItemLoad(isTemp)
        List.EmpLoad(isTemp)
        dgcItem.DataSource = List.ItemData
        dgcEmp.DataSource = List.EmpData
    End Sub

    ''' <summary>
    ''' Sets up the editable item band grid from layout "YPPI", then fills each lookup editor:
    ''' models, production lines, series and steps limited to unlocked rows, machines also to
    ''' IsCap=1, kinds from the system list minus four codes, items from the cached item table and
    ''' units from a copy of the cached unit table.
    ''' </summary>
    Private Sub GridItem()
        Dim fGrid As New JS_BandLayout
        With fGrid
            .GridID = "YPPI"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
        'ModelID
        Dim ModelID As JS_SearchX = TryCast(dgbItem.Columns("ModelID").ColumnEdit, JS_SearchX)
        Dim fModelID As New EM_slkModel
        With fModelID
            .SearchX = ModelID
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With
        'ProdLineID
        Dim ProdLineID As JS_SearchX = TryCast(dgbItem.Columns("ProdLineID").ColumnEdit, JS_SearchX)
        Dim fProdLineID As New EM_slkProdLine
        With fProdLineID
            .SearchX = ProdLineID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'MachineID
        Dim MachineID As JS_SearchX
        MachineID = TryCast(dgbItem.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim fMachine As New EM_slkMachine
        With fMachine
            .SearchX = MachineID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        'KindID
        Dim KindID As JS_ComboX = TryCast(dgbItem.Columns("KindID").ColumnEdit, JS_ComboX)
        Dim fKindID As New AP_cmbSystemList
        With fKindID
            .ComboX = KindID
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("PZ")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        'SeriesID
        Dim SeriesID As JS_SearchX = TryCast(dgbItem.Columns("SeriesID").ColumnEdit, JS_SearchX)
        Dim fSeriesID As New CL_slkItemSeries
        With fSeriesID
            .SearchX = SeriesID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'ItemID
        Dim fItemID As New CL_slkItemList
        Dim ItemID As JS_SearchX = TryCast(dgbItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        ' Only cached items whose iItem byte is 0, 7, 8 or 9 are offered; an item with iItem 7 is
        ' listed, one with iItem 3 is not.
        Dim ItemList = From row In JS_Common.JS_dtItem.AsEnumerable
                  Where New Integer() {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem"))
                  Select row
        With fItemID
            .SearchX = ItemID
            .DataSet(JS_Linq2Table(ItemList, JS_Common.JS_dtItem))
        End With
        'StepID
        Dim StepID As JS_SearchX = TryCast(dgbItem.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim fStepID As New CL_slkPMStep
        With fStepID
            .SearchX = StepID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'UMID
        Dim UMID As JS_ComboX = TryCast(dgbItem.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim fUMID As New CL_cmbItemUM
        With fUMID
            .ComboX = UMID
            ' DataTable.Copy gives the combo its own table, so nothing done to the combo's source
            ' touches the shared JS_dtUnit.
            .DataSet(JS_Common.JS_dtUnit.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Checks the detail before saving: at least one item row and at least one employee/department
    ''' row. Item rows whose six key ids are all empty and Price11 is at most 0 are skipped as
    ''' blank. Any other row needs a UMID, Price11 above 0 and at least one of SeriesID, ItemID or
    ''' StepID. Example: a row with only ModelID set and Price11 0 gets errors on UMID, Price11 and
    ''' all three ids.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bRecord As Boolean
        bRecord = True
        dgbItem.ErrorReset()
        dgbEmp.ErrorReset()
        List.ItemData.AcceptChanges()
        List.EmpData.AcceptChanges()

        ' With no item rows the message is put on the action bar and the item tab is brought
        ' forward.
        If dgbItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết mặt hàng."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = page1
            Return False
        End If
        ' Same check for the applies-to grid, showing its tab page2 instead.
        If dgbEmp.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết đối tượng áp dụng bảng giá."
                .Msg2 = "Please input detail"
            End With
            tabDetail.SelectedTabPage = page2
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        For Each dRow As DataRow In List.ItemData.Rows
            dRow.ClearErrors()
            If dRow("ProdLineID").Equals("") _
            AndAlso dRow("ModelID").Equals("") _
            AndAlso dRow("MachineID").Equals("") _
            AndAlso dRow("SeriesID").Equals("") _
            AndAlso dRow("ItemID").Equals("") _
            AndAlso dRow("StepID").Equals("") _
            AndAlso dRow("Price11") <= 0 Then
               'Nothing
            Else
                ' A missing unit also makes the UMID column visible, so the error mark can be
                ' seen.
                If dRow("UMID").Equals("") Then
                    dRow.SetColumnError("UMID", "Ô (cell) này bắt buộc nhập")
                    dgbItem.Columns("UMID").Visible = True
                End If
                If dRow("Price11") <= 0 Then
                    dRow.SetColumnError("Price11", "Ô (cell) này bắt buộc nhập")
                End If
                If dRow("SeriesID").Equals("") _
                AndAlso dRow("ItemID").Equals("") _
                AndAlso dRow("StepID").Equals("") Then
                    dRow.SetColumnError("SeriesID", "3 Ô (cell) này, phải nhập 1 ô")
                    dRow.SetColumnError("ItemID", "3 Ô (cell) này, phải nhập 1 ô")
                    dRow.SetColumnError("StepID", "3 Ô (cell) này, phải nhập 1 ô")
                End If
                ' The row-level error is what lets the table's HasErrors report failure below.
                If dRow.HasErrors() Then
                    dRow.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End If
        Next
        ' The table's HasErrors reflects any row that got an error in the loop, so one bad row
        ' fails the whole check.
        If List.ItemData.HasErrors Then bRecord = False
        Return bRecord
    End Function
    ''' <summary>
    ''' Appends a blank item row only in add or edit mode, and only when the grid is empty or focus
    ''' is on the last row and that row already has a UMID. Example: 3 rows with focus on handle 2
    ''' and UMID set adds a row; focus on handle 0 adds nothing. This keeps at most one incomplete
    ''' row at the end.
    ''' </summary>
    Private Sub ItemNew()
        If iStatus <= 1 Then Return
        If List.ItemData Is Nothing Then Return
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount <= 0 Then
            'Nothing
        Else
            If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Return
            If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "UMID").Equals("") Then Return
        End If
        List.ItemNew()
    End Sub

    ''' <summary>
    ''' In add or edit mode a click first commits header edits through BefSave(1), then applies the
    ''' new-row rule.
    ''' </summary>
    Private Sub dgbItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Return
        If Not BefSave(1) Then Return
        ItemNew()
    End Sub

    ''' <summary>
    ''' The grid control's own add-row request goes through the same rule as a click.
    ''' </summary>
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemNew()
    End Sub

    ''' <summary>
    ''' For lookup columns, the chosen key is found in the editor's data and its name copied into
    ''' the row; series and step also copy UMID, and item copies its UMID1 into UMID. An unknown key
    ''' returns before any change. For price inputs, Price11 and Price12 become PriceStd times
    ''' PriceRate, and Price21 and Price22 add PriceDff. Example: PriceStd 1000, PriceRate 1.2,
    ''' PriceDff 50 gives 1200 and 1250.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Return
        Dim dRow As DataRow
        dRow = dgbItem.GetDataRow(e.RowHandle)
        If dRow Is Nothing Then Return
        Select Case e.Column.Name
            Case "ModelID", "ProdLineID", "MachineID", "SeriesID", "ItemID", "StepID"
                Dim ColumnX As JS_SearchX
                ColumnX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If ColumnX Is Nothing Then Return
                Dim ColumnID As String
                ColumnID = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim dr As Object
                dr = ColumnX.GetRowByKeyValue(ColumnID)
                ' A key with no matching lookup row leaves the row's name and unit as they were.
                If dr Is Nothing Then Return
                Select Case e.Column.Name
                    Case "ModelID"
                        If dr Is Nothing Then
                            dRow("ModelName1") = ""
                        Else
                            dRow("ModelName1") = dr("ModelName1")
                        End If
                    Case "ProdLineID"
                        If dr Is Nothing Then
                            dRow("ProdLineName1") = ""
                        Else
                            dRow("ProdLineName1") = dr("ProdLineName1")
                        End If
                    Case "MachineID"
                        If dr Is Nothing Then
                            dRow("MachineName1") = ""
                        Else
                            dRow("MachineName1") = dr("MachineName1")
                        End If
                    Case "SeriesID"
                        If dr Is Nothing Then
                            dRow("SeriesName1") = ""
                        Else
                            With dRow
                                .Item("SeriesName1") = dr("SeriesName1")
                                .Item("UMID") = dr("UMID")
                            End With
                        End If
                    Case "ItemID"
                        If dr Is Nothing Then
                            dRow("ItemName1") = ""
                        Else
                            With dRow
                                .Item("ItemName1") = dr("ItemName1")
                                .Item("UMID") = dr("UMID1")
                            End With
                        End If
                    Case "StepID"
                        If dr Is Nothing Then
                            dRow("StepName1") = ""
                        Else
                            With dRow
                                .Item("StepName1") = dr("StepName1")
                                .Item("UMID") = dr("UMID")
                            End With
                        End If
                End Select
            Case "PriceStd", "PriceRate", "PriceDff"
                With dRow
                    .Item("Price11") = .Item("PriceStd") * .Item("PriceRate")
                    .Item("Price12") = .Item("PriceStd") * .Item("PriceRate")
                    .Item("Price21") = .Item("Price11") + .Item("PriceDff")
                    .Item("Price22") = .Item("Price12") + .Item("PriceDff")
                End With
                ' A finished price edit may append the next blank row, following the rules in
                ' ItemNew.
                ItemNew()
            Case "Price11", "Price12", "Price21", "Price22"
                ItemNew()
        End Select
    End Sub

    ''' <summary>
    ''' The copied row gets an empty RowID so it does not carry the source row's id.
    ''' </summary>
    Private Sub dgbItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.RowCopied
        Dim dRow As DataRow
        dRow = TryCast(sender, DataRow)
        With dRow
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub
    ''' <summary>
    ''' Lays out the applies-to grid from layout "YPPE"; rows can be deleted but not typed in, so
    ''' new rows come only from the department and employee pickers.
    ''' </summary>
    Private Sub GridEmp()
        Dim fGrid As New JS_GridLayout
        With fGrid
            .GridID = "YPPE"
            .GridView = dgbEmp
            .Layout()
        End With
        With dgbEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
    End Sub
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    ''' <summary>
    ''' Selects every page of the three tab controls in reverse order, ending on page index 0 of
    ''' each, before allowing the tools popup to close on an outside click.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 moves focus to the item grid.
        If (e.KeyCode = Keys.F8) Then dgcItem.SetFocus()
    End Sub
    ''' <summary>
    ''' MenuID must be at least three characters long, or Substring throws; e.g. "YPW01" gives
    ''' TransID "YPW". Grids are laid out before IniForm because it hides columns and a band that
    ''' the layouts create.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With List
            .MenuID = MenuAllow.MenuID
            .TransID = .MenuID.Substring(0, 3)
        End With
        GridList()
        GridItem()
        GridEmp()
        IniForm()
        FindBarLoad()
        DataBind()
        ' Zero width hides the id field while keeping the binding that drives the detail reload.
        txtMRowID.Width = 0
        ' The menu item's tag "Copy" is what JS_ActionBar1_MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Reloads the details for the new current record only when browsing and only while the
    ''' document page is showing, so tables being edited in add or edit mode are kept.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad(False)
    End Sub

    ''' <summary>
    ''' The list's auto filter applies only while browsing. Opening the document page while browsing
    ''' reloads the details, because TextChanged skipped them while the list page was showing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus <= 1 Then
                    DetailLoad(False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' iStatus becomes 1 when the list has rows and 0 when it is empty.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The task panel opens only while browsing a record, with the current MRowID passed as both
    ''' MRowID and EntryID.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Dim sTag As Object = e.Button.Properties.Tag
        If sTag = "Task" Then
            If iStatus <> 1 Then Return
            Dim fTask As New AP.AP_clsTasks
            With fTask
                .MenuID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
            End With
            AP.Func.AP_ShowTaskPanel(fTask)
            Return
        End If
    End Sub

    ''' <summary>
    ''' The list filter is turned off so the new row is not hidden, and iStatus is set to 2 before
    ''' ListAdd and the detail reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub

    ''' <summary>
    ''' A "Deny" tag on the sender aborts. After a successful delete, the row is removed at the old
    ''' position, the removal is accepted, iStatus is recomputed and the position is kept or moved
    ''' to the last row. Example: deleting position 4 of 5 leaves 4 rows, 4 &lt; 4 fails, so it
    ''' moves to position 3. Details are reloaded here only when the list is empty; otherwise the
    ''' position change reloads them.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    ''' <summary>
    ''' Before editing starts from the document page, the details are reloaded from stored data.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        List.ListEdit()
        iStatus = 3
    End Sub
    ''' <summary>
    ''' Uses a new session id and clears that session's selection list. It then adds the current
    ''' record when nothing is checked, or else each checked list row, and prints only if that
    ''' selection list saves.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = JS_NewID()
        Dim fSelected As New AP.CZ_clsSelectedList
        With fSelected
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()
            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
                .DataAdd()
            Else
                For Each drX As DataRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = drX("MRowID")
                    .EntryID = drX("MRowID")
                    .DataAdd()
                Next
            End If
            If .DataSave() Then List.ListPrint()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef

    End Sub

    ''' <summary>
    ''' One SessionID is shared by the item, employee and header saves; a failed item or employee
    ''' save stops before the header is written, and only a successful header save returns to browse
    ''' mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Return
            If Not .EmpSave() Then Return
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
            End If
        End With
    End Sub

    ''' <summary>
    ''' When adding, ListCount still includes the unsaved new row, so 1 saved row plus the new one
    ''' gives 2 and returns to browse; the new row is removed. When editing, RejectChanges restores
    ''' the header values. If the position is already the old one, details are reloaded directly;
    ''' otherwise moving the position reloads them through txtMRowID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' On each mode change, the list grid and find bar follow CanClose, both detail grids are
    ''' read-only unless adding or editing, and their filters and sorting are cleared. Add and edit
    ''' modes open the document page with focus on the apply date.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgbEmp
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
                cldApplyDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                cldApplyDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Runs Copy when the clicked menu item's tag is "Copy".
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim sTag As Object
        sTag = Sender.Tag
        If sTag = "Copy" Then Copy()
    End Sub
    ''' <summary>
    ''' The Ctrl+N shortcut also runs Copy.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Needs the Add action to be allowed and at least one record. It switches to the document page
    ''' in add mode, copies the current sheet with ListCopy, then blanks RowID on every item and
    ''' employee row, so the copies carry no ids from the source sheet.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Return
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For Each obj In List.ItemData.Rows
            With obj
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
        For Each obj In List.EmpData.Rows
            With obj
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub
    ''' <summary>
    ''' Opens or closes the tools popup over the selected detail tab. Its buttons work only in add
    ''' or edit mode, and the employee picker is also disabled for TransID "YPY" and "YPW".
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnDepart.Enabled = (iStatus > 1)
            btnEmp2.Enabled = (iStatus > 1) AndAlso Not New String() {"YPY", "YPW"}.Contains(List.TransID)
            btnExcel.Enabled = (iStatus > 1)
        End If
    End Sub
    ''' <summary>
    ''' Commits header edits, then keeps the popup open while the department list is shown, limited
    ''' to unlocked departments. Each picked entry becomes an applies-to row with DepartID and
    ''' ObjectName1 set, and its other columns are filled by JS_FixNull.
    ''' </summary>
    Private Sub btnDepart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDepart.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP.AP_frmPrintList
        With frm
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.MenuID = "ADD"
            .Listed.Except = "((IsLocked=0) AND (IsDepartment=1))"
            If .ShowDialog = DialogResult.OK Then
                For Each dRow As DataRow In .Listed.DataSaved.Rows
                    Dim dRowData As DataRow = List.EmpData.NewRow()
                    JS_FixNull(dRowData)
                    dRowData("DepartID") = dRow("PrintID")
                    dRowData("ObjectName1") = dRow("PrintName")
                    List.EmpData.Rows.Add(dRowData)
                Next
                tabDetail.SelectedTabPage = page2
            Else

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Same flow as the department picker, but it adds one row per employee chosen from the login
    ''' branch, with no department filter, setting EmpRowID, EmpID and EmpName.
    ''' </summary>
    Private Sub btnEmp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp2.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New HR.HR_frmEmpMulti
        With frm
            .MenuAllow = Me.MenuAllow.Clone
            .BranchID = JS_Common.JS_BranchID
            .DepartID = ""
            If .ShowDialog = DialogResult.OK Then
                For i As Integer = 0 To .Listed.Count - 1
                    Dim dRowData As DataRow = List.EmpData.NewRow()
                    JS_FixNull(dRowData)
                    dRowData("EmpRowID") = .Listed(i).EmpRowID
                    dRowData("EmpID") = .Listed(i).EmpID
                    dRowData("EmpName") = .Listed(i).EmpName
                    List.EmpData.Rows.Add(dRowData)
                Next
            Else

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Imports item rows from the "YPP.xlsx" template when the dialog returns OK, then rebinds the
    ''' item grid.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel With {.Excel = "YPP.xlsx"}
        If frm.ShowDialog() = DialogResult.OK Then
            ' Any error jumps to the Exception label, which the normal path also reaches, so the
            ' wait form is always closed; a message is shown only when an error occurred.
            On Error GoTo Exception
            JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemData
            flpTools.HidePopup()
Exception:
            JS_WaitFormClose()
            If Err.Number <> 0 Then XtraMessageBox.Show(Err.Description)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
