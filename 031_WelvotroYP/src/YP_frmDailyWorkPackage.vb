' Lets a user load, edit, delete and save daily work-package rows for one department, machine
' category, model, production line, machine, work date and shift, with up to four employee and
' kind slots per row. Loading runs BefLoad (header checks, then saving the three option lists
' under the current session), then ScheGet (finding the header through Work.Daily), then
' Work.ItemLoad, whose ItemData table becomes the grid source. Saving stamps a new session ID,
' saves the option lists, validates rows in BefSave, then calls Work.TmpSave and Work.ItemSave
' before reloading. The form-level iStatus decides editability: the grid is read-only unless
' iStatus is above 1. Changing any header control clears the loaded rows.
Imports DevExpress.Utils
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab.Buttons
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports Welvotro.FR


Public Class YP_frmDailyWorkPackage : Inherits JS_Form

    ''' <summary>
    ''' Work carries the header (Work.Daily) and the item table (Work.ItemData) bound to the grid;
    ''' every load, delete and save goes through it.
    ''' </summary>
    Private WithEvents Work As New YP_clsDailyWorkPackage
    ''' <summary>
    ''' Setup supplies the default department, machine category and production line, the popup
    ''' filters, the locked date and the IsWorkQty switch; IniForm calls DataGet before any of these
    ''' are read.
    ''' </summary>
    Private WithEvents Setup As New YP_clsSetup

    ''' <summary>
    ''' QtyCalc1 is given the two inventory-unit columns QtyUM1IV and QtyUM2IV in IniForm; QtyUM3 is
    ''' left empty here.
    ''' </summary>
    Private WithEvents QtyCalc1 As New Welvotro.AP.AP_QtyCalc With {.QtyUM3 = ""}
    ''' <summary>
    ''' QtyCalc2 is given the adjustment columns AdjQty1 and AdjQty2 in IniForm.
    ''' </summary>
    Private WithEvents QtyCalc2 As New Welvotro.AP.AP_QtyCalc With {.QtyUM3 = ""}

