' Drives a daily end-of-shift work entry screen: the user picks department, machine category,
' model, production line, machine, date and shift, loads matching item rows into a banded grid,
' assigns up to four employees with kinds and steps per row, adjusts quantities and saves. Loading
' runs ItemLoad → BefLoad (header checks plus OptionSave) → ScheGet (fills Work.Daily and looks up
' the schedule) → Work.ItemLoad, then binds Work.ItemData to the grid. Saving runs a new SessionID
' → OptionSave → BefSave row checks → Work.TmpSave → Work.ItemSave, then reloads. The shared
' iStatus value gates editing: 0 when no rows are bound, 1 when rows are loaded read-only, 3 after
' Edit. Changing any header key clears the loaded rows.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class YP_frmDailyWorkEnd
    Inherits JS_Form
    ''' <summary>
    ''' Holds the schedule header (Daily) and the item table (ItemData) shared by load, edit, delete
    ''' and save.
    ''' </summary>
    Private Property Work As New YP_clsDailyWorkEnd
    ''' <summary>
    ''' Filled once in IniForm and read for default header values, popup filters, the locked date
    ''' and whether invoiced quantities may be typed.
    ''' </summary>
    Private Property Setup As New YP_clsSetup
    ''' <summary>
    ''' Each calculator is bound to a pair of quantity columns in IniForm and is invoked from
    ''' CellValueChanged with the column that was edited; the third unit column is left blank for
    ''' both.
    ''' </summary>
    Private Property QtyCalc1 As New AP_QtyCalc With {.QtyUM3 = ""}
    Private Property QtyCalc2 As New AP_QtyCalc With {.QtyUM3 = ""}

#Region "IniForm"
    ''' <summary>
    ''' Setup.DataGet must run before the department, category and production-line defaults below
    ''' are read from it. The method ends with iStatus = 1.
    ''' </summary>
    Private Sub IniForm()
        '1. Đặt thuộc tính khi xử lý
        Work.MenuID = MenuAllow.MenuID

        Setup.DataGet()

        '2. Chuẩn bị lưới xử lý
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        '2.1. Chuẩn bị lưới nguồn Item
        Dim Band As New JS_BandLayout
        ' Column bands and layout for dgbItem are keyed by the menu ID, so each menu using this
        ' form keeps its own layout.
        With Band
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()
        End With

        '2.6. Lưới không cho thêm dòng
        With dgbItem
            ' Rows come only from Work.ItemLoad, so the user may edit cells but never add or
            ' remove rows.
            With .OptionsBehavior
                .AllowAddRows = DefaultBoolean.False
                .AllowDeleteRows = DefaultBoolean.False
                .EditingMode = GridEditingMode.Inplace
                .EditorShowMode = EditorShowMode.Default
            End With
            With .OptionsSelection
                .MultiSelect = True
                .MultiSelectMode = GridMultiSelectMode.CellSelect
            End With
        End With

        '3. Bat su kien tung dong
        '3.1 Nhan vien
        Dim Emp1X As JS_SearchX = TryCast(dgbItem.Columns("Emp1ID").ColumnEdit, JS_SearchX)
        ' All four employee columns get their own lookup over the shared employee table, limited
        ' to unlocked employees; ShowingEditor narrows each one further to the chosen department.
        Dim Emp1 As New HR_slkEmp2List
        With Emp1
            .SearchX = Emp1X
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        Emp1X.AllowMouseWheel = False

        Dim Emp2X As JS_SearchX = TryCast(dgbItem.Columns("Emp2ID").ColumnEdit, JS_SearchX)
        Dim Emp2 As New HR_slkEmp2List
        With Emp2
            .SearchX = Emp2X
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        Emp2X.AllowMouseWheel = False

        Dim Emp3X As JS_SearchX = TryCast(dgbItem.Columns("Emp3ID").ColumnEdit, JS_SearchX)
        Dim Emp3 As New HR_slkEmp2List
        With Emp3
            .SearchX = Emp3X
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        Emp3X.AllowMouseWheel = False

        Dim Emp4X As JS_SearchX = TryCast(dgbItem.Columns("Emp4ID").ColumnEdit, JS_SearchX)
        Dim Emp4 As New HR_slkEmp2List
        With Emp4
            .SearchX = Emp4X
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        Emp4X.AllowMouseWheel = False

        'Categorys
        Dim Kind1X As JS_ComboX = TryCast(dgbItem.Columns("Kind1ID").ColumnEdit, JS_ComboX)
        ' Each of the four kind columns loads the system list filtered by KindID and then drops
        ' the same six codes, so all four combos offer identical choices.
        Dim Kind1 As New AP_cmbSystemList
        With Kind1
            .ComboX = Kind1X
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("P3")
            .RowRemove("P4")
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim Kind2X As JS_ComboX = TryCast(dgbItem.Columns("Kind2ID").ColumnEdit, JS_ComboX)
        Dim Kind2 As New AP_cmbSystemList
        With Kind2
            .ComboX = Kind2X
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("P3")
            .RowRemove("P4")
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim Kind3X As JS_ComboX = TryCast(dgbItem.Columns("Kind3ID").ColumnEdit, JS_ComboX)
        Dim Kind3 As New AP_cmbSystemList
        With Kind3
            .ComboX = Kind3X
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("P3")
            .RowRemove("P4")
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim Kind4X As JS_ComboX = TryCast(dgbItem.Columns("Kind4ID").ColumnEdit, JS_ComboX)
        Dim Kind4 As New AP_cmbSystemList
        With Kind4
            .ComboX = Kind4X
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("P3")
            .RowRemove("P4")
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        '3.2. Nguyen cong doan
        Dim Step1X As JS_SearchX = TryCast(dgbItem.Columns("Step1ID").ColumnEdit, JS_SearchX)
        ' Each step column gets an independent lookup of unlocked steps, loaded from the data
        ' source rather than from a shared table.
        Dim Step1 As New CL_slkPMStep
        With Step1
            .SearchX = Step1X
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim Step2X As JS_SearchX = TryCast(dgbItem.Columns("Step2ID").ColumnEdit, JS_SearchX)
        Dim Step2 As New CL_slkPMStep
        With Step2
            .SearchX = Step2X
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim Step3X As JS_SearchX = TryCast(dgbItem.Columns("Step3ID").ColumnEdit, JS_SearchX)
        Dim Step3 As New CL_slkPMStep
        With Step3
            .SearchX = Step3X
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim Step4X As JS_SearchX = TryCast(dgbItem.Columns("Step4ID").ColumnEdit, JS_SearchX)
        Dim Step4 As New CL_slkPMStep
        With Step4
            .SearchX = Step4X
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '3.3. Bo phan
        Dim Depart As New CL_slkDepartList
        With Depart
            ' The department can be changed only when the menu grants add or edit rights.
            .IsAllow = (MenuAllow.IsAdd OrElse MenuAllow.IsEdit)
            .Search = slkDepartID
            ' The lookup works on its own copy of the shared department table.
            .DataSet(JS_dtDepart.Copy)
        End With

        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        '3.5. Loai may
        Dim MacCate As New EM_slkMacCate
        With MacCate
            .Search = slkMacCateID
            ' Only unlocked categories flagged IsCap=1 are offered; the same flag also restricts
            ' the model and machine lists.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        '3.6. Model
        With AP_ModelListed1
            ' This Except value is only the starting filter; AP_ModelListed1_BefFind replaces it
            ' with one tied to the current machine category before each search.
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        '3.6. Dây chuyền
        With AP_ProdLine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
            .Text = Setup.ProdLineID
        End With

        '3.6. May san xuat
        With AP_Machine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        ' QtyCalc1 works on the invoiced quantity pair and QtyCalc2 on the adjustment pair;
        ' QtyCalc then sums each pair into the salary quantities.
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
        End With
        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With
        cldWorkDate.DateTime = Today
        iStatus = 1

    End Sub
    ''' <summary>
    ''' Salary quantity = invoiced + adjustment for each unit, e.g. QtyUM1IV 120 and AdjQty1 -5 give
    ''' SalaQty1 115. The sum relies on late binding of the row values.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub

    ''' <summary>
    ''' Stamps the three multi-select lists with the current Daily session ID and saves each one,
    ''' stopping at the first failure. BefLoad calls it with the existing session and ClickSave with
    ''' a fresh one, so the stored selections always match the current picks before the schedule
    ''' lookup or item save that follows.
    ''' </summary>
    Private Function OptionSave() As Boolean
        AP_ModelListed1.Listed.SessionID = Work.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Work.Daily.SessionID
        AP_Machine1.Listed.SessionID = Work.Daily.SessionID

        If AP_ModelListed1.DataSave = False Then Return False
        If AP_ProdLine1.DataSave = False Then Return False
        If AP_Machine1.DataSave = False Then Return False

        Return True
    End Function
