' Backs a form for splitting a day's machine work among up to four employees per row, filtered by
' department, machine category, model, production line, machine, date and shift. Loading validates
' the filters, saves the three listing controls under Work.Daily.SessionID, fetches the schedule
' header through ScheGet and then binds Work.ItemData to the grid. Cell edits recompute quantities
' and working minutes in place. Saving runs OptionSave, BefSave, Work.TmpSave and Work.ItemSave in
' that order and reloads. iStatus drives editability: 0 means no rows, 1 means loaded read-only, 3
' means editing, and iStatusChanged makes the grid read-only whenever iStatus is 1 or less.
Imports System.ComponentModel
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.AP.Func

Public Class YP_frmDailyWorkSplit

#Region " Khai báo toàn cục - Public declare "
    ''' <summary>
    ''' Shared by every handler: Daily carries the header filters and session id, ItemData is the
    ''' DataTable bound to the grid and validated in BefSave.
    ''' </summary>
    Private Property Work As YP_clsDailyWorkSplit
    ''' <summary>
    ''' QtyCalc1 is mapped to the IV quantity columns and QtyCalc2 to the adjustment columns in
    ''' IniForm, and CellValueChanged picks one of them by the edited column.
    ''' </summary>
    Private Property QtyCalc1 As AP_QtyCalc
    Private Property QtyCalc2 As AP_QtyCalc
    ''' <summary>
    ''' Supplies the default department, category and production line, the popup filters, LockedDate
    ''' and IsWorkQty.
    ''' </summary>
    Private Property Setup As YP_clsSetup
#End Region