#Region "Functions"
    ''' <summary>
    ''' Runs once from Me_Load before any toolbar handler is attached, so lookups, defaults and
    ''' iStatus are in place before the first click.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()
        With dgcItem
            .Dock = DockStyle.Fill '//Derived from JS_GridControl
            .CellHintCol1 = "CellHint" '//Derived from JS_GridControl
            .CellHintCol2 = "ItemName1" '//Derived from JS_GridControl
        End With

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem '//Derived from JS_BandLayout
            .Layout()
        End With

        With dgbItem '//Derived from JS_GridBand
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
        ' Each employee column gets its own search editor fed from the shared JS_dtEmp2 table,
        ' limited to unlocked entries; the mouse wheel is turned off so it cannot change a picked
        ' value.
        Dim slkEmp1ID As JS_SearchX = TryCast(dgbItem.Columns("Emp1ID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp2List
            .SearchX = slkEmp1ID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        slkEmp1ID.AllowMouseWheel = False

        Dim slkEmp2ID As JS_SearchX = TryCast(dgbItem.Columns("Emp2ID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp2List
            .SearchX = slkEmp2ID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        slkEmp2ID.AllowMouseWheel = False

        Dim slkEmp3ID As JS_SearchX = TryCast(dgbItem.Columns("Emp3ID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp2List
            .SearchX = slkEmp3ID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        slkEmp3ID.AllowMouseWheel = False

        Dim slkEmp4ID As JS_SearchX = TryCast(dgbItem.Columns("Emp4ID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp2List
            .SearchX = slkEmp4ID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        slkEmp4ID.AllowMouseWheel = False

        ' Each kind combo loads the KindID system list and then removes T3, T4 and T5, so those
        ' codes cannot be picked in the grid.
        Dim cmbKind1ID As JS_ComboX = TryCast(dgbItem.Columns("Kind1ID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbKind1ID
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim cmbKind2ID As JS_ComboX = TryCast(dgbItem.Columns("Kind2ID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbKind2ID
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim cmbKind3ID As JS_ComboX = TryCast(dgbItem.Columns("Kind3ID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbKind3ID
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
        Dim cmbKind4ID As JS_ComboX = TryCast(dgbItem.Columns("Kind4ID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbKind4ID
            .FilterID = "KindID"
            .DataLoad()
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With


        ' Step editors load their own unlocked step lists, instead of sharing a table as the
        ' employee editors do.
        Dim slkStep1ID As JS_SearchX = TryCast(dgbItem.Columns("Step1ID").ColumnEdit, JS_SearchX)
        With New CL_slkPMStep
            .SearchX = slkStep1ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slkStep2ID As JS_SearchX = TryCast(dgbItem.Columns("Step2ID").ColumnEdit, JS_SearchX)
        With New CL_slkPMStep
            .SearchX = slkStep2ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slkStep3ID As JS_SearchX = TryCast(dgbItem.Columns("Step3ID").ColumnEdit, JS_SearchX)
        With New CL_slkPMStep
            .SearchX = slkStep3ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slkStep4ID As JS_SearchX = TryCast(dgbItem.Columns("Step4ID").ColumnEdit, JS_SearchX)
        With New CL_slkPMStep
            .SearchX = slkStep4ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The department lookup gets a copy of JS_dtDepart; IsAllow is true only when the menu
        ' grants add or edit rights.
        With New CL_slkDepartList
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        With New EM_slkMacCate
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        ' The model, production-line and machine lists share the menu ID; the model and machine
        ' Except filters set here are replaced by their BefFind handlers before each search.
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
        With QtyCalc1
            .QtyUM1 = "QtyUM1IV"
            .QtyUM2 = "QtyUM2IV"
        End With
        With QtyCalc2
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With

        ' The form opens on today's date with iStatus 1.
        cldWorkDate.DateTime = Today
        iStatus = 1
    End Sub

    ''' <summary>
    ''' Working quantity per unit is the inventory quantity plus the adjustment, e.g. QtyUM1IV 120
    ''' and AdjQty1 -5 give SalaQty1 115. Called after any IV or adjustment cell changes and after
    ''' the IV header button copies scale quantities.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub

    ''' <summary>
    ''' Stamps the current Work.Daily.SessionID on all three option lists, then saves them in order
    ''' and stops at the first failure, so later lists are not saved. ClickSave makes a new session
    ''' ID before calling this; BefLoad reuses the existing one.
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

    Private Function BefLoad() As Boolean
        JS_ErrorPro.Clear()
        ' Or, not OrElse, is used so both validators run and both controls can show their error at
        ' once.
        If JS_ErrorValidate(slkMacCateID) Or
            JS_ErrorValidate(slkDepartID) Then Return False

        ' Only these four shift codes are accepted; ScheGet takes the first two characters as
        ' ShiftCode, so "2D1" gives "2D".
        If {"1N1", "1N2", "2D1", "2D2"}.Contains(optShift.EditValue) = False Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        If OptionSave() = False Then Return False

        Return True
    End Function

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        ' AcceptChanges commits pending edits before the checks, marking rows Unchanged and
        ' dropping deleted rows, so TmpSave and ItemSave receive the table in that state.
        Work.ItemData.AcceptChanges()
        For Each row As DataRow In Work.ItemData.Rows
            row.ClearErrors()
            ' A row with zero QtyUM1IV gets no checks and no errors. Otherwise slot 1 needs both
            ' employee and kind, while slots 2 to 4 need a kind only when that slot's employee is
            ' filled, e.g. Emp3ID set with Kind3ID blank flags Kind3ID and the row.
            If row("QtyUM1IV") = 0 Then
                '//Không dùng dòng dữ liệu này
            Else
                If row("Emp1ID").Equals("") Then _
                    row.SetColumnError("Emp1ID", "Ô (cell) này bắt buộc nhập")
                If row("Kind1ID").Equals("") Then _
                row.SetColumnError("Kind1ID", "Ô (cell) này bắt buộc nhập")
                If row("Emp2ID").Equals("") = False Then
                    If row("Kind2ID").Equals("") Then _
                row.SetColumnError("Kind2ID", "Ô (cell) này bắt buộc nhập")
                End If
                If row("Emp3ID").Equals("") = False Then
                    If row("Kind3ID").Equals("") Then _
                row.SetColumnError("Kind3ID", "Ô (cell) này bắt buộc nhập")
                End If
                If row("Emp4ID").Equals("") = False Then
                    If row("Kind4ID").Equals("") Then _
                row.SetColumnError("Kind4ID", "Ô (cell) này bắt buộc nhập")
                End If
                If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        ' Each row's errors were cleared at the start of this loop, so only errors found in this
        ' pass block the save.
        If Work.ItemData.HasErrors Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Builds the header key from the controls, with TransID as the first three characters of the
    ''' menu ID, and looks it up; a blank MRowID after DataGet means no matching header, and loading
    ''' stops.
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
        End With
        If Work.Daily.MRowID.Equals("") Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Records whether the last ItemLoad got through every step; ClickEdit reads it to decide
    ''' whether to switch to edit mode.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    Private Sub ItemLoad()
        ' Reset first so any early return below leaves the flag False.
        bItemLoaded = False
        If BefLoad() = False Then Return
        If ScheGet() = False Then Return
        If Work.ItemLoad = False Then Return
        bItemLoaded = True
        ' When this changes the grid's source, dgbItem_DataSourceChanged sets iStatus to 1 or 0 by
        ' row count, which also undoes an edit status until ClickEdit sets it again.
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()
        If dgbItem.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        End If
    End Sub
