' Runs a DevExpress entry form for production work sheets: a searchable header list plus two
' detail grids (items and employees) for the current header record. Me_Load sets up the grids,
' lookups, find bar and bindings. The find bar then fills List, and moving between records reloads
' both detail tables through DetailLoad. The shared iStatus value drives everything: 0 means no
' records, 1 browsing, 2 adding, 3 editing. Add, edit and delete first pass through ClickBef,
' which checks the lock date; saving validates the header and then the details before writing them
' under one session id.
Imports System.ComponentModel
Imports DevExpress.XtraTab
Imports DevExpress.Utils

Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class YP_frmItemSheet3
    ''' <summary>
    ''' Holds the header list, its binding source and the item and employee detail tables that every
    ''' grid and bound control on the form reads from.
    ''' </summary>
    Private Property List As New YP_clsItemSheet
    ''' <summary>
    ''' Holds setup values. LockedDate, which ClickBef uses, is only filled after IniForm calls
    ''' DataGet.
    ''' </summary>
    Private Property Setup As New YP_clsSetup

#Region "Grid List"
    ''' <summary>
    ''' Lays out the header list grid from the saved "YPO" layout and fills the department lookup
    ''' from a copy of the shared department table, so edits to the lookup never touch that table.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock() = DockStyle.Fill
        '
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = "YPO"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
        '
        Dim slk As New CL_slkDepartList
        With slk
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        slkDepartID.Properties.AllowMouseWheel = False
    End Sub
    ''' <summary>
    ''' Adds a default filter of records created by the logged-in user, loads the saved "YPO"
    ''' filters and runs one search at once, so the list opens already filled.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim iFind As New JS_Find
        With iFind
            .DataField = "CreatorID"
            .DataFunc = "Like"
            .DataValue = JS_LoginID
        End With
        '
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(iFind)
            .FindLoad("YPO")
            .Find()
        End With
        '
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Adds the section name to the list caption according to the three-letter TransID that Me_Load
    ''' takes from the menu id. For example, a menu id starting "YPW" adds the weaving suffix. Any
    ''' code not listed leaves the caption unchanged.
    ''' </summary>
    Private Sub IniForm()
        Setup.DataGet()
        Select Case List.TransID
            Case "YPY" : grbList.Text += ": SỢI"
            Case "YPW" : grbList.Text += ": DỆT"
            Case "YPC" : grbList.Text += ": TRÁNG"
            Case "YPF" : grbList.Text += ": IN FLEXO"
            Case "YPM" : grbList.Text += ": IN MÀNG"
            Case "YPS" : grbList.Text += ": Hàng cắt và Lộn"
            Case "YPE" : grbList.Text += ": HOÀN TẤT"
            Case "YPR" : grbList.Text += ": TẠO HẠT"
        End Select
    End Sub
    ''' <summary>
    ''' Binds the header controls to the current row of List.ListBind, so moving the binding
    ''' position updates every control. The hidden txtMRowID then raises TextChanged, which reloads
    ''' the details.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        optShift.DataBindings.Add(New Binding("EditValue", List.ListBind, "ShiftSub", True))
        cldWorkDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "WorkDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' Reloads the header rows with the find bar's WHERE text and points both the list grid and the
    ''' action bar at the same binding source, so they share one position.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' With bStep 1, checks only the header (department, and shift being one of the four allowed
    ''' codes); callers use that before touching detail rows. With bStep 0, also runs IsCheckDetail
    ''' and requires the first memo. List.ListWrite runs first so the values being checked are the
    ''' ones held in List.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        '
        List.ListWrite()
        List.iSave = iStatus
        '
        If JS_ErrorValidate(slkDepartID, "") Then Return False
        '
        If Not ({"1N1", "1N2", "2D1", "2D2"}).Contains(optShift.EditValue) Then
            JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        '
        If bStep = 1 Then Return True
        '
        'Validate chi tiet
        If Not IsCheckDetail() Then Return False
        '
        'Validate ghi Chu
        If JS_ErrorValidate(txtMemo1, "") Then Return False
        '
        Return True
    End Function
#End Region

#Region "Detail"
    ''' <summary>
    ''' Skipped until the form has been shown, because txtMRowID and tab events can fire during
    ''' loading. isTemp is passed to both the item load and the employee load.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Return
        List.DetailLoad(isTemp)
        List.EmpLoad(isTemp)
        dgcItem.DataSource = List.DetailData
        dgcEmp.DataSource = List.EmpData
    End Sub
    ''' <summary>
    ''' Sets up both detail grids. Each lookup column's editor is found by column name and filled.
    ''' Most read unlocked records from the database; the item and unit lists come from shared
    ''' in-memory tables.
    ''' </summary>
    Private Sub GridDetail()
        'Master Detail --------------------------------------------------------
        Dim BandLayout As New Libs.JS_BandLayout
        With BandLayout
            .GridID = "YPGD"
            .BandGrid = dgbItem
            .Layout()
        End With
        '
        With dgbItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
        '
        'Model
        Dim ModelID As JS_SearchX = TryCast(dgbItem.Columns("ModelID").ColumnEdit, JS_SearchX)
        Dim Model As New EM_slkModel
        With Model
            .SearchX = ModelID
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With
        '
        'Chuyền sản xuất
        Dim ProdLineID As JS_SearchX = TryCast(dgbItem.Columns("ProdLineID").ColumnEdit, JS_SearchX)
        Dim ProdLine As New EM_slkProdLine
        With ProdLine
            .SearchX = ProdLineID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '
        'Máy
        Dim MachineID As JS_SearchX = TryCast(dgbItem.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim Machine As New EM_slkMachine
        With Machine
            .SearchX = MachineID
            ' Machines are limited to unlocked ones with IsCap set. dgbDetail_ShowingEditor
            ' narrows them further to the header department.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        '
        Dim SeriesID As JS_SearchX = TryCast(dgbItem.Columns("SeriesID").ColumnEdit, JS_SearchX)
        Dim Series As New CL_slkItemSeries
        With Series
            .SearchX = SeriesID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '
        Dim Item As New CL_slkItemList
        Dim ItemID As JS_SearchX = TryCast(dgbItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        ' Keeps only item rows whose iItem byte is 0, 7, 8 or 9, then turns the query back into a
        ' table with the shape of JS_dtItem for the lookup.
        Dim ItemRows = From row In JS_dtItem Where {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem")) _
                       Select row
        With Item
            .SearchX = ItemID
            .DataSet(JS_Linq2Table(ItemRows, JS_dtItem))
        End With
        '
        Dim StepID As JS_SearchX = TryCast(dgbItem.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim pmStep As New CL_slkPMStep
        With pmStep
            .SearchX = StepID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        '
        Dim UnitID As JS_ComboX = TryCast(dgbItem.Columns("SalaUMID").ColumnEdit, JS_ComboX)
        Dim Unit As New CL_cmbItemUM
        With Unit
            .ComboX = UnitID
            .DataSet(JS_dtUnit.Copy)
        End With
        dgcEmp.Dock() = DockStyle.Fill
        Dim BandLayout2 As New Libs.JS_BandLayout
        With BandLayout2
            .GridID = "YPGE"
            .BandGrid = dgbEmp
            .Layout()
        End With
        '
        With dgbEmp
            ' New employee rows cannot be typed in. They come only from btnEmp_Click or from the
            ' load, although rows can still be deleted.
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
    End Sub
    ''' <summary>
    ''' AcceptChanges is called first, so every detail row starts out unchanged before the checks.
    ''' Empty item or employee grids fail at once and switch to the matching tab. Otherwise item
    ''' rows with SalaQty 0 are skipped, and any other row with an empty SalaUMID gets a cell error.
    ''' The SalaUMID column is also made visible so the user can see the error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsTrue As Boolean = True
        dgbItem.ErrorReset()
        List.DetailData.AcceptChanges()
        '
        If dgbItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết mặt hàng."
                .Msg2 = "Please input detail"
            End With
            '
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = page1
            Return False
        End If
        If dgbEmp.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên được chia công."
                .Msg2 = "Please input detail"
            End With
            '
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = page2
            Return False
        End If
        '
        'Kiểm tra chi tiết
        For Each row As DataRow In List.DetailData.Rows
            row.ClearErrors()
            If row("SalaQty") = 0 Then Continue For
            '
            If row("SalaUMID").Equals("") Then
                row.SetColumnError("SalaUMID", "Ô (cell) này bắt buộc nhập")
                dgbItem.Columns("SalaUMID").Visible = True
            End If
            If row.HasErrors Then row.RowError() = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        '
        'Kiểm tra chi tiết
        For Each row As DataRow In List.EmpData.Rows
            row.ClearErrors()
            If row.HasErrors Then row.RowError() = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        '
        If List.DetailData.HasErrors Then IsTrue = False
        If List.EmpData.HasErrors Then IsTrue = False
        Return IsTrue
    End Function
