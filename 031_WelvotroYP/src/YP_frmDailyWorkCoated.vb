' Loads, edits and saves one day's coated-production record for a chosen department, machine
' category, model, line and machine lists, date and shift. The form shows it in an item grid
' (dgbItem) and an employee grid (dgvEmp). Me_Load runs IniForm first and then wires the action
' bar. Loading runs BefLoad (validation plus OptionSave), then ScheGet, which fills the
' Work.WorkEmp.Daily header and needs a non-empty MRowID, then Work.ItemLoad and WorkEmp.EmpLoad,
' and only then binds both grids. Saving takes a fresh SessionID, saves the picker selections,
' validates, and then saves items, employees and the coated data in that order before reloading.
' iStatus above 1 is treated as editable throughout: grids become writable, and cell handlers and
' header buttons act only in that state.
Imports System.ComponentModel
Imports Welvotro.Libs

Public Class YP_frmDailyWorkCoated
    ''' <summary>
    ''' Holds ItemData and WorkEmp.EmpData, the tables both grids bind to, plus the Daily header
    ''' whose MRowID keys the loaded record.
    ''' </summary>
    Private Property Work As YP_clsDailyWorkCoated = New YP_clsDailyWorkCoated()
    ''' <summary>
    ''' Supplies the default department, category and line, the lookup filters, LockedDate and
    ''' IsWorkQty; it is filled by DataGet in IniForm before any of these are read.
    ''' </summary>
    Private Property Setup As YP_clsSetup = New YP_clsSetup()
    ''' <summary>
    ''' Set true only when all four load steps in ItemLoad succeed; ClickEdit relies on it to decide
    ''' whether to enter edit status.
    ''' </summary>
    Private bItemLoaded As Boolean = False

    ''' <summary>
    ''' Two unit calculators configured in IniForm: QtyCalc1 converts between the IV quantity pair,
    ''' QtyCalc2 between the adjustment pair.
    ''' </summary>
    Private Property QtyCalc1 As AP.AP_QtyCalc = New AP.AP_QtyCalc() With {.QtyUM3 = ""}
    Private Property QtyCalc2 As AP.AP_QtyCalc = New AP.AP_QtyCalc() With {.QtyUM3 = ""}
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()

        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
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
        End With

        ' The StepID lookup only offers unlocked steps, and mouse-wheel changes are turned off so
        ' scrolling the grid cannot alter a value.
        Dim m As Libs.JS_SearchX = TryCast(dgbItem.Columns("StepID").ColumnEdit, Libs.JS_SearchX)
        Dim bStepID As New CL.CL_slkPMStep With {.SearchX = m}
        bStepID.Where = " WHERE (IsLocked=0)"
        bStepID.DataLoad()
        m.AllowMouseWheel = False

        dgcEmp.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "YPWCE"
            .GridView = dgvEmp
            .Layout()
        End With
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        Dim p As Libs.JS_SearchX = TryCast(dgvEmp.Columns("ProdLineID").ColumnEdit, Libs.JS_SearchX)
        Dim bProdLine As New CL.EM_slkProdLine With {.SearchX = p}
        bProdLine.Where = " WHERE (IsLocked=0)"
        bProdLine.DataLoad()
        p.AllowMouseWheel = False

        Dim e As Libs.JS_SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, Libs.JS_SearchX)
        Dim bEmp As New CL.HR_slkEmp2List With {.SearchX = e}
        bEmp.Where = " WHERE (IsLocked=0)"
        ' The employee lookup is filled from the shared JS_dtEmp2 table instead of querying again.
        bEmp.DataSet(JS_Common.JS_dtEmp2)
        e.AllowMouseWheel = False

        Dim o As Libs.JS_ComboX = TryCast(dgvEmp.Columns("KindID").ColumnEdit, Libs.JS_ComboX)
        ' Loads the kind list, then removes four codes so they cannot be picked on this form.
        With New CL.AP_cmbSystemList With {.ComboX = o, .FilterID = "KindID"}
            .DataLoad()
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        With New CL.CL_slkDepartList
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            ' DataTable.Copy gives this lookup its own table, so filtering it does not touch the
            ' shared JS_dtDepart.
            .DataSet(JS_Common.JS_dtDepart.Copy())
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        With New CL.EM_slkMacCate With {.Search = slkMacCateID}
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        ' These Except values are only the starting filters; the BefFind handlers replace the
        ' model and machine filters at search time with ones narrowed by category or line.
        With AP_ModelListed1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
            .Text = Setup.ProdLineID
        End With

        With AP_Machine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        ' Each calculator is pointed at its pair of columns; dgbItem_CellValueChanged picks which
        ' one to call based on the edited column.
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
        End With
        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With
        cldWorkDate.DateTime = Today
        ' Starting at status 1 keeps both grids read-only until the user explicitly enters edit
        ' mode.
        iStatus = 1
    End Sub
    ''' <summary>
    ''' Salary quantity is the IV quantity plus the adjustment for each unit, e.g. QtyUM1IV 120 and
    ''' AdjQty1 -5 give SalaQty1 115.
    ''' </summary>
    Private Sub QtyCalc(Row As DataRow)
        With Row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub
    ''' <summary>
    ''' Stamps the current Daily SessionID on all three pickers so their selections are stored under
    ''' the same session as the record, then saves them in order and stops at the first failure.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID

        If Not AP_ModelListed1.DataSave() Then Return False
        If Not AP_ProdLine1.DataSave() Then Return False
        If Not AP_Machine1.DataSave() Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Clears old error marks, then validates the two lookups and the shift; both lookups are
    ''' checked before being combined so each one gets its own error mark. Picker selections are
    ''' saved only when every check passes.
    ''' </summary>
    Private Function BefLoad() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Dim bError1 = JS_Funs.JS_ErrorValidate(slkMacCateID, "")
        Dim bError2 = JS_Funs.JS_ErrorValidate(slkDepartID, "")
        If bError1 OrElse bError2 Then Return False

        ' Only these four shift codes are accepted; an empty option group converts to an empty
        ' string and fails the check.
        Dim iLst As String() = {"1N1", "1N2", "2D1", "2D2"}
        If Not iLst.Contains(CStr(optShift.EditValue)) Then
            JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        If Not OptionSave() Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Final checks before saving: at least one employee row, no flagged item rows, and required
    ''' fields on every employee row that has an EmpID. On failure it switches to the tab holding
    ''' the problem.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        If Work.WorkEmp.EmpData.Rows.Count <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên sản xuất."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg

            tabGrid.SelectedTabPage = page2
            Return False
        End If

        For Each Row As DataRow In Work.ItemData.Rows
            Row.ClearErrors()
            ' Item rows with a zero first-unit IV quantity are skipped; the others get a row-level
            ' message if any of their cells carry errors.
            If Row.Item("QtyUM1IV") = 0 Then Continue For
            If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If Work.ItemData.HasErrors Then
            tabGrid.SelectedTabPage = page1
            Return False
        End If

        ' Commits row states first, which drops deleted rows from the table, so the loop below
        ' does not read a deleted row.
        Work.WorkEmp.EmpData.AcceptChanges()
        For Each Row As DataRow In Work.WorkEmp.EmpData.Rows
            Row.ClearErrors()
            ' Rows with a blank EmpID, such as the trailing blank row added by EmpNew, are not
            ' validated.
            If Row("EmpID").Equals("") Then Continue For

            If Row.Item("ProdLineID").Equals("") Then
                Row.SetColumnError("ProdLineID", "Ô (cell) này bắt buộc nhập")
                ' The column is made visible so the error mark shows even if the user had hidden
                ' it.
                dgvEmp.Columns("ProdLineID").Visible = True
            End If
            ' EmpRowID is filled from the employee lookup, so a missing value is reported on the
            ' EmpID column the user actually edits.
            If Row.Item("EmpRowID").Equals("") Then
                Row.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                dgvEmp.Columns("EmpID").Visible = True
            End If
            If Row.Item("KindID").Equals("") Then
                Row.SetColumnError("KindID", "Ô (cell) này bắt buộc nhập")
                dgvEmp.Columns("KindID").Visible = True
            End If

            If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If Work.WorkEmp.EmpData.HasErrors Then
            tabGrid.SelectedTabPage = page2
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Copies the on-screen keys into the Daily header and queries it. TransID is the first three
    ''' characters of MenuID and ShiftCode the first two of the shift, e.g. "2D1" gives "2D". An
    ''' empty MRowID after DataGet means no matching record, and loading stops.
    ''' </summary>
    Private Function ScheGet() As Boolean
        Work.MenuID = MenuAllow.MenuID
        With Work.WorkEmp.Daily
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .DepartID = slkDepartID.Text
            .MacCateID = slkMacCateID.Text
            .ModelID = AP_ModelListed1.Text
            .ProdLineID = AP_ProdLine1.Text
            .MachineID = AP_Machine1.Text
            .WorkDate = CDate(cldWorkDate.Text)
            .ShiftSub = CStr(optShift.EditValue)
            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()
            If .MRowID.Equals("") Then Return False
        End With
        Return True
    End Function
    Private Sub ItemLoad()
        ' Cleared first so that any failed step below leaves the flag false.
        bItemLoaded = False
        If Not BefLoad() Then Return
        If Not ScheGet() Then Return
        If Not Work.ItemLoad() Then Return
        If Not Work.WorkEmp.EmpLoad() Then Return
        bItemLoaded = True

        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()

        dgcEmp.DataSource = Work.WorkEmp.EmpData
        dgvEmp.ExpandAllGroups()

        ' Once items are shown, the option panel auto-hides to give the grids room.
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Appends one blank employee row for entry, only in edit status. It does nothing when the
    ''' focus is above the last row or the last row still has no EmpID, so at most one blank
    ''' trailing row exists; with an empty grid a row is always added.
    ''' </summary>
    Private Sub EmpNew()
        If iStatus <= 1 Then Return
        If Work.WorkEmp.EmpData Is Nothing Then Return

        Work.WorkEmp.EmpData.AcceptChanges()
        dgvEmp.UpdateTotalSummary()
        If dgvEmp.RowCount > 0 Then
            If dgvEmp.FocusedRowHandle < dgvEmp.RowCount - 1 Then Return
            If dgvEmp.GetRowCellValue(dgvEmp.FocusedRowHandle, "EmpID").Equals("") Then Return
        End If

        Dim Row = Work.WorkEmp.EmpNew()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IniForm must run before the handlers are attached, since they use the lookups and Setup
        ' values it prepares. Print and Undo both simply reload.
        IniForm()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickLoad

        AddHandler JS_ActionBar1.ClickEditBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickDelBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickEdit, AddressOf ClickEdit
        AddHandler JS_ActionBar1.ClickDel, AddressOf ClickDel
        AddHandler JS_ActionBar1.ClickUndo, AddressOf ClickLoad
        AddHandler JS_ActionBar1.ClickSave, AddressOf ClickSave
        AddHandler JS_ActionBar1.StatusChanged, AddressOf iStatusChanged
    End Sub
    Private Sub ClickLoad(sender As Object, e As EventArgs)
        ItemLoad()
    End Sub
    ''' <summary>
    ''' Runs before edit and delete. DateDiff counts days from LockedDate to the work date, and only
    ''' a positive result lets the action proceed: locked to the 10th, a work date of the 10th gives
    ''' 0 and is denied, while the 11th gives 1 and is allowed.
    ''' </summary>
    Private Sub ClickBef(sender As Object, e As EventArgs)
        Dim iDay As Long = DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime)
        If iDay > 0 Then Return

        JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
        ' The Deny tag on the sender marks the request as refused.
        sender.Tag = "Deny"
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs)
        If Not BefLoad() Then Return

        ' Editing requires a prior successful load: a found header and at least one item row.
        If Work.WorkEmp.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu." : Return
        ' Reloads fresh data before editing; status moves to 3 only if that reload fully
        ' succeeded.
        ItemLoad()
        If Not bItemLoaded Then Return

        iStatus = 3
    End Sub
    Private Sub ClickDel(sender As Object, e As EventArgs)
        If AP.Func.AP_ConfirmAlert() <> DialogResult.OK Then Return

        ' Reloads only when the delete reports success, so the grids show the database state
        ' afterwards.
        If Work.ItemDel Then ItemLoad()
    End Sub
    Private Sub ClickSave(sender As Object, e As EventArgs)
        ' A new SessionID is taken before OptionSave so this save's picker selections are stored
        ' under their own session.
        Work.WorkEmp.Daily.SessionID = JS_Funs.JS_NewID
        If Not OptionSave() Then Return
        If Not BefSave() Then Return
        If Not Work.ItemSave Then Return
        If Not Work.WorkEmp.EmpSave() Then Return
        If Not Work.CoatedSave() Then Return
        ' Reloads after every successful save so both grids reflect the stored data.
        ItemLoad()
    End Sub

    Private Sub iStatusChanged(sender As Object, e As EventArgs)
        ' The option area is enabled according to CanClose, and both grids are writable only above
        ' status 1; sorting is cleared and the auto-filter row shown on every status change.
        scrOption.Enabled = Me.CanClose()

        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With

        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With


    End Sub

    Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
        ' The filter is applied just before the popup opens, so it uses Setup's current department
        ' filter.
        slkDepartID.Filter = Setup.DepartFilter
    End Sub

    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter
    End Sub

    ''' <summary>
    ''' Changing date, department, category or shift empties both tables, so rows loaded under the
    ''' old keys cannot be saved under the new ones. The Nothing check covers changes made before
    ''' the first load.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles cldWorkDate.EditValueChanged, slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged, optShift.EditValueChanged
        If Work.ItemData Is Nothing Then Return
        Work.ItemData.Rows.Clear()
        Work.WorkEmp.EmpData.Rows.Clear()
    End Sub

    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Status 1 when items were loaded, 0 when none.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)


    End Sub
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Model search is limited to the selected machine category; single quotes are doubled so
        ' the typed text stays inside the quoted literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
    End Sub

    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            Dim ilst As String() = {"", "%", "<LISTED>"}
            ' An empty, "%" or "<LISTED>" line value is treated as no single line, so machines are
            ' filtered by category; otherwise they are filtered by that line.
            If ilst.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
            End If
        End With
    End Sub
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Header buttons act only in edit status and need a focused item row, because its MRowID
        ' is stamped on the employee rows added below.
        If iStatus <= 1 Then Return

        Dim ItemRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If ItemRow Is Nothing Then Return

        Select Case e.Button.Tag
            Case "Emp"
                ' The picker opens already searched by the current department, with multi-select
                ' on and only employees whose IsQuited is 0.
                Dim F As New Libs.JS_Find With {.DataField = "DepartID3", .DataFunc = "Like", .DataValue = slkDepartID.Text}
                Using frm As New AP.AP_frmPrintList
                With frm
                    .FindDefault.Add(F)
                    .IsFindWhenOpen = True

                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "HRE"
                    .Listed.FilterID = "HRE"
                    .Listed.Except = "(IsQuited=0)"
                    If .ShowDialog = DialogResult.OK Then
                        Dim Dt = .Listed.DataSaved
                        For Each Row As DataRow In Dt.Rows
                            Dim NewRow As DataRow = Work.WorkEmp.EmpData.NewRow()
                            ' JS_FixNull runs before filling, so the new row's remaining columns
                            ' are set before the assigned values go in; every picked employee gets
                            ' kind P1.
                            Libs.JS_Data.JS_FixNull(NewRow)
                            With NewRow
                                .Item("MRowID") = ItemRow("MRowID")
                                .Item("EmpRowID") = Row.Item("EmpRowID")
                                .Item("EmpID") = Row.Item("PrintID")
                                .Item("EmpName") = Row.Item("PrintName")
                                .Item("KindID") = "P1"
                            End With
                            Work.WorkEmp.EmpData.Rows.Add(NewRow)
                        Next
                        tabGrid.SelectedTabPage = page2
                    End If
                End With
                End Using
            Case "Excel"
                Using frm As New Libs.AP_ImportExcel With {.Excel = "YPWEE.xlsx"}
                If frm.ShowDialog = DialogResult.OK Then
                    Libs.JS_Funs.JS_WaitFormShow()
                    ' The wait form is closed on both the failure and the success path.
                    If Not Work.WorkEmp.EmpExcel() Then Libs.JS_Funs.JS_WaitFormClose() : Return
                    dgcEmp.DataSource = Work.WorkEmp.EmpData
                    Libs.JS_Funs.JS_WaitFormClose()
                    tabGrid.SelectedTabPage = page2
                End If
                End Using
            Case "IV"
                ' Copies the MF quantities into the IV columns for every item row and recomputes
                ' the salary quantities.
                For Each Row As DataRow In Work.ItemData.Rows
                    Row.Item("QtyUM1IV") = Row.Item("QtyUM1MF")
                    Row.Item("QtyUM2IV") = Row.Item("QtyUM2MF")
                    QtyCalc(Row)
                Next
                tabGrid.SelectedTabPage = page1
        End Select
    End Sub

    
    Private Sub dgbItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim ItemRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If ItemRow Is Nothing Then Return
        Dim ColName As String = dgbItem.FocusedColumn.Name

        Select Case ColName
            Case "QtyUM1IV", "QtyUM2IV"
                ' The IV quantity columns can be edited only when Setup.IsWorkQty is set; other
                ' columns are not affected here.
                e.Cancel = Not Setup.IsWorkQty
        End Select
    End Sub

    ''' <summary>
    ''' In edit status, a StepID change refreshes StepName1 from the lookup row, or blanks it if
    ''' none is found. Quantity changes first run the matching unit calculator on that pair, then
    ''' recompute the salary quantities.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Return

        Dim Row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        ' A cell cleared to DBNull triggers no lookup or calculation.
        If Row.Item(e.Column.Name) Is DBNull.Value Then Return

        Select Case e.Column.Name
            Case "StepID"
                Dim m As Libs.JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If m Is Nothing Then Return
                Dim ID As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim mRow = m.GetRowByKeyValue(ID)
                If mRow Is Nothing Then
                    Row.Item("StepName1") = ""
                Else
                    Row.Item("StepName1") = mRow.Item("StepName1")
                End If
            Case "QtyUM1IV", "QtyUM2IV"
                QtyCalc1.CalcQty(Row, e.Column.Name)
                QtyCalc(Row)
            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(Row, e.Column.Name)
                QtyCalc(Row)
        End Select
    End Sub

    ''' <summary>
    ''' In edit status, a line change refreshes ProdLineName1, and an employee change refreshes
    ''' EmpRowID and EmpName from the lookup, blanking them if no row matches. A new employee with a
    ''' blank kind gets P1, and EmpNew is called afterwards to add the next blank row.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= 1 Then Return

        Dim Row As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If Row.Item(e.Column.Name) Is DBNull.Value Then Return

        Select Case e.Column.Name
            Case "ProdLineID", "EmpID"
                Dim m As Libs.JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If m Is Nothing Then Return
                Dim ID As String = dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim mRow = m.GetRowByKeyValue(ID)

                Select Case e.Column.Name
                    Case "ProdLineID"
                        If mRow Is Nothing Then
                            Row.Item("ProdLineName1") = ""
                        Else
                            Row.Item("ProdLineName1") = mRow.Item("ProdLineName1")
                        End If
                    Case "EmpID"
                        If mRow Is Nothing Then
                            Row.Item("EmpRowID") = ""
                            Row.Item("EmpName") = ""
                        Else
                            Row.Item("EmpRowID") = mRow.Item("EmpRowID")
                            Row.Item("EmpName") = mRow.Item("EmpName")
                            If Row.Item("KindID").Equals("") Then Row.Item("KindID") = "P1"
                        End If

                        EmpNew()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Lookup filters are set each time an editor opens: lines by Setup's filter, employees by the
    ''' current department through DepartID3.
    ''' </summary>
    Private Sub dgvEmp_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvEmp.ShowingEditor
        If iStatus <= 1 Then Return

        Select Case dgvEmp.FocusedColumn.Name
            Case "ProdLineID"
                Dim m As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                m.Filter = Setup.ProdLineFilter()
            Case "EmpID"
                Dim m As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                m.Filter = New DevExpress.Data.Filtering.InOperator("DepartID3", New String() {slkDepartID.Text})
        End Select
    End Sub
    ''' <summary>
    ''' Clicking the employee grid in edit status, or the grid's add-row request, makes sure a blank
    ''' entry row is available.
    ''' </summary>
    Private Sub dgvEmp_Click(sender As Object, e As EventArgs) Handles dgvEmp.Click
        If iStatus <= 1 Then Return
        EmpNew()
    End Sub

    Private Sub dgcEmp_SetAddRow() Handles dgcEmp.SetAddRow
        EmpNew()
    End Sub
End Class
