' Runs a daily recycle-work entry form: the user picks department, machine category, work date,
' shift and optional model, production-line and machine lists, then loads a schedule header and
' two grids, one of item quantities and one of employees. Loading goes ItemLoad → BefLoad
' (validation, then saving the pickers under the current SessionID) → ScheGet (header lookup,
' needs a non-empty MRowID) → Work.ItemLoad and WorkEmp.EmpLoad. Saving takes a new SessionID,
' saves the pickers, validates with BefSave, then runs ItemSave, EmpSave and RecycleSave in that
' order, stopping at the first failure, and reloads. iStatus gates every edit: above 1 the grids
' are editable. Changing any header criterion clears the loaded rows.
Imports Welvotro.Libs
Imports System.ComponentModel

Public Class YP_frmDailyWorkRecycle
    Private Property Work As New YP_clsDailyWorkRecycle
    Private Property Setup As New YP_clsSetup
    ''' <summary>
    ''' Gets the row and the changed column name in dgbItem_CellValueChanged. Its two column names
    ''' (QtyUM1IV, QtyUM2IV) are set in IniForm, and its third unit column is left empty.
    ''' </summary>
    Private Property QtyCalc1 As New Welvotro.AP.AP_QtyCalc With {.QtyUM3 = ""}
    Private Property QtyCalc2 As New Welvotro.AP.AP_QtyCalc With {.QtyUM3 = ""}

    ''' <summary>
    ''' Must run before any load. Setup.DataGet fills the defaults used below (DepartID, MacCateID,
    ''' ProdLineID) and the LockedDate, filters and IsWorkQty flag that later handlers read.
    ''' </summary>
    Private Sub IniForm()

        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()

        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        ' The item grid layout is keyed by the menu, while the employee grid below uses the fixed
        ' id "YPWRE".
        Dim objBand As New Welvotro.Libs.JS_BandLayout
        With objBand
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

        'StepID
        Dim slkStepID As Welvotro.Libs.JS_SearchX = TryCast(dgbItem.Columns.Item("StepID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        ' The step lookup lists only unlocked steps. dgbItem_CellValueChanged reads StepName1 from
        ' it when StepID changes.
        Dim objSlk As New Welvotro.CL.CL_slkPMStep
        With objSlk
            .SearchX = slkStepID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        slkStepID.AllowMouseWheel = False
        '-----------------------------------------------------------
        With dgcEmp
            .Dock = DockStyle.Fill
        End With

        Dim objGrid As New Welvotro.Libs.JS_GridLayout
        With objGrid
            .GridID = "YPWRE"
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

        Dim slkProdLineID As Welvotro.Libs.JS_SearchX = TryCast(dgvEmp.Columns.Item("ProdLineID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        Dim objProdLine As New Welvotro.CL.EM_slkProdLine
        With objProdLine
            .SearchX = slkProdLineID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        slkProdLineID.AllowMouseWheel = False

        Dim slkEmpID As Welvotro.Libs.JS_SearchX = TryCast(dgvEmp.Columns.Item("EmpID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        ' This lookup is fed from the shared JS_dtEmp2 table instead of DataLoad. The EmpID
        ' handler copies EmpRowID and EmpName from its rows.
        Dim objEmp As New Welvotro.CL.HR_slkEmp2List
        With objEmp
            .SearchX = slkEmpID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        slkEmpID.AllowMouseWheel = False

        Dim cmbKindID As Welvotro.Libs.JS_ComboX = TryCast(dgvEmp.Columns.Item("KindID").ColumnEdit, Welvotro.Libs.JS_ComboX)
        Dim objKind As New Welvotro.CL.AP_cmbSystemList
        With objKind
            .ComboX = cmbKindID
            .FilterID = "KindID"
            .DataLoad()
            ' These four kind codes are removed from the combo, so they cannot be chosen in the
            ' employee grid.
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With

        '-------------------------------------------------------------
        Dim objDepartList As New Welvotro.CL.CL_slkDepartList
        With objDepartList
            ' The department lookup can be used only when the user may add or edit.
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            ' The lookup is bound to a copy of JS_dtDepart, so it works on its own table.
            .DataSet(JS_dtDepart.Copy)
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        Dim objMacCate As New Welvotro.CL.EM_slkMacCate
        With objMacCate
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        ' All three list pickers share the menu id. The Except filters set here are base values:
        ' the BefFind handlers replace them for the model and machine pickers before each search.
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

        cldWorkDate.DateTime = Today
        ' Status 1 leaves both grids read-only (see iStatusChanged) until a load and edit raise
        ' it.
        iStatus = 1

    End Sub

    ''' <summary>
    ''' Salary quantity is finished quantity plus adjustment, per unit. For example, QtyUM1IV 100
    ''' and AdjQty1 -5 give SalaQty1 95.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1IV") + .Item("AdjQty1")
            .Item("SalaQty2") = .Item("QtyUM2IV") + .Item("AdjQty2")
        End With
    End Sub

    ''' <summary>
    ''' Stamps the current Daily.SessionID on each picker, then saves the model, production-line and
    ''' machine selections in that order. It returns False at the first save that fails. Both
    ''' BefLoad and ClickSave call it.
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
        ' h1 and h2 are evaluated separately so that both controls get their error marks before
        ' returning. A True result means that control failed.
        Dim h1 As Boolean = JS_ErrorValidate(slkMacCateID, "")
        Dim h2 As Boolean = JS_ErrorValidate(slkDepartID, "")
        If h1 OrElse h2 Then Return False
        ' The shift option must hold one of these four codes. Any other value, including none,
        ' puts an error on optShift and stops the load.
        Dim arrShift() As String = {"1N1", "1N2", "2D1", "2D2"}
        If Not arrShift.Contains(optShift.EditValue) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        If Not OptionSave() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Runs before saving. It needs at least one employee row, checks flagged item rows, then marks
    ''' missing production line, employee or kind on each employee row. It switches to the tab that
    ''' holds the first problem.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        'nhan vien
        If Work.WorkEmp.EmpData.Rows.Count <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập danh sách nhân viên sản xuất."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            tabGrid.SelectedTabPage = page2
            Return False
        End If

        ' Rows with QtyUM1IV of 0 are skipped. Any other row still flagged gets a row message, and
        ' the table check below sends the user to page1.
        For Each row As DataRow In Work.ItemData.Rows
            row.ClearErrors()
            If row("QtyUM1IV") = 0 Then Continue For
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If Work.ItemData.HasErrors Then
            tabGrid.SelectedTabPage = page1
            Return False
        End If

        ' Commits pending employee edits as unchanged before the rows are checked. EmpNew does the
        ' same.
        Work.WorkEmp.EmpData.AcceptChanges()
        For Each row As DataRow In Work.WorkEmp.EmpData.Rows
            row.ClearErrors()
            ' Rows with an empty EmpID are ignored, so the blank trailing row added by EmpNew does
            ' not block the save.
            If row.Item("EmpID").Equals("") Then Continue For
            If row.Item("ProdLineID").Equals("") Then
                row.SetColumnError("ProdLineID", "Ô (cell) này bắt buộc nhập")
                ' The column with the error is made visible so the user can see the mark.
                dgvEmp.Columns("ProdLineID").Visible = True
            End If

            ' An EmpID that is filled while EmpRowID is empty means the code did not match the
            ' lookup, because dgvEmp_CellValueChanged blanks EmpRowID on a miss. The error is
            ' therefore shown on the EmpID column.
            If row.Item("EmpRowID").Equals("") Then
                row.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                dgvEmp.Columns("EmpID").Visible = True
            End If

            If row.Item("KindID").Equals("") Then
                row.SetColumnError("KindID", "Ô (cell) này bắt buộc nhập")
                dgvEmp.Columns("KindID").Visible = True
            End If
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If Work.WorkEmp.EmpData.HasErrors Then
            tabGrid.SelectedTabPage = page2
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies the header criteria into Work.WorkEmp.Daily and looks up the schedule. TransID is the
    ''' first 3 characters of the menu id, and ShiftCode is the first 2 of the shift: "2D1" gives
    ''' "2D". An empty MRowID after DataGet means no schedule was found.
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
            .ShiftSub = optShift.EditValue
            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()
            If .MRowID.Equals("") Then Return False
        End With
        Return True
    End Function

    ''' <summary>
    ''' Set True only when every step of ItemLoad succeeds. ClickEdit reads it to decide whether to
    ''' enter edit mode.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    Private Sub ItemLoad()
        ' Reset first so that a failed reload leaves the flag False.
        bItemLoaded = False
        If Not BefLoad() Then Exit Sub

        If Not ScheGet() Then Exit Sub

        If Not Work.ItemLoad() Then Exit Sub
        If Not Work.WorkEmp.EmpLoad() Then Exit Sub

        bItemLoaded = True
        ' Rebinding raises dgbItem_DataSourceChanged, which resets iStatus to 1 or 0 from the row
        ' count.
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()

        dgcEmp.DataSource = Work.WorkEmp.EmpData
        dgvEmp.ExpandAllGroups()

        ' Once items are shown, the criteria dock panel auto-hides to give the grids room.
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Appends a blank employee row only in edit mode and only when the grid is empty, or the focus
    ''' is on the last row and that row already has an EmpID. This keeps at most one blank trailing
    ''' row.
    ''' </summary>
    Private Sub EmpNew()
        If iStatus <= 1 Then Exit Sub
        If Work.WorkEmp.EmpData Is Nothing Then Exit Sub
        Work.WorkEmp.EmpData.AcceptChanges()

        dgvEmp.UpdateTotalSummary()
        If dgvEmp.RowCount > 0 Then
            If dgvEmp.FocusedRowHandle < dgvEmp.RowCount - 1 Then Exit Sub
            If dgvEmp.GetRowCellValue(dgvEmp.FocusedRowHandle, "EmpID").Equals("") Then Exit Sub
        End If
        Dim row As DataRow = Work.WorkEmp.EmpNew()
    End Sub

    ''' <summary>
    ''' Print and undo both reload the data. The edit and delete before-events share the lock-date
    ''' check in ClickBef.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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

    Private Sub ClickBef(sender As Object, e As EventArgs)
        ' Refuses the action when the work date is on or before the locked date. With a lock on
        ' day 10, a work date of day 10 gives 0 and is denied, while day 11 gives 1 and is
        ' allowed. The refusal is passed back through the sender's Tag.
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub

    ''' <summary>
    ''' Editing needs a prior load: a found schedule (MRowID) and at least one item row. The data is
    ''' then reloaded, and status 3 is set only if that reload succeeds.
    ''' </summary>
    Private Sub ClickEdit(sender As Object, e As EventArgs)
        If Not BefLoad() Then Exit Sub

        If Work.WorkEmp.Daily.MRowID.Equals("") OrElse (Work.ItemData.Rows.Count <= 0) Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
            Exit Sub
        End If

        ItemLoad()
        If Not bItemLoaded Then Return
        iStatus = 3
    End Sub

    Private Sub ClickDel(sender As Object, e As EventArgs)
        ' Deletes only after the user confirms, and reloads only when the delete succeeds.
        If AP.Func.AP_ConfirmAlert = DialogResult.OK Then
            If Work.ItemDel Then ItemLoad()
        End If
    End Sub

    Private Sub ClickSave(sender As Object, e As EventArgs)
        ' A fresh session id is made first, so the picker selections saved by OptionSave belong to
        ' this save.
        Work.WorkEmp.Daily.SessionID = JS_NewID()
        If Not OptionSave() Then Exit Sub
        If Not BefSave() Then Exit Sub

        If Not Work.ItemSave() Then Exit Sub
        If Not Work.WorkEmp.EmpSave() Then Exit Sub
        If Not Work.RecycleSave Then Exit Sub

        ' The reload rebinds the grids, which drops the status back to read-only through
        ' dgbItem_DataSourceChanged.
        ItemLoad()
    End Sub

    ''' <summary>
    ''' Raised when the action bar changes status. It enables the criteria panel per CanClose, makes
    ''' both grids editable only when iStatus is above 1, and clears any user sorting.
    ''' </summary>
    Private Sub iStatusChanged(sender As Object, e As EventArgs)
        scrOption.Enabled = CanClose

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
        ' The department filter is taken from Setup again before each popup.
        slkDepartID.Filter = Setup.DepartFilter()
    End Sub

    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter()
    End Sub
#Region "Schedule"
    '----------------------------------------------------------------------------------
    Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles cldWorkDate.EditValueChanged, slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged, optShift.EditValueChanged
        ' A change to the date, department, category or shift empties both grids so their rows
        ' cannot be saved against new criteria. The guard covers the time before the first load,
        ' when ItemData is not yet set.
        If Work.ItemData Is Nothing Then Exit Sub
        Work.ItemData.Rows.Clear()
        Work.WorkEmp.EmpData.Rows.Clear()
    End Sub

    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Any rows give 1 (loaded, read-only) and none give 0. ClickEdit raises it to 3.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)
    End Sub
#End Region

#Region "eMachine1"
    '----------------------------------------------------------------------------------
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Restricts models to the chosen machine category. Quotes are doubled for the SQL literal,
        ' so A'B becomes A''B.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
    End Sub

    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' With no real production line (blank, "%" or "<LISTED>"), machines are filtered by
            ' category. Otherwise they are filtered by that line.
            If {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & Replace(slkMacCateID.Text, "'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & Replace(AP_ProdLine1.Text, "'", "''") & "'))"
            End If
        End With
    End Sub
#End Region

#Region "eMachine2"
    '----------------------------------------------------------------------------------
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Header buttons work only in edit mode and need a focused item row, whose MRowID is
        ' copied into employees added from the list.
        If iStatus <= 1 Then Exit Sub
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        Dim tag = e.Button.Tag

        ' Opens a multi-select employee list pre-filtered on DepartID3 Like the chosen department,
        ' with quitted employees excluded. Each picked employee becomes a new row with KindID P1.
        If tag = "Emp" Then 'Nhan vien
            Dim objFind As New Welvotro.Libs.JS_Find
            With objFind
                .DataField = "DepartID3"
                .DataFunc = "Like"
                .DataValue = slkDepartID.Text
            End With

            Using objList As New AP.AP_frmPrintList
            With objList
                .FindDefault.Add(objFind)
                .IsFindWhenOpen = True
                .Listed.IsMultiSelect = True
                .Listed.ListID = "HRE"
                .Listed.FilterID = "HRE"
                .Listed.Except = "(IsQuited=0)"
                ' Cancelling jumps to GoTiep, which ends this branch without adding rows. The
                ' Using block still disposes the dialog.
                If .ShowDialog <> DialogResult.OK Then GoTo GoTiep

                Dim dt As DataTable = .Listed.DataSaved
                For Each r As DataRow In dt.Rows
                    Dim rItem As DataRow = Work.WorkEmp.EmpData.NewRow
                    Welvotro.Libs.JS_Data.JS_FixNull(rItem)
                    With rItem
                        .Item("MRowID") = row.Item("MRowID")
                        .Item("EmpRowID") = r.Item("EmpRowID")
                        .Item("EmpID") = r.Item("PrintID")
                        .Item("EmpName") = r.Item("PrintName")
                        .Item("KindID") = "P1"
                    End With
                    Work.WorkEmp.EmpData.Rows.Add(rItem)
                Next
                tabGrid.SelectedTabPage = page2
            End With
            End Using
GoTiep:
        ElseIf tag = "Excel" Then
            ' Imports employees from an Excel template. The wait form is closed on both the
            ' failure and success paths, and the grid is rebound to EmpData afterwards.
            Using objList As New Libs.AP_ImportExcel With {.Excel = "YPWEE.xlsx"}
            With objList
                If .ShowDialog <> DialogResult.OK Then Exit Sub
                JS_WaitFormShow()
                If Not Work.WorkEmp.EmpExcel Then
                    JS_WaitFormClose()
                    Exit Sub
                End If
                dgcEmp.DataSource = Work.WorkEmp.EmpData
                JS_WaitFormClose()
                tabGrid.SelectedTabPage = page2
            End With
            End Using

        ElseIf tag = "IV" Then  'cap nhap thanh pham
            ' Copies the MF quantities into the IV columns of every item and recomputes the salary
            ' quantities. Adjustments are kept.
            For Each r As DataRow In Work.ItemData.Rows
                r.Item("QtyUM1IV") = r.Item("QtyUM1MF")
                r.Item("QtyUM2IV") = r.Item("QtyUM2MF")
                QtyCalc(r)
            Next
            tabGrid.SelectedTabPage = page1
        End If
    End Sub

    Private Sub dgbItem_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        Select Case dgbItem.FocusedColumn.Name
            Case "QtyUM1IV", "QtyUM2IV"
                ' The IV quantity columns open an editor only when Setup.IsWorkQty is set. Other
                ' columns are unaffected.
                e.Cancel = Not Setup.IsWorkQty

            Case Else

        End Select
    End Sub

    Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Reacts only in edit mode, and ignores a value cleared to null.
        If iStatus <= 1 Then Exit Sub
        Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If row(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "StepID"
                Dim colSlk As Welvotro.Libs.JS_SearchX = TryCast(dgbItem.Columns.Item(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                If colSlk Is Nothing Then Exit Sub

                Dim objKey As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' An unknown step key blanks StepName1 instead of keeping the old name.
                Dim objRow = colSlk.GetRowByKeyValue(objKey)
                If objRow Is Nothing Then
                    row.Item("StepName1") = ""
                Else
                    row.Item("StepName1") = objRow("StepName1")
                End If
            Case "QtyUM1IV", "QtyUM2IV"
                ' CalcQty runs before QtyCalc, so SalaQty is summed from the quantities as CalcQty
                ' left them.
                QtyCalc1.CalcQty(row, e.Column.Name)
                QtyCalc(row)

            Case "AdjQty1", "AdjQty2"
                QtyCalc2.CalcQty(row, e.Column.Name)
                QtyCalc(row)

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' In edit mode, fills the display columns from the lookups when ProdLineID or EmpID changes.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim row As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If row(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "ProdLineID", "EmpID"
                Dim colSlk As Welvotro.Libs.JS_SearchX = TryCast(dgvEmp.Columns.Item(e.Column.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                If colSlk Is Nothing Then Exit Sub
                Dim objKey As String = dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim objRow = colSlk.GetRowByKeyValue(objKey)
                Select Case e.Column.Name
                    Case "ProdLineID"
                        If objRow Is Nothing Then
                            row.Item("ProdLineName1") = ""
                        Else
                            row.Item("ProdLineName1") = objRow("ProdLineName1")
                        End If
                    Case "EmpID"

                        If objRow Is Nothing Then
                            ' Blanking EmpRowID on a miss is what makes BefSave flag the EmpID
                            ' cell.
                            row.Item("EmpRowID") = ""
                            row.Item("EmpName") = ""
                        Else
                            row.Item("EmpRowID") = objRow("EmpRowID")
                            row.Item("EmpName") = objRow("EmpName")
                            ' A kind is defaulted to P1 only when none is set, so a kind the user
                            ' chose is kept.
                            If row.Item("KindID").Equals("") Then row.Item("KindID") = "P1"
                        End If

                        ' A matched or changed employee may call for a new blank row after it.
                        EmpNew()

                    Case Else
                End Select

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Before an editor opens, sets the lookup filters. Production lines use Setup's filter, and
    ''' employees are limited to those whose DepartID3 equals the chosen department.
    ''' </summary>
    Private Sub dgvEmp_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvEmp.ShowingEditor
        If iStatus <= 1 Then Exit Sub
        Dim columnName As String
        columnName = dgvEmp.FocusedColumn.Name

        Select Case columnName
            Case "ProdLineID"
                Dim colSlk As Welvotro.Libs.JS_SearchX = TryCast(dgvEmp.Columns.Item(dgvEmp.FocusedColumn.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                colSlk.Filter = Setup.ProdLineFilter()

            Case "EmpID"
                Dim colSlk As Welvotro.Libs.JS_SearchX = TryCast(dgvEmp.Columns.Item(dgvEmp.FocusedColumn.Name).ColumnEdit, Welvotro.Libs.JS_SearchX)
                Dim objFil As New DevExpress.Data.Filtering.InOperator("DepartID3", New String() {slkDepartID.Text})
                colSlk.Filter = objFil


            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' A click and the grid's add-row request both go through EmpNew, so its rules decide whether a
    ''' row is added.
    ''' </summary>
    Private Sub dgvEmp_Click(sender As Object, e As EventArgs) Handles dgvEmp.Click
        If iStatus <= 1 Then Exit Sub
        EmpNew()
    End Sub

    Private Sub dgcEmp_SetAddRow() Handles dgcEmp.SetAddRow
        EmpNew()
    End Sub

#End Region
End Class