#End Region

#Region "Gird Detail Event"
    ''' <summary>
    ''' Appends a blank item row only while adding or editing (iStatus above 1). If the grid already
    ''' has rows, the focused row must be the last one and have a non-zero SalaQty. For example,
    ''' with 3 rows, focus on handle 2 and SalaQty 5 adds a row; focus on handle 1, or SalaQty 0,
    ''' adds nothing.
    ''' </summary>
    Private Sub DetailNew()
        If iStatus <= 1 Then Return
        If List.DetailData Is Nothing Then Return
        ' Commits pending detail edits before reading row counts and cell values.
        List.DetailData.AcceptChanges()
        '
        If dgbItem.RowCount <= 0 Then
        Else
            If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Return
            If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "SalaQty") = 0 Then Return
        End If
        '
        List.DetailNew()
    End Sub
    Private Sub dgbDetail_Click(sender As Object, e As EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Return
        ' Header checks must pass before a blank detail row is offered, so details are never
        ' started without a department and shift.
        If Not BefSave(1) Then Return
        '
        DetailNew()
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        DetailNew()
    End Sub
    ''' <summary>
    ''' When a lookup column changes, the chosen key is looked up in that column's editor and its
    ''' name columns are copied into the row. Series, item and step also set SalaUMID. Series and
    ''' step use the source UMID; item uses UMID1. Whichever of these was picked last sets the unit.
    ''' Entering a quantity may add the next blank row through DetailNew.
    ''' </summary>
    Private Sub dgbDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Return
        Dim row As DataRow
        row = dgbItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Return
        '
        Select Case e.Column.Name
            Case "ModelID", "ProdLineID", "MachineID", "SeriesID", "ItemID", "StepID"
                Dim ItemIDOld As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If ItemIDOld Is Nothing Then Return
                '
                Dim Val1 As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim Val As Object = ItemIDOld.GetRowByKeyValue(Val1)
                '
                If Val Is Nothing Then Return
                '
                Select Case e.Column.Name
                    Case "ModelID"
                        With row
                            .Item("ModelName1") = Val.Item("ModelName1")
                        End With
                    Case "ProdLineID"
                        With row
                            .Item("ProdLineName1") = Val.Item("ProdLineName1")
                        End With
                    Case "MachineID"
                        With row
                            .Item("MachineName1") = Val.Item("MachineName1")
                        End With
                    Case "SeriesID"
                        With row
                            .Item("SeriesName1") = Val.Item("SeriesName1")
                            .Item("SalaUMID") = Val.Item("UMID")
                        End With
                    Case "ItemID"
                        With row
                            .Item("ItemName1") = Val.Item("ItemName1")
                            .Item("SalaUMID") = Val.Item("UMID1")
                        End With
                    Case "StepID"
                        With row
                            .Item("StepName1") = Val.Item("StepName1")
                            .Item("SalaUMID") = Val.Item("UMID")
                        End With
                End Select
            Case "SalaQty"
                DetailNew()
        End Select
    End Sub
    ''' <summary>
    ''' Before a machine cell opens for editing, limits the machine list to rows whose DepartID
    ''' equals the department typed in the header.
    ''' </summary>
    Private Sub dgbDetail_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        If iStatus <= 1 Then Return
        Select Case dgbItem.FocusedColumn.Name
            Case "MachineID"
                Dim MachineID As JS_SearchX = TryCast(dgbItem.Columns(dgbItem.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                MachineID.Filter = New DevExpress.Data.Filtering.InOperator("DepartID", {slkDepartID.Text})
        End Select
    End Sub
    ''' <summary>
    ''' Blanks RowID on a copied row so the copy does not carry the source row's id.
    ''' </summary>
    Private Sub dgbDetail_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.RowCopied
        Dim row As DataRow = TryCast(sender, DataRow)
        With row
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub
#End Region

#Region "Form Event"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Walks every page of tabList and, inside each, every page of tabCommon and tabDetail,
    ''' counting down. So each page is selected once, and every tab control ends on its first page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        '
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8 : dgcItem.SetFocus()
        End Select
    End Sub
    ''' <summary>
    ''' The order matters here. TransID is taken from the first three characters of the menu id
    ''' before IniForm reads it (a menu id shorter than three characters would make Substring
    ''' throw). The grids and lookups are also set up before the find bar runs its first search.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        List.TransID = List.MenuID.Substring(0, 3)
        '
        GridList()
        GridDetail()
        IniForm()
        FindBarLoad()
        DataBind()
        ' The id box stays bound but has zero width, so it is not seen yet still raises
        ' TextChanged when the record changes.
        txtMRowID.Width = 0
        '
        'Events Save
        AddHandler JS_ActionBar1.ClickSaveBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickEditBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickDelBef, AddressOf ClickBef
        '
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "tab event"
    ''' <summary>
    ''' Reloads details when the current record's id changes, but only while browsing and only while
    ''' the document tab is shown; during add or edit the detail tables being entered are kept.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not tabList.SelectedTabPage Is pageDoc Then Return
        DetailLoad(False)
    End Sub
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case CType(tabList.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name
            Case pageList.Name
                ' The list filter is active only while browsing. During add or edit it is switched
                ' off so the new or edited row cannot be filtered out of the binding.
                dgvList.ActiveFilterEnabled = iStatus <= 1
                Return
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad(False)
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source resets the state to 1 if rows exist, or to 0 if the list is empty.
        iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

#Region "Find Sumary event"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "CustomButtonClick - Tasks and Logs"
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks open only while browsing a saved record, using its MRowID as both the
                ' record id and the entry id.
                If iStatus <> 1 Then Return
                Dim iTask As New AP_clsTasks
                With iTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMRowID.Text
                End With
                '
                AP_ShowTaskPanel(iTask)
        End Select
    End Sub
#End Region

#Region "ClickBef"
    ''' <summary>
    ''' DateDiff counts whole days from LockedDate to the work date. A work date on the lock day
    ''' gives 0 and one before it gives a negative number; both are denied. The day after gives 1
    ''' and is allowed. Denial is signalled by setting the sender's Tag to "Deny", which ClickEdit
    ''' and ClickDel check.
    ''' </summary>
    Private Sub ClickBef(sender As Object, e As EventArgs)
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub
#End Region

#Region "Action Bar Click"
    ''' <summary>
    ''' Switches to add mode before ListAdd so the filter cannot hide the new row. DetailLoad is
    ''' called explicitly because the detail reload in the tab and id handlers is skipped while
    ''' iStatus is above 1.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub
    ''' <summary>
    ''' After a delete, the binding position is put back where it was, or on the last row when the
    ''' old position is now past the end. For example, if position 4 is deleted out of 5 rows, 4
    ''' rows remain and MoveLast lands on position 3. Details are reloaded here only when the list
    ''' became empty; otherwise the position change drives the reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Return
        If Not List.ListDel() Then Return
        '
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position() = JS_ActionBar1.PositionOld
        End If
        '
        If iStatus <> 0 Then Return
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        '
        List.ListEdit()
        iStatus = 3
    End Sub
    ''' <summary>
    ''' Fills the selected list under a fresh session id, first clearing any earlier rows for that
    ''' session. Checked rows in the list are used, or the current record when none are checked.
    ''' Printing happens only if that selection saves.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = JS_NewID()
        Dim SelectedList As New CZ_clsSelectedList
        With SelectedList
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()
            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
                .DataAdd()
            Else
                For Each row As DataRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = row.Item("MRowID")
                    .EntryID = row.Item("MRowID")
                    .DataAdd()
                Next
            End If
            If .DataSave() Then List.ListPrint()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
    End Sub
    ''' <summary>
    ''' Runs full validation, then saves the item details, the employees and the header under one
    ''' new session id, stopping at the first save that fails. Only a header save that succeeds
    ''' returns to browsing and reloads the saved details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return
        With List
            .SessionID = JS_NewID()
            '
            If Not .DetailSave() Then Return
            If Not .EmpSave() Then Return
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                DetailLoad(False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the unsaved row. If it was the only row (ListCount 1), the state
    ''' becomes 0, otherwise 1. Undoing an edit rejects the changes to the header table. If the
    ''' binding is already at the old position, details are reloaded directly; otherwise moving the
    ''' position triggers the reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                '
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        '
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
#End Region

#Region "Action Bar Status"
    ''' <summary>
    ''' Every state change clears error marks and closes the tools popup. The list and find bar are
    ''' usable only when CanClose allows. Both detail grids become editable only in add or edit
    ''' mode, with their filters and sorting reset.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        '
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        '
        With dgbItem
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgbEmp
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        '
        Select Case iStatus
            Case 1 ' Kết thúc
            Case 2 ' Mới
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
            Case 3 ' Sửa
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
        End Select
    End Sub
#End Region

#Region "MenuClick"
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Copy needs Add to be enabled and at least one record. After ListCopy, every item and
    ''' employee row has its RowID blanked and the edit ended, so the copies carry no ids from the
    ''' source document.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False OrElse iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        '
        For Each row In List.DetailData.Rows
            With row
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
        '
        For Each row In List.EmpData.Rows
            With row
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub
#End Region

#Region "Button Tools "
    ''' <summary>
    ''' Toggles the tools popup over the current detail tab. The import and employee buttons are
    ''' enabled only while adding or editing, and this is checked each time the popup opens.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
            btnEmp.Enabled = iStatus > 1
        End If
    End Sub
    ''' <summary>
    ''' Header checks must pass before import. Outer-click closing is turned off while the dialog is
    ''' open and turned back on at the end.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        '
        Dim frm As New AP_ImportExcel With {.Excel = "YPG.xlsx"}
        If frm.ShowDialog() = DialogResult.OK Then
            ' On success, execution also falls through to L0, so the wait form is always closed.
            ' An error jumps to L0 and skips rebinding the grid and closing the popup, and its
            ' description goes to the action bar.
            On Error GoTo L0
            JS_WaitFormShow()
            List.DetailExcel()
            dgcItem.DataSource = List.DetailData
            flpTools.HidePopup()
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
        End If
        '
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Opens a multi-select employee picker, pre-filtered to the header department and limited to
    ''' rows with IsQuited 0. Each confirmed pick is appended to EmpData with rate and hours set to
    ''' 0. A person picked again is added as another row.
    ''' </summary>
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        '
        Dim iFind As New JS_Find With {.DataField = "DepartID3", .DataFunc = "Like", .DataValue = slkDepartID.Text}
        Dim frm As New AP_frmPrintList
        With frm
            .FindDefault.Add(iFind)
            .IsFindWhenOpen = True
            .Listed.IsMultiSelect = True
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
            'Chấp nhận
            If .ShowDialog() = DialogResult.OK Then
                Dim dt As DataTable = .Listed.DataSaved
                For Each row As DataRow In dt.Rows
                    Dim rowE As DataRow = List.EmpData.NewRow()
                    ' Clears nulls in the new row before it is filled, so the columns that are not
                    ' set here do not stay null.
                    JS_FixNull(rowE)
                    With rowE
                        .Item("EmpRowID") = row("EmpRowID")
                        .Item("EmpID") = row("PrintID")
                        .Item("EmpName") = row("PrintName")
                        .Item("SalaRate") = 0
                        .Item("SalaHour") = 0
                    End With
                    List.EmpData.Rows.Add(rowE)
                Next
            End If
        End With
        '
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