#End Region

#Region "Bef"
    Private Function BefLoad() As Boolean
        JS_ErrorPro.Clear()
        Dim IsRead As Boolean
        ' The validate call sits left of OrElse so both lookups are always checked and both get
        ' error marks even when the first one already failed.
        IsRead = JS_ErrorValidate(slkMacCateID, "")
        IsRead = JS_ErrorValidate(slkDepartID, "") OrElse IsRead
        If IsRead Then Return False
        ' Only these four shift codes are accepted; ScheGet relies on this because it takes the
        ' first two characters as the shift code (e.g. "2D1" → "2D").
        If {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) = False Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        If OptionSave() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Marks required cells on every row that has an invoiced quantity and returns False if any row
    ''' carries an error.
    ''' </summary>
    Private Function BefSave() As Boolean
        '1. Xóa cảnh báo lỗi
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        '2. Xóa cảnh báo lỗi lưới
        Work.ItemData.AcceptChanges()
        For Each row As DataRow In Work.ItemData.Rows
            row.ClearErrors()

            ' Rows with zero invoiced quantity are skipped entirely. Otherwise employee 1 and its
            ' kind are required, while employees 2 to 4 are optional but each needs a kind once an
            ' employee is chosen.
            If row.Item("QtyUM1IV") = 0 Then Continue For
            If row.Item("Emp1ID").Equals("") Then
                row.SetColumnError("Emp1ID", "Ô (cell) này bắt buộc nhập")
            End If
            If row.Item("Kind1ID").Equals("") Then
                row.SetColumnError("Kind1ID", "Ô (cell) này bắt buộc nhập")
            End If
            If row.Item("Emp2ID").Equals("") = False AndAlso row.Item("Kind2ID").Equals("") Then
                row.SetColumnError("Kind2ID", "Ô (cell) này bắt buộc nhập")
            End If
            If row.Item("Emp3ID").Equals("") = False AndAlso row.Item("Kind3ID").Equals("") Then
                row.SetColumnError("Kind3ID", "Ô (cell) này bắt buộc nhập")
            End If
            If row.Item("Emp4ID").Equals("") = False AndAlso row.Item("Kind4ID").Equals("") Then
                row.SetColumnError("Kind4ID", "Ô (cell) này bắt buộc nhập")
            End If

            ' A row-level message lets the grid flag the whole row as well as the individual
            ' cells.
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If Work.ItemData.HasErrors = True Then Return False
        Return True

    End Function