#End Region

#Region "Form Control"
    ''' <summary>
    ''' Print and Undo both reload through ClickLoad, and Edit and Delete both pass through ClickBef
    ''' first, where they can be denied.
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

    Private Sub ClickLoad(ByVal sender As Object, ByVal e As EventArgs)
        ItemLoad()
    End Sub

    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        ' Denies Edit and Delete by setting sender.Tag to "Deny" when the work date is on or
        ' before the locked date: a work date equal to it gives DateDiff 0 and is denied, one day
        ' later gives 1 and is allowed.
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
            Return
        End If
    End Sub

    Private Sub ClickEdit(ByVal sender As Object, ByVal e As EventArgs)
        If BefLoad() = False Then Return
        ' A header and at least one row must already be loaded; clearing the rows through a header
        ' change also triggers this message.
        If Work.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
            Return
        End If
        ' The data is re-read before editing, and iStatus 3 is set only if that reload finished
        ' every step.
        ItemLoad()
        If Not bItemLoaded Then Return
        iStatus = 3
    End Sub

    Private Sub ClickDel(ByVal sender As Object, ByVal e As EventArgs)
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Return
        ' The list is reloaded only when Work.ItemDel reports success.
        If Work.ItemDel() Then ItemLoad()
    End Sub

    Private Sub ClickSave(ByVal sender As Object, ByVal e As EventArgs)
        ' A fresh session ID per save keeps this save's option lists apart from earlier ones; each
        ' following step stops the chain on failure, and the reload happens only after ItemSave
        ' succeeds.
        Work.Daily.SessionID = JS_NewID()
        If OptionSave() = False Then Return
        If BefSave() = False Then Return
        If Work.TmpSave = False Then Return
        If Work.ItemSave = False Then Return
        ItemLoad()
    End Sub

    Private Sub iStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The header panel follows CanClose, and the grid is editable only while iStatus is above
        ' 1; each status change also shows the filter row and drops any sorting.
        scrOption.Enabled = CanClose
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True) '//Derived from JS_GridBand
            .OptionsView.ShowAutoFilterRow = True
            .ClearSorting()
        End With

    End Sub

    Private Sub slkDepartID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkDepartID.BeforePopup
        ' The filter is applied each time the popup opens, so it always follows Setup.
        slkDepartID.Filter = Setup.DepartFilter
    End Sub

    Private Sub slkMacCateID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter
    End Sub

    Private Sub EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged,
                optShift.EditValueChanged, cldWorkDate.EditValueChanged
        ' ItemData is Nothing until the first load, so header changes before then do nothing.
        If Work.ItemData Is Nothing Then Return
        Work.ItemData.Rows.Clear()
    End Sub

    Private Sub dgbItem_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Any rows mean view mode (1), an empty table means 0, which keeps editing off either way.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub AP_ModelListed1_BefFind(ByVal sender As Object, ByVal e As EventArgs) _
        Handles AP_ModelListed1.BefFind
        ' Limits the model search to unlocked models in the chosen machine category; apostrophes
        ' are doubled so the category text stays inside its quoted literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
    End Sub

    Private Sub AP_Machine1_BefFind(ByVal sender As Object, ByVal e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            Dim s As String() = {"", "%", "<LISTED>"}
            ' A production line of "", "%" or "<LISTED>" filters machines by the machine category;
            ' any other value filters them by that production line.
            If s.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & Replace(AP_ProdLine1.Text, "'", "''") & "'))"
            End If
        End With
    End Sub

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        With e.Button
            Select Case .Tag
                Case "IV"
                    ' The IV button works only in edit mode; it overwrites both IV quantities of
                    ' every row with the scale quantities QtyUM1SS and QtyUM2SS and recomputes the
                    ' working quantities, without calling QtyCalc1.
                    If iStatus <= 1 Then Return
                    For Each row As DataRow In Work.ItemData.Rows
                        row("QtyUM1IV") = row("QtyUM1SS")
                        row("QtyUM2IV") = row("QtyUM2SS")
                        QtyCalc(row)
                    Next
            End Select
        End With
    End Sub

    Private Sub dgbItem_ShowingEditor(sender As Object, e As CancelEventArgs) _
        Handles dgbItem.ShowingEditor
        ' Employee editors show only people whose DepartID3 matches the header department, and IV
        ' quantity cells open only when Setup.IsWorkQty is true; other cells open as usual.
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Return
        Select Case dgbItem.FocusedColumn.Name
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                With TryCast(dgbItem.Columns(dgbItem.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                    .Filter = New InOperator("DepartID3", {slkDepartID.Text})
                End With
            Case "QtyUM1IV", "QtyUM2IV"
                e.Cancel = Not Setup.IsWorkQty
            Case Else '//AdjQty1, AdjQty2
        End Select
    End Sub

    Private Sub dgbItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Changes count only in edit mode, and a cell cleared to DBNull causes no lookups or
        ' recalculation.
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If row(e.Column.Name) Is DBNull.Value Then Return
        Select Case e.Column.Name
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                Dim slkEmpID As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slkEmpID Is Nothing Then Return
                Dim value As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' The chosen employee is found in the editor's own list; when found its EmpRowID
                ' is stored, otherwise the matching EmpRow column is blanked.
                Dim curRow As Object = slkEmpID.GetRowByKeyValue(value)
                Select Case e.Column.Name
                    Case "Emp1ID"
                        If curRow Is Nothing Then
                            row("EmpRow1ID") = ""
                        Else
                            row("EmpRow1ID") = curRow.Item("EmpRowID")
                            ' Slot 1 always resets Kind1ID to P1, while slots 2 to 4 fill P2, P3
                            ' or P4 only when their kind is still blank.
                            row("Kind1ID") = "P1"
                        End If
                    Case "Emp2ID"
                        If curRow Is Nothing Then
                            row("EmpRow2ID") = ""
                        Else
                            row("EmpRow2ID") = curRow.Item("EmpRowID")
                            If row("Kind2ID").Equals("") Then row("Kind2ID") = "P2"
                        End If
                    Case "Emp3ID"
                        If curRow Is Nothing Then
                            row("EmpRow3ID") = ""
                        Else
                            row("EmpRow3ID") = curRow.Item("EmpRowID")
                            If row("Kind3ID").Equals("") Then row("Kind3ID") = "P3"
                        End If
                    Case "Emp4ID"
                        If curRow Is Nothing Then
                            row("EmpRow4ID") = ""
                        Else
                            row("EmpRow4ID") = curRow.Item("EmpRowID")
                            If row("Kind4ID").Equals("") Then row("Kind4ID") = "P4"
                        End If
                End Select

            Case "QtyUM1IV", "QtyUM2IV"
                ' The unit calculator updates the paired quantity column first, then QtyCalc
                ' recomputes the working quantities.
                QtyCalc1.CalcQty(row, e.Column.Name)
                QtyCalc(row)

            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(row, e.Column.Name)
                QtyCalc(row)
        End Select

    End Sub

    Private Sub dgbItem_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbItem.RowCellClick
        ' A double click in view mode on a data row whose FItemID starts with "06" opens the scale
        ' package dialog for that row and header; the rows are reloaded when it returns OK.
        If e.Clicks <> 2 Then Return
        If iStatus <> 1 Then Return
        If e.RowHandle < 0 Then Return
        Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If Not row("FItemID").StartsWith("06") Then Return
        Using frm As New SS.SS_frmScalePackage
        With frm
            With .List
                .PackageRow = row
                .BranchID = JS_BranchID
                .ObjectID = slkDepartID.Text
                .WorkDate = cldWorkDate.DateTime
                .ShiftSub = optShift.EditValue
                .MachineID = row("MachineID")
                .ItemID = row("FItemID")
                .ViewI3ID = row("ViewI3ID")
                .SORowID = row("SOMRowID")
                .RdRowID = row("MOfRowID")
                .ShiftSub = optShift.EditValue
            End With
            If .ShowDialog = DialogResult.OK Then ItemLoad()
        End With
        End Using
    End Sub

#End Region
End Class
