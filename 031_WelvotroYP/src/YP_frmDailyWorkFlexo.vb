' Runs a daily production-entry screen for flexo work: the user picks a department, machine
' category, work date and shift, loads the matching schedule's item lines and employee list, edits
' them in two grids, and saves them back. Loading goes through BefLoad (validation plus saving the
' model, production-line and machine selections), then ScheGet (locates the schedule on
' Work.WorkEmp.Daily), then Work.ItemLoad and WorkEmp.EmpLoad, and finally binds both grids.
' Saving stamps a new session ID, stores the selections, validates, saves items, employees and
' flexo data in that order, and reloads. The shared state is Work, Setup and iStatus, and iStatus
' decides whether grids accept edits.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Data.Filtering
Imports Welvotro.SS
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.HR

Public Class YP_frmDailyWorkFlexo
    Inherits JS_Form

#Region " Property - Form "
    Private Property Work As New YP_clsDailyWorkFlexo
    Private Property Setup As New YP_clsSetup
#End Region

#Region " Form Status "
    ''' <summary>
    ''' Wires every lookup and grid before first use and leaves the form in View status with today's
    ''' date. It must run before any handler, because ScheGet, OptionSave and the lookup filters
    ''' read the controls and the Setup values set here.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        ' Setup supplies the default department, machine category and production line, the locked
        ' date, the lookup filters and the IsWorkQty flag used throughout the form.
        Setup.DataGet()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        ' Restores the saved band layout of the item grid under the menu ID, so the layout depends
        ' on which menu opened the form.
        Dim AgGridLayout1 As New JS_BandLayout
        With AgGridLayout1
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()

        End With
        With dgbItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        ' The StepID column editor lists only unlocked steps, and dgbItem_CellValueChanged later
        ' reads StepName1 from the row it finds.
        Dim sloSTEPID As JS_SearchX = TryCast(dgbItem.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim StepList As New CL_slkPMStep
        With StepList
            .SearchX = sloSTEPID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        sloSTEPID.AllowMouseWheel = False
        dgcEmp.Dock = DockStyle.Fill
        ' The employee grid layout is stored under a fixed grid ID, unlike the item grid, which is
        ' keyed by menu.
        Dim EmpLayout1 As New JS_GridLayout
        With EmpLayout1
            .GridID = "YPWFE"
            .GridView = dgvEmp
            .Layout()
        End With
        With dgvEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        Dim eslProdLine As JS_SearchX = TryCast(dgvEmp.Columns("ProdLineID").ColumnEdit, JS_SearchX)
        Dim ProdLineList As New EM_slkProdLine
        With ProdLineList
            .SearchX = eslProdLine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        eslProdLine.AllowMouseWheel = False

        Dim eslEmpID As JS_SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, JS_SearchX)
        Dim EmpList As New HR_slkEmp2List
        With EmpList
            .SearchX = eslEmpID
            .Where = " WHERE (IsLocked=0)"
            ' Employee choices come from the shared JS_Common.JS_dtEmp2 table rather than a fresh
            ' query, and dgvEmp_ShowingEditor narrows them to the chosen department.
            .DataSet(JS_Common.JS_dtEmp2)
        End With
        eslEmpID.AllowMouseWheel = False
        Dim cboKind As JS_ComboX = TryCast(dgvEmp.Columns("KindID").ColumnEdit, JS_ComboX)
        Dim ShitList As New AP_cmbSystemList
        With ShitList
            .ComboX = cboKind
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("P9") 'Bỏ nghỉ phép
            .RowRemove("T3") 'Bỏ ngoài giờ
            .RowRemove("T4") 'bỏ ngoài giờ
            .RowRemove("T5") 'bỏ nghỉ bù
        End With

        Dim DepartList As New CL_slkDepartList
        With DepartList
            ' The department lookup can only be changed when the menu grants add or edit rights.
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            ' Passes a copy of the shared department table, so filters set in
            ' slkDepartID_BeforePopup stay local to this form.
            .DataSet(JS_Common.JS_dtDepart.Copy)
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False
        Dim MacCateList As New EM_slkMacCate
        With MacCateList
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
        ' QtyCalc1 is tied to the IV quantity pair and QtyCalc2 to the adjustment pair;
        ' dgbItem_CellValueChanged picks one of them by the edited column.
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
        End With

        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With
        cldWorkDate.DateTime = Today
        iStatus = EnumStatus.View
    End Sub
    Private Property QtyCalc1 As New AP_QtyCalc With {.QtyUM3 = ""}
    Private Property QtyCalc2 As New AP_QtyCalc With {.QtyUM3 = ""}
    ''' <summary>
    ''' Recomputes both salary quantities as IV quantity plus adjustment, so that for example
    ''' QtyUM1IV 120 with AdjQty1 -5 gives SalaQty1 115. It is called after any change to either
    ''' source column.
    ''' </summary>
    Private Sub QtyCalc(row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With

    End Sub
#End Region

#Region " Functions & Subs "
    ''' <summary>
    ''' Stores the model, production-line and machine selections under the session ID currently held
    ''' on Daily and stops at the first store that fails. Both loading and saving depend on it
    ''' succeeding.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.WorkEmp.Daily.SessionID
        If Not AP_ModelListed1.DataSave Then Return False
        If Not AP_ProdLine1.DataSave Then Return False
        If Not AP_Machine1.DataSave Then Return False
        Return True
    End Function
    Private Function BefLoad() As Boolean
        JS_ErrorPro.Clear()
        ' The second validation is the left operand of OrElse, so it always runs and both lookups
        ' get their error marks even when the first has already failed.
        Dim lLoad As Boolean = JS_ErrorValidate(slkMacCateID)
        lLoad = JS_ErrorValidate(slkDepartID) OrElse lLoad
        If lLoad Then Return False

        ' Only these four shift codes are accepted; anything else, including an empty option
        ' group, blocks loading with an error on optShift.
        Dim s() As String = {"1N1", "1N2", "2D1", "2D2"}
        If Not s.Contains(optShift.EditValue) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        If Not OptionSave() Then Return False
        Return True
    End Function
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' An empty employee list is refused before any item check, and the employee page is shown
        ' so the user can fill it in.
        If Work.WorkEmp.EmpData.Rows.Count <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên sản xuất."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabGrid.SelectedTabPage = page2
            Return False
        End If
        '------------------------Kiểm tra dữ liệu bổ sung-----------------------
        For Each Row As DataRow In Work.ItemData.Rows
            Row.ClearErrors()

            If Row("QtyUM1IV") = 0 Then

            ElseIf Row.HasErrors Then
                Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If

        Next
        ' Any error left on an item row stops the save and brings the item page to the front.
        If Work.ItemData.HasErrors Then
            tabGrid.SelectedTabPage = page1
            Return False
        End If

        '------------------------Kiểm tra nhân viên sản xuất--------------------
        Work.WorkEmp.EmpData.AcceptChanges()
        ' EmpData is committed just before this loop, so rows the user deleted are gone and every
        ' remaining row can be read.
        For Each Row As DataRow In Work.WorkEmp.EmpData.Rows
            Row.ClearErrors()
            If Row("EmpID").Equals("") Then 'Trường hợp empid rỗng thì thông queua vì có thể user chưa xóa được
            Else

                If Row("ProdLineID").Equals("") Then
                    Row.SetColumnError("ProdLineID", "Ô (cell) này bắt buộc nhập")
                    dgvEmp.Columns("ProdLineID").Visible = True
                End If
                ' EmpRowID is filled only when the typed EmpID matches a lookup row in
                ' dgvEmp_CellValueChanged, so an unmatched code is flagged here on the EmpID cell.
                If Row("EmpRowID").Equals("") Then
                    Row.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                    dgvEmp.Columns("EmpID").Visible = True
                End If
                If Row("KindID").Equals("") Then
                    Row.SetColumnError("KindID", "Ô (cell) này bắt buộc nhập")
                    dgvEmp.Columns("KindID").Visible = True
                End If

                If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        If Work.WorkEmp.EmpData.HasErrors Then
            tabGrid.SelectedTabPage = page2
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies the screen filters onto Daily and asks it to find the schedule. It returns False when
    ''' no schedule row is found, which stops ItemLoad before anything is bound.
    ''' </summary>
    Private Function ScheGet() As Boolean
        'Phải gán lại menuID vì ở form daywork tạo lịch có thể user đổi field đơn hàng lập lịch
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
            ' ShiftCode drops the last character of the shift choice, so "2D1" gives "2D" while
            ' ShiftSub keeps "2D1".
            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()


            If .MRowID.Equals("") Then Return False

        End With
        Return True
    End Function
    ''' <summary>
    ''' Set True only after all four load steps succeed; ClickEdit checks it before switching to
    ''' Edit status.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    ''' <summary>
    ''' Any failed step leaves the grids bound to their old data and bItemLoaded False. When items
    ''' exist, the option dock panel auto-hides to give the grids room.
    ''' </summary>
    Private Sub ItemLoad()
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
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Appends a blank employee row only in edit status, and only when the grid is empty or the
    ''' focus is on a last row that already has an EmpID. For example, with three rows and focus on
    ''' row handle 2, a filled EmpID adds a fourth row, while focus on row handle 1 adds nothing.
    ''' </summary>
    Private Sub EmpNew()
        If iStatus <= EnumStatus.View OrElse Work.WorkEmp.EmpData Is Nothing Then Return
        Work.WorkEmp.EmpData.AcceptChanges()
        dgvEmp.UpdateTotalSummary()
        If dgvEmp.RowCount <= 0 Then GoTo jsNew
        If dgvEmp.FocusedRowHandle < dgvEmp.RowCount - 1 Then Return
        If dgvEmp.GetRowCellValue(dgvEmp.FocusedRowHandle, "EmpID").Equals("") Then Return
jsNew:
        Dim r As DataRow = Work.WorkEmp.EmpNew
    End Sub
#End Region

#Region " Controls & Buttons "
    ''' <summary>
    ''' Every action-bar event and the print bar's print click are routed to the handlers below;
    ''' Undo and Print both reload from the database.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call IniForm()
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
    ''' <summary>
    ''' Marks the action as denied through sender.Tag when the work date is on or before
    ''' Setup.LockedDate. DateDiff returns 0 for the locked day itself and 1 for the day after, so
    ''' only later days pass.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' Editing needs a schedule and item lines that have already been read. The data is then
    ''' reloaded so edits start from stored values, and Edit status is set only if that reload fully
    ''' succeeded.
    ''' </summary>
    Private Sub ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not BefLoad() Then Return
        If Work.WorkEmp.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
        Else
            ItemLoad()
            If Not bItemLoaded Then Return
            iStatus = EnumStatus.Edit
        End If

    End Sub
    ''' <summary>
    ''' After a confirmed, successful delete, the reload finds no schedule or no rows, so the grids
    ''' show the emptied data.
    ''' </summary>
    Private Sub ClickDel(ByVal sender As Object, ByVal e As System.EventArgs)
        If AP_ConfirmAlert() <> Windows.Forms.DialogResult.OK Then Return
        If Not Work.ItemDel Then Return
        ItemLoad()
    End Sub
    Private Sub ClickSave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A new session ID per save keeps this save's stored selections apart from earlier ones;
        ' OptionSave reads it from Daily.
        Work.WorkEmp.Daily.SessionID = JS_NewID()
        If Not OptionSave() Then Return
        If Not BefSave() Then Return
        If Not Work.ItemSave() Then Return
        If Not Work.WorkEmp.EmpSave Then Return ''Phải lưu emp trước
        If Not Work.FlexoSave() Then Return
        ItemLoad()

    End Sub
    ''' <summary>
    ''' Both grids become editable only above View status, and sorting is cleared so row order
    ''' matches the data source while entering.
    ''' </summary>
    Private Sub iStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        scrOption.Enabled = CanClose
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > EnumStatus.View, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With
        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > EnumStatus.View, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With


    End Sub
    Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
        slkDepartID.Filter = Setup.DepartFilter
    End Sub
    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter
    End Sub
    ''' <summary>
    ''' Changing any load filter empties both tables, so rows from the previous date, shift or
    ''' department can't be edited or saved under the new one. Before the first load ItemData is
    ''' Nothing and nothing is cleared.
    ''' </summary>
    Private Sub EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cldWorkDate.EditValueChanged, optShift.EditValueChanged, slkMacCateID.EditValueChanged, slkDepartID.EditValueChanged
        If Work.ItemData Is Nothing Then Return
        Work.ItemData.Rows.Clear()
        Work.WorkEmp.EmpData.Rows.Clear()

    End Sub
    ''' <summary>
    ''' An empty load leaves the form in Init status, which the action bar uses to tell "nothing
    ''' loaded" apart from viewable data.
    ''' </summary>
    Private Sub dgbItem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.DataSourceChanged
        iStatus = IIf(Work.ItemData.Rows.Count > 0, EnumStatus.View, EnumStatus.Init)
    End Sub
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Limits models to unlocked ones of the chosen machine category; single quotes are doubled
        ' so the category code stays one SQL string literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"

    End Sub
    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' When no single production line is chosen (blank, "%" or "<LISTED>"), machines are
            ' filtered by machine category instead of by production line.
            Dim s() As String = {"", "%", "<LISTED>"}
            If s.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & Replace(AP_ProdLine1.Text, "'", "''") & "'))"
            End If

        End With
    End Sub

    ''' <summary>
    ''' Handles the Emp, Excel and IV header buttons in edit status only, and only when an item row
    ''' has focus, even for buttons that don't use that row.
    ''' </summary>
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        If iStatus <= EnumStatus.View Then Return

        Dim picRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If picRow Is Nothing Then Return
        Select Case e.Button.Tag
            Case "Emp"
                ' Pre-fills the employee picker with a Like search on the selected department and
                ' runs it on open, listing only employees who have not quit.
                Dim DepartFind As New JS_Find
                With DepartFind
                    .DataField = "DepartID3"
                    .DataFunc = "Like"
                    .DataValue = slkDepartID.Text
                End With
                Using fat As New AP_frmPrintList
                With fat
                    .FindDefault.Add(DepartFind)
                    .IsFindWhenOpen = True
                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "HRE"
                    .Listed.FilterID = "HRE"
                    .Listed.Except = "(IsQuited=0)"
                    ' Cancelling jumps past the row copy but stays inside the Using block, so the
                    ' dialog is still disposed.
                    If .ShowDialog <> DialogResult.OK Then GoTo jsFat
                    Dim dt As DataTable = .Listed.DataSaved

                    ' Each picked employee becomes a new row linked to the focused item's MRowID
                    ' and defaulting to kind P1. Duplicates of existing rows are not checked.
                    For Each sRow As DataRow In dt.Rows
                        Dim dRow As DataRow = Work.WorkEmp.EmpData.NewRow
                        JS_Data.JS_FixNull(dRow)
                        With dRow
                            .Item("MRowID") = picRow.Item("MRowID")
                            .Item("EmpRowID") = sRow.Item("EmpRowID")
                            .Item("EmpID") = sRow.Item("PrintID")
                            .Item("EmpName") = sRow.Item("PrintName")
                            .Item("KindID") = "P1"
                        End With
                        Work.WorkEmp.EmpData.Rows.Add(dRow)
                    Next
                    tabGrid.SelectedTabPage = page2