#Region " Khởi tạo form - Form initialization "
    ''' <summary>
    ''' The helpers are created before InitializeComponent, so handlers such as EditValueChanged,
    ''' which read Work.ItemData, find a Work object if a designer assignment raises them.
    ''' </summary>
    Public Sub New()
        Work = New YP_clsDailyWorkSplit()
        QtyCalc1 = New AP_QtyCalc()
        QtyCalc2 = New AP_QtyCalc()
        Setup = New YP_clsSetup()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Called once from Me_Load before the action-bar handlers are attached, so every editor and
    ''' lookup is ready before any button can trigger a load.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID

        ' This must run first because later lines read Setup.DepartID, Setup.MacCateID and
        ' Setup.ProdLineID as defaults.
        Setup.DataGet()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        ' Applies the band layout stored under this menu id to the grid before the columns'
        ' editors are configured.
        With New JS_BandLayout() With {.GridID = MenuAllow.MenuID, .BandGrid = dgbItem}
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

        ' The four employee columns each get their own HR_slkEmp2List, all filled from the same
        ' JS_dtEmp2 table with unlocked employees only. The outer With on the cast editor only
        ' turns off the mouse wheel, so scrolling over a cell cannot change the chosen employee.
        With TryCast(dgbItem.Columns("Emp1ID").ColumnEdit, JS_SearchX)
            With New HR_slkEmp2List
                .SearchX = TryCast(dgbItem.Columns("Emp1ID").ColumnEdit, JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataSet(JS_dtEmp2)
            End With
            .AllowMouseWheel = False
        End With

        With TryCast(dgbItem.Columns("Emp2ID").ColumnEdit, JS_SearchX)
            With New HR_slkEmp2List
                .SearchX = TryCast(dgbItem.Columns("Emp2ID").ColumnEdit, JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataSet(JS_dtEmp2)
            End With
            .AllowMouseWheel = False
        End With

        With TryCast(dgbItem.Columns("Emp3ID").ColumnEdit, JS_SearchX)
            With New HR_slkEmp2List
                .SearchX = TryCast(dgbItem.Columns("Emp3ID").ColumnEdit, JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataSet(JS_dtEmp2)
            End With
            .AllowMouseWheel = False
        End With

        With TryCast(dgbItem.Columns("Emp4ID").ColumnEdit, JS_SearchX)
            With New HR_slkEmp2List
                .SearchX = TryCast(dgbItem.Columns("Emp4ID").ColumnEdit, JS_SearchX)
                .Where = " WHERE (IsLocked=0)"
                .DataSet(JS_dtEmp2)
            End With
            .AllowMouseWheel = False
        End With

        ' Each kind column loads the KindID system list and then drops T3, T4 and T5, so those
        ' codes cannot be picked in any of the four slots.
        With New AP_cmbSystemList
            .ComboX = TryCast(dgbItem.Columns("Kind1ID").ColumnEdit, JS_ComboX)
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        With New AP_cmbSystemList
            .ComboX = TryCast(dgbItem.Columns("Kind2ID").ColumnEdit, JS_ComboX)
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        With New AP_cmbSystemList
            .ComboX = TryCast(dgbItem.Columns("Kind3ID").ColumnEdit, JS_ComboX)
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        With New AP_cmbSystemList
            .ComboX = TryCast(dgbItem.Columns("Kind4ID").ColumnEdit, JS_ComboX)
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        ' The four step columns each get a separate lookup limited to unlocked steps.
        With New CL_slkPMStep
            .SearchX = TryCast(dgbItem.Columns("Step1ID").ColumnEdit, JS_SearchX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkPMStep
            .SearchX = TryCast(dgbItem.Columns("Step2ID").ColumnEdit, JS_SearchX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkPMStep
            .SearchX = TryCast(dgbItem.Columns("Step3ID").ColumnEdit, JS_SearchX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkPMStep
            .SearchX = TryCast(dgbItem.Columns("Step4ID").ColumnEdit, JS_SearchX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The department lookup is usable only with add or edit rights. It is given a copy of
        ' JS_dtDepart, so filtering here works on its own table.
        With New CL_slkDepartList
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy())
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        With New EM_slkMacCate()
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        ' The Except set here is only the starting filter. AP_ModelListed1_BefFind rebuilds it
        ' before each search using the chosen machine category.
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

        ' AP_Machine1_BefFind likewise replaces this Except with one narrowed by production line
        ' or category.
        With AP_Machine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"

            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        ' Tells each calculator which three unit columns it converts between when one of them is
        ' edited.
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
            .QtyUM3 = "QtyUM3IV"
        End With

        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
            .QtyUM3 = "AdjQty3"
        End With

        ' The form starts on today's date with iStatus 1, which keeps the grid read-only until
        ' ClickEdit sets 3.
        cldWorkDate.DateTime = Today
        iStatus = 1

    End Sub

    ''' <summary>
    ''' Payable quantity per unit is the IV quantity plus the adjustment. For example, QtyUM1IV 120
    ''' and AdjQty1 -5 give SalaQty1 115.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
            .Item("SalaQty3") = .Item("QtyUM3IV") + .Item("AdjQty3")
        End With
    End Sub

    ''' <summary>
    ''' Working minutes are the span from TimeStart to TimeEnd minus five kinds of downtime. For
    ''' example, 07:00 to 15:00 is 480 minutes; with change 10, repair 20, stop 0, wait 15 and other
    ''' 5, TimeWork is 430. An end before the start gives a negative span, which BefSave reports.
    ''' </summary>
    Private Sub MinuteCalc(ByVal row As DataRow)
        With row
            '================================================== Thời gian làm việc
            Dim iM As Decimal = DateDiff(DateInterval.Minute, CDate(.Item("TimeStart")), CDate(.Item("TimeEnd")))

            row("TimeWork") = iM - .Item("TimeChange") - .Item("TimeRepair") - .Item("TimeStop") - .Item("TimeWait") - .Item("TimeOther")
        End With
    End Sub


    ''' <summary>
    ''' Stamps the current session id on the three listing controls and saves them one after
    ''' another. The first failure stops the chain and returns False, so the later controls are not
    ''' saved.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.Daily.SessionID

        If Not AP_ModelListed1.DataSave() Then Return False
        If Not AP_ProdLine1.DataSave() Then Return False
        If Not AP_Machine1.DataSave() Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Validates the filters before a load or an edit. Or, not OrElse, is used, so both lookups are
    ''' validated and both can show errors at once. Saving the listing selections is the last step,
    ''' so they are stored only when the filters are valid.
    ''' </summary>
    Private Function BefLoad() As Boolean
        JS_ErrorPro.Clear()

        If JS_ErrorValidate(slkMacCateID) Or
           JS_ErrorValidate(slkDepartID) Then Return False

        ' Only these four shift codes are accepted. ScheGet later takes their first two characters
        ' as the shift code, for example "2D1" gives "2D".
        If Not ({"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue))) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        If Not OptionSave() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Marks cell and row errors on Work.ItemData and returns False if any row has one.
    ''' AcceptChanges runs before the loop, so the errors are set on rows whose edits are already
    ''' accepted.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        JS_ActionBar1.MsgClear()                   'Giúp không xuất hiện thông báo phía cuối (JS_ActionBar1) - Sẽ hiện khi kết thúc JS_ActionBar1_ClickSave
        Work.ItemData.AcceptChanges()
        For Each Row As DataRow In Work.ItemData.Rows
            Row.ClearErrors()

            ' A row with zero in the first IV quantity is not checked at all, so it may have no
            ' employee and no kind.
            If Row("QtyUM1IV") = 0 Then Continue For

            If Row("Emp1ID").Equals("") Then
                Row.SetColumnError("Emp1ID", "Ô (cell) này bắt buộc nhập")
            End If

            If Row("Kind1ID").Equals("") Then
                Row.SetColumnError("Kind1ID", "Ô (cell) này bắt buộc nhập")
            End If

            ' Kind is required for slots 2 to 4 only when that slot's employee is filled; slot 1
            ' needs both on every checked row.
            If Not Row("Emp2ID").Equals("") Then
                If Row("Kind2ID").Equals("") Then
                    Row.SetColumnError("Kind2ID", "Ô (cell) này bắt buộc nhập")
                End If
            End If

            If Not Row("Emp3ID").Equals("") Then
                If Row("Kind3ID").Equals("") Then
                    Row.SetColumnError("Kind3ID", "Ô (cell) này bắt buộc nhập")
                End If
            End If

            If Not Row("Emp4ID").Equals("") Then
                If Row("Kind4ID").Equals("") Then
                    Row.SetColumnError("Kind4ID", "Ô (cell) này bắt buộc nhập")
                End If
            End If

            ' A negative minute difference, for example a start at 15:00 and an end at 07:00
            ' giving -480, flags both time cells.
            If DateDiff(DateInterval.Minute, CDate(Row("TimeStart")), CDate(Row("TimeEnd"))) < 0 Then
                Row.SetColumnError("TimeStart", "Thời gian bắt đầu phải trước thời gian kết thúc")
                Row.SetColumnError("TimeEnd", "Thời gian bắt đầu phải trước thời gian kết thúc")
            End If

            ' Setting RowError marks the row in the grid and makes ItemData.HasErrors true, which
            ' the check after the loop relies on.
            If Row.HasErrors Then Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If Work.ItemData.HasErrors Then Return False

        Return True
    End Function

#End Region

#Region " Get data "

        ''' <summary>
        ''' Copies the filters into Work.Daily. TransID is the first three characters of the menu id
        ''' and ShiftCode the first two of the shift. If DataGet leaves MRowID empty, no schedule
        ''' header matched and the load stops.
        ''' </summary>
        Private Function ScheGet() As Boolean
            Work.MenuID = MenuAllow.MenuID

            With Work.Daily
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
        ''' Read by ClickEdit right after ItemLoad to decide whether to switch to edit mode.
        ''' </summary>
        Private bItemLoaded As Boolean = False
        Private Sub ItemLoad()
            ' The flag is reset first, so a failure at any of the next three steps leaves it
            ' False.
            bItemLoaded = False
            If Not BefLoad() Then Return
            If Not ScheGet() Then Return
            If Not Work.ItemLoad() Then Return
            bItemLoaded = True
            ' Rebinding raises DataSourceChanged, which resets iStatus to 1 or 0 from the row
            ' count. When rows exist, the option panel auto-hides.
            dgcItem.DataSource = Work.ItemData
            dgbItem.ExpandAllGroups()
            If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End Sub
#End Region

#Region " Các thủ tục sự kiện - Event Procedure "

        ''' <summary>
        ''' IniForm has to finish before the handlers are attached. Print and Undo both simply
        ''' reload from the database.
        ''' </summary>
        Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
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

        Private Sub ClickLoad(sender As Object, e As EventArgs)                 'JS_PrintBar1_ClickPrint | JS_ActionBar1_ClickUndo
            ItemLoad()
        End Sub

        ''' <summary>
        ''' Allows edit or delete only when the work date is after Setup.LockedDate. For example, a
        ''' work date on the same day as the locked date gives 0 and is denied, and the next day
        ''' gives 1 and passes. A denial is signalled back to the action bar through the sender's
        ''' Tag "Deny".
        ''' </summary>
        Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)       'JS_ActionBar1_ClickEditBef | JS_ActionBar1_ClickDelBef
            If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) > 0 Then Exit Sub

            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString()
            sender.Tag = "Deny"
        End Sub

        ''' <summary>
        ''' Edit needs a header and rows from an earlier load. It then reloads fresh data and sets
        ''' iStatus 3, which iStatusChanged treats as editable.
        ''' </summary>
        Private Sub ClickEdit(ByVal sender As Object, ByVal e As EventArgs)     'JS_ActionBar1_ClickEdit
            If Not BefLoad() Then Return

            If Work.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then
                JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
                Exit Sub
            End If

            ItemLoad()
            If Not bItemLoaded Then Return
            iStatus = 3
        End Sub

        ''' <summary>
        ''' Deletes only after the user confirms, and reloads so the grid reflects what was removed.
        ''' </summary>
        Private Sub ClickDel(ByVal sender As Object, ByVal e As EventArgs)      'JS_ActionBar1_ClickDel
            If AP_ConfirmAlert() <> Windows.Forms.DialogResult.OK Then Return

            If Not Work.ItemDel() Then Return
            ItemLoad()
        End Sub

        ''' <summary>
        ''' Each save gets a new session id before OptionSave uses it. The listing controls are
        ''' saved before row validation, so they stay saved even when BefSave rejects the rows.
        ''' Items are saved only after the temporary save succeeds.
        ''' </summary>
        Private Sub ClickSave(ByVal sender As Object, ByVal e As EventArgs)     'JS_ActionBar1_ClickSave
            Work.Daily.SessionID = JS_NewID()

            If Not OptionSave() Then Return
            If Not BefSave() Then Return
            If Not Work.TmpSave() Then Exit Sub

            If Not Work.ItemSave() Then Exit Sub
            ItemLoad()
        End Sub

        ''' <summary>
        ''' The option panel follows CanClose, and the grid is editable only when iStatus is above
        ''' 1.
        ''' </summary>
        Private Sub iStatusChanged(ByVal sender As Object, ByVal e As EventArgs)      'JS_ActionBar1_StatusChanged
            scrOption.Enabled = CanClose
            With dgbItem
                .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1,
                                                      False,
                                                      True))

                .OptionsView.ShowAutoFilterRow = True

                .ClearSorting()
            End With
        End Sub

        ''' <summary>
        ''' The filters are recomputed on every popup, so changes in Setup take effect without
        ''' reloading the form.
        ''' </summary>
        Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
            slkDepartID.Filter = Setup.DepartFilter()
        End Sub

        Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
            slkMacCateID.Filter = Setup.MacCateFilter()
        End Sub

        ''' <summary>
        ''' Changing any filter empties the loaded rows, so the grid never shows data from a
        ''' different department, category, date or shift. The Nothing check covers changes made
        ''' before the first load.
        ''' </summary>
        Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles slkMacCateID.EditValueChanged, slkDepartID.EditValueChanged, cldWorkDate.EditValueChanged, optShift.EditValueChanged
            If Work.ItemData Is Nothing Then Return

            Work.ItemData.Rows.Clear()
        End Sub

        ''' <summary>
        ''' iStatus becomes 1 when rows are bound and 0 when the table is empty, which also ends
        ''' edit mode after a reload.
        ''' </summary>
        Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
            iStatus = CByte(IIf(Work.ItemData.Rows.Count > 0, 1, 0))
        End Sub

        ''' <summary>
        ''' Single quotes in the category are doubled before they are put into the SQL fragment.
        ''' </summary>
        Private Sub AP_ModelListed1_BefFind(ByVal sender As Object, ByVal e As EventArgs) Handles AP_ModelListed1.BefFind
            AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
        End Sub

        Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
            With AP_Machine1
                ' A blank, "%" or "<LISTED>" production line is treated as no single line, so
                ' machines are filtered by category. Otherwise they are filtered by the chosen
                ' line.
                If {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) Then
                    .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
                Else
                    .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
                End If
            End With
        End Sub
#End Region

#Region " EVENT: CUSTOMBUTTON | TAB | PAGE | GRID - ROW | COL | HEADER "
        Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
            ' Both buttons do nothing unless a data row is focused.
            Dim iRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle) : If iRow Is Nothing Then Exit Sub

            Select Case CType(e.Button, EditorButton).Tag
                Case "Excel"
                    ' Excel import is allowed only when data is loaded but not being edited. The
                    ' wait form is closed on both the failure path and the success path.
                    If iStatus <> 1 Then Exit Sub
                    Using frm As New Libs.AP_ImportExcel() With {.Excel = "YPSE.xlsx"}
                    With frm
                        If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                    End With
                    End Using
                    JS_WaitFormShow()
                    If Not Work.ItemExcel() Then JS_WaitFormClose() : Exit Sub
                    dgcItem.DataSource = Work.ItemData
                    dgbItem.ExpandAllGroups()
                    JS_WaitFormClose()

                ' Only in edit mode: copies the three SS quantities into the IV columns for every
                ' row and recomputes SalaQty, keeping each row's adjustment.
                Case "IV"
                    If iStatus <= 1 Then Exit Sub
                    For Each Row As DataRow In Work.ItemData.Rows
                        Row("QtyUM1IV") = Row("QtyUM1SS")
                        Row("QtyUM2IV") = Row("QtyUM2SS")
                        Row("QtyUM3IV") = Row("QtyUM3SS")

                        QtyCalc(Row)
                    Next

            End Select
        End Sub

        Private Sub dgbItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgbItem.ShowingEditor
            Dim iRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle) : If iRow Is Nothing Then Exit Sub

            ' Employee editors are filtered to the department chosen on the form. IV quantity
            ' cells open only when Setup.IsWorkQty is set.
            Select Case dgbItem.FocusedColumn.Name
                Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                    Dim iCbo As JS_SearchX = TryCast(dgbItem.Columns(dgbItem.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                    iCbo.Filter = New InOperator("DepartID3", New String() {slkDepartID.Text})

                Case "QtyUM1IV", "QtyUM2IV", "QtyUM3IV"
                    e.Cancel = Not Setup.IsWorkQty
            End Select
        End Sub

        Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
            ' Recalculation runs only in edit mode, and a cell cleared to DBNull triggers nothing.
            If iStatus <= 1 Then Exit Sub
            Dim iRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
            If iRow(e.Column.Name) Is DBNull.Value Then Exit Sub

            Select Case e.Column.Name
                Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                    Dim iCbo As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                    If iCbo Is Nothing Then Exit Sub

                    Dim iKey As String = CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name))

                    ' Looks up the typed key in the editor's own data. When there is no match, the
                    ' stored row id and the name are blanked.
                    Dim iRt As Object = iCbo.GetRowByKeyValue(iKey)

                    Select Case e.Column.Name
                        Case "Emp1ID"
                            If iRt Is Nothing Then
                                iRow("EmpRow1ID") = ""
                                iRow("Emp1Name") = ""
                            Else
                                iRow("EmpRow1ID") = iRt("EmpRowID")
                                iRow("Emp1Name") = iRt("EmpName")

                                ' Slot 1 always resets its kind to P1 when an employee is found.
                                ' Slots 2 to 4 fill P2, P3 or P4 only when their kind is still
                                ' empty, so a kind chosen earlier is kept.
                                iRow("Kind1ID") = "P1"
                            End If

                        Case "Emp2ID"
                            If iRt Is Nothing Then
                                iRow("EmpRow2ID") = ""
                                iRow("Emp2Name") = ""
                            Else
                                iRow("EmpRow2ID") = iRt("EmpRowID")
                                iRow("Emp2Name") = iRt("EmpName")

                                If iRow("Kind2ID").Equals("") Then
                                    iRow("Kind2ID") = "P2"
                                End If
                            End If

                        Case "Emp3ID"
                            If iRt Is Nothing Then
                                iRow("EmpRow3ID") = ""
                                iRow("Emp3Name") = ""
                            Else
                                iRow("EmpRow3ID") = iRt("EmpRowID")
                                iRow("Emp3Name") = iRt("EmpName")

                                If iRow("Kind3ID").Equals("") Then
                                    iRow("Kind3ID") = "P3"
                                End If
                            End If

                        Case "Emp4ID"
                            If iRt Is Nothing Then
                                iRow("EmpRow4ID") = ""
                                iRow("Emp4Name") = ""
                            Else
                                iRow("EmpRow4ID") = iRt("EmpRowID")
                                iRow("Emp4Name") = iRt("EmpName")

                                If iRow("Kind4ID").Equals("") Then
                                    iRow("Kind4ID") = "P4"
                                End If
                            End If
                    End Select

                Case "QtyUM1IV", "QtyUM2IV", "QtyUM3IV"
                    ' The calculator fills the other unit columns from the edited one, then
                    ' SalaQty is rebuilt from IV plus adjustment.
                    QtyCalc1.CalcQty(iRow, e.Column.Name)
                    QtyCalc(iRow)

                Case "AdjQty1", "AdjQty2", "AdjQty3"
                    QtyCalc2.CalcQty(iRow, e.Column.Name)
                    QtyCalc(iRow)

                ' Any change to a start, end or downtime column recomputes TimeWork for that row.
                Case "TimeStart", "TimeEnd", "TimeChange", "TimeRepair", "TimeStop", "TimeWait", "TimeOther"
                    MinuteCalc(iRow)
            End Select
        End Sub
#End Region

End Class
