''' <summary>
''' Drives a daily work entry screen built on two grids: process-step items with their quantities,
''' and the employees who worked on them. The user picks department, machine category, model,
''' production line, machine, date and shift. Loading checks these choices, saves the three list
''' selections under the current session id, and reads a header through Work.WorkEmp.Daily whose
''' MRowID gates everything after it. Only then are the items and employees loaded. Saving runs the
''' list save, validation, ItemSave, EmpSave and MbraneSave in that order, stopping at the first
''' failure, and then reloads. Changing a filter control clears the loaded rows, and edit or delete
''' are refused when the work date falls on or before Setup.LockedDate.
''' </summary>
Public Class YP_frmDailyWorkMbrane
    Inherits Libs.JS_Form
    Private Property Work As New YP_clsDailyWorkMbrane
    Private Property Setup As New YP_clsSetup
    ''' <summary>
    ''' Two quantity helpers: QtyCalc1 is bound to the QtyUM1IV/QtyUM2IV column pair and QtyCalc2 to
    ''' the AdjQty1/AdjQty2 pair in IniForm, so each grid edit is routed to the helper owning that
    ''' column.
    ''' </summary>
    Private Property QtyCalc1 As New AP.AP_QtyCalc With {.QtyUM3 = ""}
    Private Property QtyCalc2 As New AP.AP_QtyCalc With {.QtyUM3 = ""}

    ''' <summary>
    ''' Called once from Me_Load before any handler is attached, so every lookup editor, list
    ''' control and default value exists before the first load or status change.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()
        'grid items
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbItem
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
        ' The outer With holds the StepID grid editor; the inner lookup object fills it with
        ' unlocked steps, then mouse-wheel scrolling is turned off on the same editor.
        With TryCast(dgbItem.Columns("StepID").ColumnEdit, Libs.JS_SearchX)
            With New CL.CL_slkPMStep
                .SearchX = TryCast(dgbItem.Columns("StepID").ColumnEdit, Libs.JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
            .AllowMouseWheel = False
        End With
        'grid employees
        With dgcEmp
            .Dock = DockStyle.Fill
        End With
        With New Libs.JS_GridLayout
            .GridID = "YPWME"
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
        With TryCast(dgvEmp.Columns("ProdLineID").ColumnEdit, Libs.JS_SearchX)
            With New CL.EM_slkProdLine
                .SearchX = TryCast(dgvEmp.Columns("ProdLineID").ColumnEdit, Libs.JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
            .AllowMouseWheel = False
        End With
        With TryCast(dgvEmp.Columns("EmpID").ColumnEdit, Libs.JS_SearchX)
            With New CL.HR_slkEmp2List
                .SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, Libs.JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataSet(Libs.JS_Common.JS_dtEmp2)
            End With
            .AllowMouseWheel = False
        End With
        ' The KindID combo gets the full "KindID" system list, then four codes are removed so they
        ' cannot be picked for an employee row.
        With TryCast(dgvEmp.Columns("KindID").ColumnEdit, Libs.JS_ComboX)
            With New CL.AP_cmbSystemList
                .ComboX = TryCast(dgvEmp.Columns("KindID").ColumnEdit, Libs.JS_ComboX)
                .FilterID = "KindID"
                .DataLoad()
                .RowRemove("P9")
                .RowRemove("T3")
                .RowRemove("T4")
                .RowRemove("T5")
            End With
        End With
        With New CL.CL_slkDepartList
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            ' The department lookup gets its own Copy() of the shared department table rather than
            ' the table itself, and is only enabled when the menu grants add or edit.
            .DataSet(Libs.JS_Common.JS_dtDepart.Copy())
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False
        With New CL.EM_slkMacCate
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False
        With AP_ModelListed1
            With .Listed
                .MenuID = MenuAllow.MenuID
                .ListID = "EML"
                .FilterID = "EML"
                .Except = "(M.IsLocked=0)"
            End With
        End With
        With AP_ProdLine1
            With .Listed
                .MenuID = MenuAllow.MenuID
                .ListID = "EMG"
                .FilterID = "EMG"
                .Except = "(IsLocked=0)"
            End With
            .Text = Setup.ProdLineID
        End With
        With AP_Machine1
            With .Listed
                .MenuID = MenuAllow.MenuID
                .ListID = "EEL"
                .FilterID = "EEL"
                .Except = "((IsLocked=0) AND (IsCap=1))"
            End With
        End With
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
        End With
        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With
        ' The work date starts at today and the form starts in View, so the grids stay read-only
        ' until data is loaded and Edit is chosen.
        cldWorkDate.DateTime = Today
        iStatus = Libs.JS_Enum.CtrlStatus.View
    End Sub
    ''' <summary>
    ''' Paid quantity is the entered quantity plus the adjustment, per unit: e.g. QtyUM1IV 120 and
    ''' AdjQty1 -5 give SalaQty1 115. Called after either pair changes so SalaQty never lags behind
    ''' its inputs.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub
    ''' <summary>
    ''' Stamps the Daily session id on all three list controls before saving them, so their saved
    ''' selections are tied to the same session the header and details are read or saved with.
    ''' Returns False at the first control whose save fails.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        If AP_ModelListed1.DataSave() = False Then Return False
        If AP_ProdLine1.DataSave() = False Then Return False
        If AP_Machine1.DataSave() = False Then Return False
        Return True
    End Function
    Private Function BefLoad() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        Dim bolChk As Boolean
        bolChk = Libs.JS_Funs.JS_ErrorValidate(slkMacCateID)
        ' Or rather than OrElse makes both validations run, so an error mark is shown on each
        ' empty control at once instead of only the first.
        bolChk = bolChk Or Libs.JS_Funs.JS_ErrorValidate(slkDepartID)
        If bolChk = True Then Return False
        ' The shift must be one of four codes; an unset option group gives an empty string from
        ' CStr and is rejected the same way.
        If New String() {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) = False Then
            Libs.JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        ' The list selections are saved here with the current session id, before ScheGet reads the
        ' header, so the load can see the model, line and machine the user chose.
        If OptionSave() = False Then Return False
        Return True
    End Function
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        'Bắt buộc chọn người lao động
        If Work.WorkEmp.EmpData.Rows.Count <= 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên sản xuất."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            tabGrid.SelectedTabPage = page2
            Return False
        End If
        For Each row As DataRow In Work.ItemData.Rows
            row.ClearErrors()
            If row.Item("QtyUM1IV") = 0 Then Continue For
            If row.HasErrors = True Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next row
        If Work.ItemData.HasErrors = True Then
            tabGrid.SelectedTabPage = page1
            Return False
        End If
        '======================Kiểm tra nhân viên tham gia sản xuất
        Work.WorkEmp.EmpData.AcceptChanges()
        For Each row As DataRow In Work.WorkEmp.EmpData.Rows
            row.ClearErrors()
            ' Rows with no EmpID are skipped, which lets the trailing blank row added by EmpNew
            ' pass validation.
            If row.Item("EmpID").Equals("") Then Continue For
            If row.Item("ProdLineID").Equals("") Then
                row.SetColumnError("ProdLineID", "Ô (cell) này bắt buộc nhập")
                Me.dgvEmp.Columns("ProdLineID").Visible = True
            End If
            ' EmpRowID is emptied by dgvEmp_CellValueChanged when the typed EmpID is not found in
            ' the lookup, so this check flags unknown employee codes on the EmpID cell. Hidden
            ' columns are made visible so the error mark can be seen.
            If row.Item("EmpRowID").Equals("") Then
                row.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                Me.dgvEmp.Columns("EmpID").Visible = True
            End If
            If row.Item("KindID").Equals("") Then
                row.SetColumnError("KindID", "Ô (cell) này bắt buộc nhập")
                Me.dgvEmp.Columns("KindID").Visible = True
            End If
            If row.HasErrors = True Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next row
        If Work.WorkEmp.EmpData.HasErrors = True Then
            tabGrid.SelectedTabPage = page2
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies the selections into Work.WorkEmp.Daily and asks it for the header. ShiftCode is the
    ''' first two characters of the shift, e.g. "2D1" gives "2D". Returns False when MRowID is still
    ''' empty after DataGet, which stops ItemLoad.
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
    ''' <summary>
    ''' Cleared at the start of ItemLoad and set only after all four stages succeed; ClickEdit reads
    ''' it to know whether the reload actually completed.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    ''' <summary>
    ''' Runs validation, header read, item load and employee load in that order, stopping silently
    ''' at the first failure. Both grids are rebound only on success, so a failed load leaves the
    ''' previous data source in place.
    ''' </summary>
    Private Sub ItemLoad()
        bItemLoaded = False
        If BefLoad() = False Then Exit Sub
        If ScheGet() = False Then Exit Sub
        '.. Load item
        If Work.ItemLoad() = False Then Exit Sub
        If Work.WorkEmp.EmpLoad() = False Then Exit Sub
        bItemLoaded = True
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()
        dgcEmp.DataSource = Work.WorkEmp.EmpData
        dgvEmp.ExpandAllGroups()
        ' The option panel auto-hides once items exist, giving the grids more room.
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Asks for a new employee row only in an edit state and only when the grid is empty or the
    ''' last row is focused and already has an EmpID. E.g. with 3 rows and focus on handle 1, 1 &lt;
    ''' 2 exits; on handle 2 with EmpID "E01", a row is requested.
    ''' </summary>
    Private Sub EmpNew()
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        If Work.WorkEmp.EmpData Is Nothing Then Exit Sub
        Dim row As DataRow
        ' Pending employee edits are committed and the footer totals refreshed before deciding
        ' whether a blank row is needed.
        Work.WorkEmp.EmpData.AcceptChanges()
        dgvEmp.UpdateTotalSummary()
        If dgvEmp.RowCount > 0 Then
            If dgvEmp.FocusedRowHandle < dgvEmp.RowCount - 1 Then Exit Sub
            If dgvEmp.GetRowCellValue(dgvEmp.FocusedRowHandle, "EmpID").Equals("") Then Exit Sub
        End If
        row = Work.WorkEmp.EmpNew
    End Sub
#Region "Control"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        ' Print and Undo both simply reload, and the before-edit and before-delete events share
        ' the lock-date check.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickLoad
        AddHandler JS_ActionBar1.ClickEditBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickDelBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickEdit, AddressOf ClickEdit
        AddHandler JS_ActionBar1.ClickDel, AddressOf ClickDel
        AddHandler JS_ActionBar1.ClickUndo, AddressOf ClickLoad
        AddHandler JS_ActionBar1.ClickSave, AddressOf ClickSave
        AddHandler JS_ActionBar1.StatusChanged, AddressOf iStatusChanged
    End Sub
    Private Sub ClickLoad(ByVal sender As Object, ByVal e As EventArgs)
        ItemLoad()
    End Sub
    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        ' DateDiff is positive only when the work date is after the locked date. With LockedDate
        ' on the 10th, a work date of the 11th gives 1 and continues, while the 10th gives 0 and
        ' the action is refused by tagging the sender "Deny".
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) > 0 Then Exit Sub
        JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
        sender.Tag = "Deny"
    End Sub
    Private Sub ClickEdit(ByVal sender As Object, ByVal e As EventArgs)
        If BefLoad() = False Then Exit Sub
        ' Edit needs a prior successful load: a header MRowID and at least one item row. It then
        ' reloads so editing starts from current stored data.
        If Work.WorkEmp.Daily.MRowID.Equals("") = False AndAlso Work.ItemData.Rows.Count > 0 Then
            ItemLoad()
            If Not bItemLoaded Then Return
            iStatus = Libs.JS_Enum.CtrlStatus.Edit
        Else
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
        End If
    End Sub
    Private Sub ClickDel(ByVal sender As Object, ByVal e As EventArgs)
        ' Parsed as (AP_ConfirmAlert = OK) = False, so the delete goes ahead only when the
        ' confirmation returns OK.
        If AP.Func.AP_ConfirmAlert = DialogResult.OK = False Then Exit Sub
        If Work.ItemDel() = True Then ItemLoad()
    End Sub
    Private Sub ClickSave(ByVal sender As Object, ByVal e As EventArgs)
        ' Each save gets a fresh session id, which OptionSave stamps on the list controls before
        ' any data is written.
        Work.WorkEmp.Daily.SessionID = Libs.JS_Funs.JS_NewID
        If OptionSave() = False Then Exit Sub
        If BefSave() = False Then Exit Sub
        If Work.ItemSave() = False Then Exit Sub
        If Work.WorkEmp.EmpSave() = False Then Exit Sub
        If Work.MbraneSave() = False Then Exit Sub
        ItemLoad()
    End Sub
    Private Sub iStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The option panel is enabled or disabled to follow CanClose.
        scrOption.Enabled = CanClose
        With dgbItem
            ' Both grids are read-only whenever the status is at or below View. Sorting is cleared
            ' so row order returns to the data source order.
            .OptionsBehavior.ReadOnly = IIf(iStatus > Libs.JS_Enum.CtrlStatus.View, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With
        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > Libs.JS_Enum.CtrlStatus.View, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With
    End Sub
    Private Sub slkDepartID_BeforePopup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDepartID.BeforePopup
        slkDepartID.Filter = Setup.DepartFilter
    End Sub
    Private Sub slkMacCateID_BeforePopup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter()
    End Sub
    ''' <summary>
    ''' Any change to shift, date, department or machine category empties both loaded tables, so
    ''' rows from the earlier selection can never be edited or saved under the new one.
    ''' </summary>
    Private Sub EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShift.EditValueChanged, cldWorkDate.EditValueChanged, slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged
        If Work.ItemData Is Nothing Then Exit Sub
        Work.ItemData.Rows.Clear()
        Work.WorkEmp.EmpData.Rows.Clear()
    End Sub
    Private Sub dgbItem_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.DataSourceChanged
        ' The status is set to 1 when the rebound item table has rows and 0 when it is empty.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Models offered are limited to unlocked ones in the chosen machine category; single
        ' quotes are doubled so the text stays inside one SQL string literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
    End Sub
    Private Sub AP_Machine1_BefFind(ByVal sender As Object, ByVal e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' An empty, "%" or "<LISTED>" production line means no single line is chosen, so
            ' machines are filtered by machine category. Otherwise they are filtered by that
            ' production line.
            If New String() {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) = True Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
            End If
        End With
    End Sub
#End Region
#Region "Grid"
    ''' <summary>
    ''' Header buttons work only in an edit state and need a focused item row, whose MRowID is
    ''' copied onto employees picked from the list.
    ''' </summary>
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        Dim row As DataRow
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        row = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        Select Case e.Button.Tag
            Case "Emp"
                ' The employee picker opens already searching for employees whose DepartID3
                ' matches the chosen department, allows several picks and hides employees marked
                ' as quit.
                Dim iFind As New Libs.JS_Find With {.DataField = "DepartID3", .DataFunc = "Like", .DataValue = slkDepartID.Text}
                Using frm As New AP.AP_frmPrintList
                With frm
                    .FindDefault.Add(iFind)
                    .IsFindWhenOpen = True
                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "HRE"
                    .Listed.FilterID = "HRE"
                    .Listed.Except = "(IsQuited=0)"
                    If .ShowDialog = DialogResult.OK Then
                        Dim dtListed As DataTable = .Listed.DataSaved
                        For Each row0 As DataRow In dtListed.Rows
                            Dim rowE As DataRow = Work.WorkEmp.EmpData.NewRow
                            Libs.JS_Data.JS_FixNull(rowE)
                            With rowE
                                .Item("MRowID") = row.Item("MRowID")
                                .Item("EmpRowID") = row0.Item("EmpRowID")
                                .Item("EmpID") = row0.Item("PrintID")
                                .Item("EmpName") = row0.Item("PrintName")
                                ' Picked employees get kind "P1" by default, the same default
                                ' dgvEmp_CellValueChanged applies to typed employees.
                                .Item("KindID") = "P1"
                            End With
                            Work.WorkEmp.EmpData.Rows.Add(rowE)
                        Next row0
                        tabGrid.SelectedTabPage = page2
                    End If
                End With
                End Using
            Case "Excel"
                Using frm As New Libs.AP_ImportExcel With {.Excel = "YPWEE.xlsx"}
                With frm
                    If .ShowDialog = DialogResult.OK Then
                        ' The wait form is closed on both the failure path and the success path,
                        ' so it never stays open after the import.
                        Libs.JS_Funs.JS_WaitFormShow()
                        If Work.WorkEmp.EmpExcel() = False Then
                            Libs.JS_Funs.JS_WaitFormClose()
                            Exit Sub
                        End If
                        dgcEmp.DataSource = Work.WorkEmp.EmpData
                        Libs.JS_Funs.JS_WaitFormClose()
                        tabGrid.SelectedTabPage = page2
                    End If
                End With
                End Using
            Case "IV"
                ' Copies the MF quantities into the entered IV quantities for every item row and
                ' recomputes SalaQty for each.
                For Each row1 As DataRow In Work.ItemData.Rows
                    row1("QtyUM1IV") = row1("QtyUM1MF")
                    row1("QtyUM2IV") = row1("QtyUM2MF")
                    Call QtyCalc(row1)
                Next row1
                tabGrid.SelectedTabPage = page1
        End Select
    End Sub
    Private Sub dgbItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        Select Case dgbItem.FocusedColumn.Name
            Case "QtyUM1IV", "QtyUM2IV"
                ' The entered IV quantities can only be typed into when Setup.IsWorkQty is set.
                e.Cancel = Not Setup.IsWorkQty
        End Select
    End Sub
    Private Sub dgbItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        Dim row As DataRow
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        row = dgbItem.GetDataRow(e.RowHandle)
        ' A DBNull new value is ignored, so clearing a cell does not trigger lookups or quantity
        ' recalculation.
        If row.Item(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
            Case "StepID"
                Dim iSlk As Libs.JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If iSlk Is Nothing Then Exit Sub
                ' The step name is looked up from the editor's own rows by the new key, and
                ' blanked when the key is not found.
                Dim rowV As Object = iSlk.GetRowByKeyValue(CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)))
                If rowV Is Nothing Then
                    row.Item("StepName1") = ""
                Else
                    row.Item("StepName1") = rowV("StepName1")
                End If
            Case "QtyUM1IV", "QtyUM2IV"
                ' The helper for the edited pair handles the column first, and SalaQty is
                ' recomputed after it from the updated row.
                QtyCalc1.CalcQty(row, e.Column.Name)
                Call QtyCalc(row)
            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(row, e.Column.Name)
                QtyCalc(row)
        End Select
    End Sub
    Private Sub dgvEmp_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        Dim row As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If row.Item(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
            Case "ProdLineID", "EmpID"
                Dim iSlk As Libs.JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If iSlk Is Nothing Then Exit Sub
                Dim rowV As Object = iSlk.GetRowByKeyValue(CStr(dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)))
                Select Case e.Column.Name
                    Case "ProdLineID"
                        If rowV Is Nothing Then
                            row.Item("ProdLineName1") = ""
                        Else
                            row.Item("ProdLineName1") = rowV("ProdLineName1")
                        End If
                    Case "EmpID"
                        If rowV Is Nothing Then
                            row.Item("EmpRowID") = ""
                            row.Item("EmpName") = ""
                        Else
                            row.Item("EmpRowID") = rowV("EmpRowID")
                            row.Item("EmpName") = rowV("EmpName")
                            ' A found employee gets kind "P1" only when no kind was set, so a kind
                            ' already chosen is kept.
                            If row.Item("KindID").Equals("") Then row.Item("KindID") = "P1"
                        End If
                        ' Once an employee is chosen on the last row, EmpNew can add the next
                        ' blank row for fast entry.
                        Call EmpNew()
                End Select
        End Select
    End Sub
    Private Sub dgvEmp_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvEmp.ShowingEditor
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        Select Case dgvEmp.FocusedColumn.Name
            Case "ProdLineID"
                Dim iSlk As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                ' Production lines offered follow Setup.ProdLineFilter, and employees only those
                ' whose DepartID3 equals the chosen department.
                iSlk.Filter = Setup.ProdLineFilter
            Case "EmpID"
                Dim iSlk As Libs.JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                iSlk.Filter = New DevExpress.Data.Filtering.InOperator("DepartID3", New String() {slkDepartID.Text})
        End Select
    End Sub
    Private Sub dgvEmp_Click(sender As Object, e As EventArgs) Handles dgvEmp.Click
        If iStatus <= Libs.JS_Enum.CtrlStatus.View Then Exit Sub
        Call EmpNew()
    End Sub
    ''' <summary>
    ''' Clicks on the grid and its add-row action both go through EmpNew, so its last-row and
    ''' empty-EmpID checks decide whether a row is added.
    ''' </summary>
    Private Sub dgcEmp_SetAddRow() Handles dgcEmp.SetAddRow
        Call EmpNew()
    End Sub
#End Region
End Class
