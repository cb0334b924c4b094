' A data-entry form for one day's yarn production, keyed by department, machine category, date and
' shift, with one grid for item rows and another for the employees who worked them. IniForm must
' run first: it wires the grids, the lookups and the defaults, and Me_Load registers the
' action-bar handlers only after it. A load runs BefLoad, YarnGet, Work.ItemLoad and
' Work.WorkEmp.EmpLoad in that order, stopping at the first failure, and then binds both grids. A
' save stamps a new session ID, runs OptionSave and BefSave, then saves items, employees and the
' yarn header in turn, and reloads. The grids accept edits only while iStatus is greater than 1,
' and changing any key field clears the loaded rows.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
Public Class YP_frmDailyWorkYarn
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Holds the item table, the employee table and the daily header (Work.WorkEmp.Daily) that the
    ''' load and save steps share.
    ''' </summary>
    Private Property Work As New YP_clsDailyWorkYarn
    Private Property Setup As New YP_clsSetup
    ''' <summary>
    ''' IniForm binds these two calculators to different column pairs: QtyCalc1 to QtyUM1IV/QtyUM2IV
    ''' and QtyCalc2 to AdjQty1/AdjQty2. The item grid's CellValueChanged handler picks one of them
    ''' by the edited column.
    ''' </summary>
    Private Property QtyCalc1 As New AP.AP_QtyCalc With {.QtyUM3 = ""}
    Private Property QtyCalc2 As New AP.AP_QtyCalc With {.QtyUM3 = ""}
    ''' <summary>
    ''' Sets up both grids, their lookup editors, the option controls and their defaults from Setup.
    ''' It ends with today's date and iStatus = 1, so the form opens read-only until an edit is
    ''' started.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim vBand As New Libs.JS_BandLayout
        With vBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()
        End With
        With CType(dgbItem, GridView)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        Dim vSearchStep As Libs.JS_SearchX
        ' The StepID column's editor is a search lookup filled with unlocked steps.
        ' dgbItem_CellValueChanged later reads StepName1 from it.
        vSearchStep = TryCast(CType(dgbItem, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("StepID").ColumnEdit, Libs.JS_SearchX)
        Dim vslkStep As New CL.CL_slkPMStep
        With vslkStep
            .SearchX = vSearchStep
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        vSearchStep.AllowMouseWheel = False

        With dgcEmp
            .Dock = DockStyle.Fill
        End With
        Dim vGrid As New Libs.JS_GridLayout
        With vGrid
            .GridID = "YPWYE"
            .GridView = dgvEmp
            .Layout()
        End With
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        Dim vSearchProdLine As Libs.JS_SearchX
        vSearchProdLine = TryCast(dgvEmp.Columns("ProdLineID").ColumnEdit, Libs.JS_SearchX)
        Dim vslkProdLine As New CL.EM_slkProdLine
        With vslkProdLine
            .SearchX = vSearchProdLine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        vSearchProdLine.AllowMouseWheel = False

        Dim vSearchEmp As Libs.JS_SearchX
        vSearchEmp = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, Libs.JS_SearchX)
        Dim vssEmp As New CL.HR_slkEmp2List
        With vssEmp
            .SearchX = vSearchEmp
            .Where = " WHERE (IsLocked=0)"
            ' The employee lookup is filled from a shared, already loaded employee table instead
            ' of a query.
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        vSearchEmp.AllowMouseWheel = False


        Dim vKindID As Libs.JS_ComboX = TryCast(dgvEmp.Columns("KindID").ColumnEdit, Libs.JS_ComboX)
        Dim vcmbSystemList As New CL.AP_cmbSystemList
        With vcmbSystemList
            .ComboX = vKindID
            .FilterID = "KindID"
            .DataLoad()
            ' These four kind codes are taken out of the combo, so employee rows cannot be given
            ' them.
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        Dim vSearch As New CL.CL_slkDepartList
        With vSearch
            ' The department lookup is editable only when the menu grants add or edit rights.
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            .DataSet(Libs.JS_Common.JS_dtDepart.Copy)
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        Dim vMacCate As New CL.EM_slkMacCate
        With vMacCate
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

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

        ' Each calculator is told which two columns of a row it converts between when one of them
        ' is edited.
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV" : .QtyUM2 = "QtyUM2IV"
        End With
        With QtyCalc2
            .QtyUM1 = "AdjQty1" : .QtyUM2 = "AdjQty2"
        End With

        cldWorkDate.DateTime = Today
        iStatus = 1
    End Sub
    ''' <summary>
    ''' Recomputes the SalaQty pair as the sum of the IV quantity and the adjustment. For example,
    ''' QtyUM1IV 120 and AdjQty1 -5 give SalaQty1 115. It must run after any change to either
    ''' addend.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub
    ''' <summary>
    ''' Stamps the three multi-select list controls with the current session ID and saves their
    ''' selections, so the header can refer to them by that session. A failing list returns Nothing
    ''' (False) and the lists after it are not saved. BefLoad calls this with the existing session
    ''' ID, and ClickSave calls it after creating a new one.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        If Not AP_ModelListed1.DataSave Then Return Nothing
        If Not AP_ProdLine1.DataSave Then Return Nothing
        If Not AP_Machine1.DataSave Then Return Nothing
        Return True
    End Function
    ''' <summary>
    ''' Guard for loading. It clears old error marks, requires a machine category and a department,
    ''' requires one of the four shift codes, and then saves the option lists.
    ''' </summary>
    Private Function BefLoad() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        Dim vErr As Boolean = Libs.JS_Funs.JS_ErrorValidate(slkMacCateID, "")
        ' Or rather than OrElse, so both controls are validated and marked at once.
        vErr = vErr Or Libs.JS_Funs.JS_ErrorValidate(slkDepartID, "")
        If vErr Then Return Nothing
        ' The shift value must be one of these codes. YarnGet later takes its first two characters
        ' as the shift code.
        If Not {"1N1", "1N2", "2D1", "2D2"}.Contains(optShift.EditValue) Then
            Libs.JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return Nothing
        End If
        If Not OptionSave() Then Return Nothing
        Return True
    End Function
    ''' <summary>
    ''' Guard for saving. It requires at least one employee row. It then checks each item row and
    ''' each employee row, sets per-cell errors, unhides any column holding an error so the mark can
    ''' be seen, and switches to the tab with the first failing table.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        If Not Work.WorkEmp.EmpData.Rows.Count > 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên sản xuất."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            tabGrid.SelectedTabPage = page2
            Return Nothing
        End If
        For Each vRows As DataRow In Work.ItemData.Rows
            vRows.ClearErrors()
            ' Rows with no QtyUM1IV quantity are not checked. Only rows with production need the
            ' five technical values to be positive.
            If vRows.Item("QtyUM1IV") = 0 Then Continue For
            If vRows.Item("DenierWrk") <= 0 Then
                vRows.SetColumnError("DenierWrk", "Ô (cell) này bắt buộc nhập")
                CType(dgbItem.Columns("DenierWrk"), GridColumn).Visible = True
            End If
            If vRows.Item("SpeedMac") <= 0 Then
                vRows.SetColumnError("SpeedMac", "Ô (cell) này bắt buộc nhập")
                CType(dgbItem.Columns("SpeedMac"), GridColumn).Visible = True
            End If
            If vRows.Item("SpeedRoll") <= 0 Then
                vRows.SetColumnError("SpeedRoll", "Ô (cell) này bắt buộc nhập")
                CType(dgbItem.Columns("SpeedRoll"), GridColumn).Visible = True
            End If
            If vRows.Item("YarnThrd") <= 0 Then
                vRows.SetColumnError("YarnThrd", "Ô (cell) này bắt buộc nhập")
                CType(dgbItem.Columns("YarnThrd"), GridColumn).Visible = True
            End If
            If vRows.Item("HourRun") <= 0 Then
                vRows.SetColumnError("HourRun", "Ô (cell) này bắt buộc nhập")
                CType(dgbItem.Columns("HourRun"), GridColumn).Visible = True
            End If
            If vRows.HasErrors Then vRows.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' The table reports errors if any row has one, so a single bad row blocks the save and
        ' brings the item tab forward.
        If Work.ItemData.HasErrors Then
            tabGrid.SelectedTabPage = page1
            Return Nothing
        End If

        ' Commits pending edits first. Rows marked as deleted are removed, so the loop below never
        ' reads a deleted row.
        Work.WorkEmp.EmpData.AcceptChanges()
        For Each vRows As DataRow In Work.WorkEmp.EmpData.Rows
            vRows.ClearErrors()
            ' Rows with no EmpID are skipped, such as the trailing blank row that EmpNew adds.
            If vRows.Item("EmpID").Equals("") Then Continue For
            If vRows.Item("ProdLineID").Equals("") Then
                vRows.SetColumnError("ProdLineID", "Ô (cell) này bắt buộc nhập")
                CType(dgvEmp.Columns("ProdLineID"), GridColumn).Visible = True
            End If
            ' EmpRowID is blanked when the typed EmpID matches no lookup row, so the error is
            ' placed on the EmpID column the user can see.
            If vRows.Item("EmpRowID").Equals("") Then
                vRows.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                CType(dgvEmp.Columns("EmpID"), GridColumn).Visible = True
            End If
            If vRows.Item("KindID").Equals("") Then
                vRows.SetColumnError("KindID", "Ô (cell) này bắt buộc nhập")
                CType(dgvEmp.Columns("KindID"), GridColumn).Visible = True
            End If
            If vRows.HasErrors Then vRows.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If Work.WorkEmp.EmpData.HasErrors Then
            tabGrid.SelectedTabPage = page2
            Return Nothing
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies the option controls into the daily header and lets DataGet resolve the header record.
    ''' An empty MRowID means no record was resolved, and the load stops.
    ''' </summary>
    Private Function YarnGet() As Boolean
        Work.MenuID = MenuAllow.MenuID
        With Work.WorkEmp.Daily
            ' TransID is the first three characters of the menu ID.
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .DepartID = slkDepartID.Text
            .MacCateID = slkMacCateID.Text
            .ModelID = AP_ModelListed1.Text
            .ProdLineID = AP_ProdLine1.Text
            .MachineID = AP_Machine1.Text
            .WorkDate = cldWorkDate.Text
            .ShiftSub = optShift.EditValue
            ' For example, the shift "2D1" gives the shift code "2D".
            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()
            If .MRowID.Equals("") Then Return Nothing
        End With
        Return True
    End Function
    ''' <summary>
    ''' True only when all four load steps succeeded. ClickEdit checks it before switching into edit
    ''' mode.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    ''' <summary>
    ''' Reloads both tables for the current options and rebinds the grids. The flag is reset first,
    ''' so a failed step leaves it False.
    ''' </summary>
    Private Sub ItemLoad()
        bItemLoaded = False
        If Not BefLoad() Then Return
        If Not YarnGet() Then Return
        If Not Work.ItemLoad() Then Return
        If Not Work.WorkEmp.EmpLoad() Then Return
        bItemLoaded = True
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()

        dgcEmp.DataSource = Work.WorkEmp.EmpData
        dgvEmp.ExpandAllGroups()
        ' Once item rows exist, the docked option panel auto-hides to give the grids room.
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Appends a blank employee row, but only while editing, and only when the grid is empty or the
    ''' focus is on the last row and that row already has an EmpID. For example, with 3 rows, focus
    ''' on row 2 with EmpID set adds a row, while focus on row 1 returns. It is called after an
    ''' employee is picked, on a grid click and on an add-row request.
    ''' </summary>
    Private Sub EmpNew()
        If Not iStatus > 1 Then Return
        If Work.WorkEmp.EmpData Is Nothing Then Return
        ' Committing the edits and refreshing totals keeps the summary current before the row
        ' count is checked.
        Work.WorkEmp.EmpData.AcceptChanges()
        dgvEmp.UpdateTotalSummary()
        If dgvEmp.RowCount > 0 Then
            If dgvEmp.FocusedRowHandle < dgvEmp.RowCount - 1 Then Return
            If dgvEmp.GetRowCellValue(dgvEmp.FocusedRowHandle, "EmpID").Equals("") Then Return
        End If
        Dim vRows As DataRow = Work.WorkEmp.EmpNew
    End Sub

#Region "Events --------------------------------------"
    ''' <summary>
    ''' Print and Undo both simply reload. Edit and Delete share the ClickBef date-lock check before
    ''' their own handlers run.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
    Private Sub ClickLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ItemLoad()
    End Sub
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The work date must fall strictly after Setup.LockedDate. With LockedDate on the 10th, a
        ' work date of the 10th gives a difference of 0 and is denied, while the 11th gives 1 and
        ' is allowed.
        If Not DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) > 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            ' Marks the sender with "Deny", the signal this check leaves for the action bar.
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' Editing needs data that was already loaded: a resolved header and at least one item row. The
    ''' data is then reloaded fresh, and iStatus = 3 unlocks the grids.
    ''' </summary>
    Private Sub ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not BefLoad() Then Return
        If Work.WorkEmp.Daily.MRowID.Equals("") OrElse Not Work.ItemData.Rows.Count > 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
            Return
        End If
        ItemLoad()
        If Not bItemLoaded Then Return
        ' Set after ItemLoad, because rebinding the grid can raise DataSourceChanged, which resets
        ' iStatus to 0 or 1.
        iStatus = 3
    End Sub
    Private Sub ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not AP.Func.AP_ConfirmAlert = DialogResult.OK Then Return
        ' The reload runs only when the delete reports success.
        If Work.ItemDel Then ItemLoad()
    End Sub
    Private Sub ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new session ID is created before OptionSave, so the list selections are stored under
        ' the ID this save uses.
        Work.WorkEmp.Daily.SessionID = Libs.JS_Funs.JS_NewID
        If Not OptionSave() Then Return
        If Not BefSave() Then Return
        If Not Work.ItemSave() Then Return
        If Not Work.WorkEmp.EmpSave() Then Return
        ' The steps are ordered items, employees, then the yarn header. The first failure stops
        ' the rest, and the reload runs only after all of them succeed.
        If Not Work.YarnSave() Then Return
        ItemLoad()
    End Sub
    Private Sub iStatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The option panel is enabled according to CanClose, and both grids are read-only unless
        ' iStatus is greater than 1. The auto-filter rows are shown and any sorting is cleared on
        ' every status change.
        scrOption.Enabled = CanClose
        dgbItem.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        dgbItem.OptionsView.ShowAutoFilterRow = True : dgbItem.ClearSorting()
        dgvEmp.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        dgvEmp.OptionsView.ShowAutoFilterRow = True : dgvEmp.ClearSorting()
    End Sub

    Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
        ' The lookup filter is reapplied from Setup each time the list opens.
        slkDepartID.Filter = Setup.DepartFilter
    End Sub

    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter
    End Sub
    ''' <summary>
    ''' Changing any key field empties both tables, so rows loaded for one date, shift, department
    ''' or category cannot be saved under another. Before the first load ItemData is Nothing, and
    ''' nothing happens.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles cldWorkDate.EditValueChanged, optShift.EditValueChanged, slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged
        If Work.ItemData Is Nothing Then Return
        Work.ItemData.Rows.Clear()
        Work.WorkEmp.EmpData.Rows.Clear()
    End Sub
    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' A non-empty item table gives status 1, and an empty one gives 0.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Limits models to the chosen machine category. Single quotes are doubled for the SQL
        ' literal, so O'Brien becomes O''Brien.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
    End Sub
    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' With no single production line chosen (blank, "%" or "<LISTED>"), machines are
            ' filtered by machine category; otherwise they are filtered by that production line.
            If {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
            End If
        End With
    End Sub
    ''' <summary>
    ''' The tab header buttons work only while editing and with an item row focused. The button's
    ''' Tag chooses the action: pick employees from a list, import employees from Excel, or copy the
    ''' MF quantities into the IV quantities.
    ''' </summary>
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        If Not iStatus > 1 Then Return
        Dim vDataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If vDataRow Is Nothing Then Return
        Dim vTag As Object = CType(e.Button, EditorButton).Tag
        If vTag = "Emp" Then
            tabGrid.SelectedTabPage = page2
            Dim vFind As New Libs.JS_Find
            With vFind
                ' The employee picker opens already searching the selected department.
                .DataField = "DepartID3"
                .DataFunc = "Like"
                .DataValue = slkDepartID.Text
            End With

            Using vListed As New AP.AP_frmPrintList
            With vListed
                .FindDefault.Add(vFind)
                .IsFindWhenOpen = True
                .Listed.IsMultiSelect = True
                .Listed.ListID = "HRE"
                .Listed.FilterID = "HRE"
                .Listed.Except = "(IsQuited=0)"
                If .ShowDialog() <> DialogResult.OK Then Return
                For Each Rows As DataRow In .Listed.DataSaved.Rows
                    Dim NewRow = Work.WorkEmp.EmpData.NewRow()
                    ' Nulls in the new row are filled before its values are set. Each picked
                    ' employee is tied to the focused item row's MRowID and gets kind "P1".
                    Libs.JS_Data.JS_FixNull(NewRow)
                    With NewRow
                        .Item("MRowID") = vDataRow.Item("MRowID")
                        .Item("EmpRowID") = Rows.Item("EmpRowID")
                        .Item("EmpID") = Rows.Item("PrintID")
                        .Item("EmpName") = Rows.Item("PrintName")
                        .Item("KindID") = "P1"
                    End With
                    Work.WorkEmp.EmpData.Rows.Add(NewRow)
                Next
            End With
            End Using
        ElseIf vTag = "Excel" Then
            tabGrid.SelectedTabPage = page2
            ' The import uses the YPWEE.xlsx template. The wait form is closed on both the failure
            ' path and the success path.
            Using vImportExcel As New Libs.AP_ImportExcel With {.Excel = "YPWEE.xlsx"}
            If vImportExcel.ShowDialog() <> DialogResult.OK Then Return
            Libs.JS_Funs.JS_WaitFormShow()
            If Not Work.WorkEmp.EmpExcel Then Libs.JS_Funs.JS_WaitFormClose() : Return
            dgcEmp.DataSource = Work.WorkEmp.EmpData
            Libs.JS_Funs.JS_WaitFormClose()
            End Using
        ElseIf vTag = "IV" Then
            tabGrid.SelectedTabPage = page1
            ' Copies the MF quantities over the IV quantities for every item row, then recomputes
            ' the SalaQty totals from them.
            For Each Rows As DataRow In Work.ItemData.Rows
                Rows.Item("QtyUM1IV") = Rows.Item("QtyUM1MF")
                Rows.Item("QtyUM2IV") = Rows.Item("QtyUM2MF")
                QtyCalc(Rows)
            Next
        End If
    End Sub
    Private Sub dgbItem_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim vDataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If vDataRow Is Nothing Then Return
        Select Case dgbItem.FocusedColumn.Name
            Case "QtyUM1IV", "QtyUM2IV"
                ' The IV quantity cells can be edited only when Setup.IsWorkQty is set.
                e.Cancel = Not Setup.IsWorkQty
        End Select
    End Sub
    Private Sub dgbItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If Not iStatus > 1 Then Return
        Dim vDataRow = dgbItem.GetDataRow(e.RowHandle)
        ' Cleared (DBNull) cells are ignored, so no lookup or calculation runs on them.
        If vDataRow(e.Column.Name) Is DBNull.Value Then Return
        Select Case e.Column.Name
            Case "StepID"
                Dim vSearch As Libs.JS_SearchX = TryCast(CType(dgbItem.Columns(e.Column.Name), GridColumn).ColumnEdit, Libs.JS_SearchX)
                If vSearch Is Nothing Then Return
                Dim FilterID As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' A step code with no lookup match clears the step name instead of keeping a stale
                ' one.
                Dim vRow = vSearch.GetRowByKeyValue(FilterID)
                If vRow Is Nothing Then
                    vDataRow.Item("StepName1") = ""
                Else
                    vDataRow.Item("StepName1") = vRow.Item("StepName1")
                End If
            Case "QtyUM1IV", "QtyUM2IV"
                ' The calculator updates the row's paired column first, and the SalaQty sum is
                ' recomputed afterwards so it uses the converted values.
                QtyCalc1.CalcQty(vDataRow, e.Column.Name)
                QtyCalc(vDataRow)
            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(vDataRow, e.Column.Name)
                QtyCalc(vDataRow)
        End Select
    End Sub

    Private Sub dgvEmp_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If Not iStatus > 1 Then Return
        Dim vDataRow = dgvEmp.GetDataRow(e.RowHandle)
        If vDataRow(e.Column.Name) Is DBNull.Value Then Return
        Select Case e.Column.Name
            Case "ProdLineID", "EmpID"
                Dim vSearch As Libs.JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If vSearch Is Nothing Then Return
                Dim FilterID As String = dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' The key typed in the cell is resolved through the column's own lookup editor.
                Dim vRow = vSearch.GetRowByKeyValue(FilterID)
                Select Case e.Column.Name
                    Case "ProdLineID"
                        If vRow Is Nothing Then
                            vDataRow.Item("ProdLineName1") = ""
                        Else
                            vDataRow.Item("ProdLineName1") = vRow.Item("ProdLineName1")
                        End If
                    Case "EmpID"
                        If vRow Is Nothing Then
                            ' An unmatched EmpID blanks EmpRowID, which BefSave then reports as an
                            ' error on the EmpID cell.
                            vDataRow.Item("EmpRowID") = ""
                            vDataRow.Item("EmpName") = ""
                        Else
                            vDataRow.Item("EmpRowID") = vRow.Item("EmpRowID")
                            vDataRow.Item("EmpName") = vRow.Item("EmpName")
                            ' The kind is defaulted only when it is empty, so a kind the user
                            ' already chose is kept.
                            If vDataRow.Item("KindID").Equals("") Then vDataRow.Item("KindID") = "P1"
                        End If
                        ' After an employee is resolved, a blank row is appended if the focus is
                        ' on the last row.
                        EmpNew()
                End Select

        End Select
    End Sub
    Private Sub dgvEmp_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvEmp.ShowingEditor
        If Not iStatus > 1 Then Return
        Select Case dgvEmp.FocusedColumn.Name
            Case "ProdLineID"
                Dim vSearch As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                ' The line lookup takes its filter from Setup, and the employee lookup is limited
                ' to employees whose DepartID3 equals the selected department.
                vSearch.Filter = Setup.ProdLineFilter

            Case "EmpID"
                Dim vSearch As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                vSearch.Filter = New InOperator("DepartID3", New String() {slkDepartID.Text})
        End Select
    End Sub
    Private Sub dgvEmp_Click(sender As Object, e As EventArgs) Handles dgvEmp.Click
        If Not iStatus > 1 Then Return
        EmpNew()
    End Sub
    Private Sub dgcEmp_SetAddRow() Handles dgcEmp.SetAddRow
        EmpNew()
    End Sub
#End Region

End Class