jsFat:
                End With
                End Using
            Case "Excel"
                ' The import uses the YPWEE.xlsx template; on a failed import the wait form is
                ' closed and the grid keeps its previous binding.
                Using ex As New AP_ImportExcel With {.Excel = "YPWEE.xlsx"}
                If ex.ShowDialog <> DialogResult.OK Then Return
                JS_WaitFormShow()
                If Not Work.WorkEmp.EmpExcel Then
                    JS_WaitFormClose()
                    Return
                End If
                dgcEmp.DataSource = Work.WorkEmp.EmpData
                JS_WaitFormClose()

                tabGrid.SelectedTabPage = page2
                End Using
            Case "IV"
                ' Copies the MF quantities into the IV columns for every item row and recomputes
                ' the salary quantities, so existing adjustments are kept in the totals.
                For Each sRow As DataRow In Work.ItemData.Rows
                    sRow("QtyUM1IV") = sRow("QtyUM1MF") 'Sản lượng trước đã điều chỉnh
                    sRow("QtyUM2IV") = sRow("QtyUM2MF")
                    QtyCalc(sRow)
                Next
                tabGrid.SelectedTabPage = page1

        End Select
    End Sub

    ''' <summary>
    ''' The IV quantity cells can be typed into only when Setup.IsWorkQty is set; the IV button can
    ''' still overwrite them.
    ''' </summary>
    Private Sub dgbItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim picRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If picRow Is Nothing Then Return
        Select Case dgbItem.FocusedColumn.Name
            Case "QtyUM1IV", "QtyUM2IV"
                e.Cancel = Not Setup.IsWorkQty
        End Select
    End Sub

    ''' <summary>
    ''' Reacts only in edit status and ignores null cells. StepID refreshes the step name from the
    ''' lookup row, blanking it when no row matches, and quantity edits first go through the
    ''' calculator bound to that column pair and then recompute the salary totals.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= EnumStatus.View Then Return
        Dim drRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If drRow.Item(e.Column.Name) Is DBNull.Value Then Return

        Select Case e.Column.Name
            Case "StepID"
                Dim esl As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If esl Is Nothing Then Return
                Dim str As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim sRow As Object = esl.GetRowByKeyValue(str)
                If sRow Is Nothing Then
                    drRow("StepName1") = ""
                Else
                    drRow("StepName1") = sRow.Item("StepName1")
                End If
            Case "QtyUM1IV", "QtyUM2IV"
                QtyCalc1.CalcQty(drRow, e.Column.Name)
                Call QtyCalc(drRow)
            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(drRow, e.Column.Name)
                Call QtyCalc(drRow)
        End Select
    End Sub

    ''' <summary>
    ''' ProdLineID refreshes the line name. EmpID fills EmpRowID and EmpName from the lookup, or
    ''' blanks both when the code has no match, sets kind P1 only if no kind was chosen, and then
    ''' may append the next blank row.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= EnumStatus.View Then Return
        Dim drRow As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If drRow.Item(e.Column.Name) Is DBNull.Value Then Return

        Select Case e.Column.Name
            Case "ProdLineID", "EmpID"
                Dim esl As JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If esl Is Nothing Then Return
                Dim str As String = dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim sRow As Object = esl.GetRowByKeyValue(str)
                Select Case e.Column.Name
                    Case "ProdLineID"
                        If sRow Is Nothing Then
                            drRow("ProdLineName1") = ""
                        Else
                            drRow("ProdLineName1") = sRow.Item("ProdLineName1")
                        End If
                    Case "EmpID"
                        If sRow Is Nothing Then
                            drRow("EmpRowID") = ""
                            drRow("EmpName") = ""
                        Else
                            drRow("EmpRowID") = sRow.Item("EmpRowID")
                            drRow("EmpName") = sRow.Item("EmpName")
                            If drRow("KindID").Equals("") Then drRow("KindID") = "P1"
                        End If
                        Call EmpNew()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Each time an editor opens, the lookup filter is reset: production lines follow the Setup
    ''' filter and employees are limited to those whose DepartID3 equals the selected department.
    ''' </summary>
    Private Sub dgvEmp_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvEmp.ShowingEditor
        If iStatus <= EnumStatus.View Then Return
        Select Case dgvEmp.FocusedColumn.Name
            Case "ProdLineID" 'Theo setup
                Dim esl As JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                esl.Filter = Setup.ProdLineFilter
            Case "EmpID" 'Theo bộ phận đơn hàng
                Dim esl As JS_SearchX = TryCast(dgvEmp.Columns(dgvEmp.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                esl.Filter = New InOperator("DepartID3", New String() {slkDepartID.Text})
        End Select
    End Sub
    ''' <summary>
    ''' Clicking the grid and the grid's add-row request both go through EmpNew, so a blank row
    ''' appears only under EmpNew's conditions.
    ''' </summary>
    Private Sub dgvEmp_Click(sender As Object, e As EventArgs) Handles dgvEmp.Click
        If iStatus <= EnumStatus.View Then Return
        EmpNew()
    End Sub

    Private Sub dgcEmp_SetAddRow() Handles dgcEmp.SetAddRow
        EmpNew()
    End Sub
#End Region
End Class