#End Region

#Region "Proc"
    ''' <summary>
    ''' Copies every header choice into Work.Daily and asks it to find the schedule; an empty MRowID
    ''' afterwards means no schedule matched and loading stops. TransID is the first three
    ''' characters of the menu ID, so the menu ID must have at least three characters.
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
            .WorkDate = cldWorkDate.Text
            .ShiftSub = optShift.EditValue

            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()
            If .MRowID.Equals("") Then Return False
        End With
        Return True

    End Function

    ''' <summary>
    ''' Reset at the start of each load and set only after every step succeeds, so ClickEdit can
    ''' tell whether its reload worked.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    Private Sub ItemLoad()
        bItemLoaded = False
        If BefLoad() = False Then Return
        If ScheGet() = False Then Return
        If Work.ItemLoad() = False Then Return
        bItemLoaded = True
        ' Binding raises DataSourceChanged, which sets iStatus to 1 when rows exist or 0 when the
        ' table is empty.
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()

        ' Once rows are shown the options dock panel auto-hides to free space for the grid.
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniForm()

        ' The print bar's Print button is reused as the load command, and Undo simply reloads from
        ' the database.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickLoad
        ' Both the edit and delete pre-checks go through ClickBef so that either action is refused
        ' for locked dates.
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

    Private Sub ClickBef(sender As Object, e As EventArgs)
        ' Counts whole days from LockedDate to the work date; zero or negative means the date is
        ' on or before the lock, e.g. lock on the 10th and work date the 10th gives 0 and the
        ' action is denied through the sender's Tag.
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs)
        If BefLoad() = False Then Return
        ' Editing needs a prior successful load; the rows are then reloaded fresh, and edit mode
        ' (iStatus 3) is entered only if that reload succeeded.
        If Work.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
            Return
        End If
        Me.ItemLoad()
        If Not bItemLoaded Then Return
        iStatus = 3
    End Sub
    Private Sub ClickDel(sender As Object, e As EventArgs)
        ' Deletion needs explicit confirmation and reloads the grid only when Work.ItemDel
        ' succeeds.
        If AP_ConfirmAlert() <> DialogResult.OK Then Return
        If Work.ItemDel Then ItemLoad()

    End Sub
    Private Sub ClickSave(sender As Object, e As EventArgs)
        ' A fresh session ID per save keeps this save's list selections and temporary rows apart
        ' from earlier ones.
        Work.Daily.SessionID = JS_NewID
        If OptionSave() = False Then Return
        If BefSave() = False Then Return
        If Work.TmpSave() = False Then Return
        If Work.ItemSave() = False Then Return
        Me.ItemLoad()

    End Sub

    Private Sub iStatusChanged(sender As Object, e As EventArgs)
        ' The options panel follows CanClose, and the grid is read-only whenever iStatus is 0 or
        ' 1.
        scrOption.Enabled = CanClose
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With
    End Sub


    Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
        ' Filters are computed each time the popup opens, so they reflect Setup at that moment.
        slkDepartID.Filter = Setup.DepartFilter()
    End Sub

    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter()
    End Sub

    ''' <summary>
    ''' Changing date, shift, category or department invalidates the loaded rows, so they are
    ''' cleared rather than left showing data for other header values. The Nothing check covers
    ''' changes made before the first load.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles optShift.EditValueChanged, cldWorkDate.EditValueChanged, slkMacCateID.EditValueChanged, slkDepartID.EditValueChanged
        If Work.ItemData Is Nothing Then Return
        Work.ItemData.Rows.Clear()
    End Sub

    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Status 0 means nothing is loaded and 1 means rows are loaded read-only; this also drops
        ' any edit mode after a reload.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)

    End Sub

    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Models are limited to the currently chosen machine category; single quotes in the code
        ' are doubled for the SQL literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
    End Sub

    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' With no specific production line ("", "%" or "<LISTED>") machines are filtered by
            ' category; otherwise they are filtered by the chosen line only.
            If {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & Replace(AP_ProdLine1.Text, "'", "''") & "'))"
            End If
        End With
    End Sub

#End Region


    ''' <summary>
    ''' Only in edit mode: the "IV" header button copies the SS quantities into the invoiced columns
    ''' for every row and recomputes salary quantities.
    ''' </summary>
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        If iStatus <= 1 Then Return
        Select Case CType(e.Button, EditorButton).Tag
            Case "IV"
                For Each row As DataRow In Work.ItemData.Rows
                    With row
                        .Item("QtyUM1IV") = .Item("QtyUM1SS")
                        .Item("QtyUM2IV") = .Item("QtyUM2SS")
                    End With
                    QtyCalc(row)
                Next
        End Select
    End Sub

    Private Sub dgbItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Select Case dgbItem.FocusedColumn.Name
            ' Employee pickers show only employees whose DepartID3 equals the header department.
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                Dim sle As JS_SearchX = TryCast(dgbItem.Columns(dgbItem.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                sle.Filter = New DevExpress.Data.Filtering.InOperator("DepartID3", {slkDepartID.Text})
            Case "QtyUM1IV", "QtyUM2IV"
                ' Invoiced quantities can be typed only when Setup.IsWorkQty allows it; otherwise
                ' the editor is cancelled.
                e.Cancel = Setup.IsWorkQty = False

        End Select
    End Sub

    Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Changes outside edit mode, and cells cleared to DBNull, are ignored.
        If iStatus <= 1 Then Return

        Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If row.Item(e.Column.Name) Is DBNull.Value Then Return

        Select Case e.Column.Name
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                Dim sle As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If sle Is Nothing Then Return
                Dim Value As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' The typed employee key is looked up in the editor's data; no match clears the
                ' row ID and name, a match copies them in.
                Dim r2 As Object = sle.GetRowByKeyValue(Value)
                Select Case e.Column.Name
                    Case "Emp1ID"
                        If r2 Is Nothing Then
                            row.Item("EmpRow1ID") = ""
                            row.Item("Emp1Name") = ""
                        Else
                            With row
                                .Item("EmpRow1ID") = r2.Item("EmpRowID")
                                .Item("Emp1Name") = r2.Item("EmpName")
                                ' Kind 1 is always reset to P1, while kinds 2 to 4 get a default
                                ' only when still empty, keeping any kind the user already chose.
                                .Item("Kind1ID") = "P1"
                            End With
                        End If
                    Case "Emp2ID"
                        If r2 Is Nothing Then
                            row.Item("EmpRow2ID") = ""
                            row.Item("Emp2Name") = ""
                        Else
                            With row
                                .Item("EmpRow2ID") = r2.Item("EmpRowID")
                                .Item("Emp2Name") = r2.Item("EmpName")
                                If .Item("Kind2ID").Equals("") Then .Item("Kind2ID") = "P2"
                            End With
                        End If
                    Case "Emp3ID"
                        If r2 Is Nothing Then
                            row.Item("EmpRow3ID") = ""
                            row.Item("Emp3Name") = ""
                        Else
                            With row
                                .Item("EmpRow3ID") = r2.Item("EmpRowID")
                                .Item("Emp3Name") = r2.Item("EmpName")
                                If .Item("Kind3ID").Equals("") Then .Item("Kind3ID") = "P3"
                            End With
                        End If
                    Case "Emp4ID"
                        If r2 Is Nothing Then
                            row.Item("EmpRow4ID") = ""
                            row.Item("Emp4Name") = ""
                        Else
                            With row
                                .Item("EmpRow4ID") = r2.Item("EmpRowID")
                                .Item("Emp4Name") = r2.Item("EmpName")
                                If .Item("Kind4ID").Equals("") Then .Item("Kind4ID") = "P4"
                            End With
                        End If
                End Select
            ' A changed unit quantity is first balanced by the calculator against its pair, then
            ' the salary totals are recomputed.
            Case "QtyUM1IV", "QtyUM2IV"
                QtyCalc1.CalcQty(row, e.Column.Name)
                QtyCalc(row)

            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(row, e.Column.Name)
                QtyCalc(row)
        End Select
    End Sub

    Private Sub dgbItem_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbItem.RowCellClick
        ' Only a double-click on a real data row while rows are loaded but not in edit mode opens
        ' the scale dialog.
        If e.Clicks <> 2 Then Return
        If iStatus <> 1 Then Return
        If e.RowHandle < 0 Then Return

        Dim row As DataRow
        row = dgbItem.GetDataRow(e.RowHandle)
        ' The dialog is prefilled from the header and the clicked row, and the grid reloads only
        ' when it closes with OK.
        Using dlg As New SS.SS_frmScaleEnded
        With dlg
            .List.PackageRow = row
            .List.BranchID = JS_BranchID
            .List.ObjectID = slkDepartID.Text
            .List.WorkDate = cldWorkDate.DateTime
            .List.ShiftSub = optShift.EditValue
            .List.MachineID = row.Item("MachineID")
            .List.ItemID = row.Item("FItemID")
            .List.ViewI3ID = row.Item("ViewI3ID")
            .List.SORowID = row.Item("SOMRowID")
            .List.RdRowID = row.Item("MOfRowID")
            .List.ShiftSub = optShift.EditValue

            If .ShowDialog = DialogResult.OK Then ItemLoad()
        End With
        End Using
    End Sub
End Class
