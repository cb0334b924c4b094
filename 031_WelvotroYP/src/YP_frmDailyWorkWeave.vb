' Drives a daily weaving work-entry screen. The user picks a department, machine category, work
' date, shift and optional model, production line and machine lists, then loads a schedule and its
' item rows into a banded grid, where each row can take up to four employees with a work kind
' each. Loading runs BefLoad (validation plus saving the three option lists), then ScheGet (fills
' Work.Daily and finds the schedule), then Work.ItemLoad, and finally binds Work.ItemData to the
' grid. The form's iStatus acts as the mode: 0 when there are no rows, 1 while viewing loaded
' rows, and 3 while editing; editing, Excel import and recalculation all check it.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class YP_frmDailyWorkWeave
    ''' <summary>
    ''' Holds the schedule header (Daily) and the item rows (ItemData); the grid binds directly to
    ''' ItemData, so grid edits change this table.
    ''' </summary>
    Private Property Work As YP_clsDailyWorkWeave = New YP_clsDailyWorkWeave
    ''' <summary>
    ''' Setup supplies defaults, popup filters, the lock date and the IsWorkQty switch; IniForm
    ''' calls its DataGet before anything reads it.
    ''' </summary>
    Private Property Setup As YP_clsSetup = New YP_clsSetup
    ''' <summary>
    ''' Each calculator handles one pair of unit columns; IniForm assigns the column names, and
    ''' CellValueChanged passes it the row and the changed column name.
    ''' </summary>
    Private Property CalcSS As New AP.AP_QtyCalc() With {.QtyUM3 = ""}
    Private Property CalcEB As New AP.AP_QtyCalc() With {.QtyUM3 = ""}
    Private Property CalcAdj As New AP.AP_QtyCalc() With {.QtyUM3 = ""}
    ''' <summary>
    ''' Runs once from Me_Load, before any event handler is attached, and leaves the form in mode 1
    ''' with today's date selected.
    ''' </summary>
    Private Sub IniForm()
        Work.MenuID = MenuAllow.MenuID
        Setup.DataGet()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim BandLayout1 As Libs.JS_BandLayout = New Libs.JS_BandLayout
        With BandLayout1
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        '----------------------------------------------------------------------------------------------------
        Dim Emp1ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Emp1ID").ColumnEdit, Libs.JS_SearchX)
        Dim Emp1List As New CL.HR_slkEmp2List() With {.SearchX = Emp1ID, .Where = " WHERE (IsLocked=0)"}
        Emp1List.DataSet(Libs.JS_Common.JS_dtEmp2)
        Emp1ID.AllowMouseWheel = False
        '----------------------------------------------------------------------------------------------------
        Dim Emp2ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Emp2ID").ColumnEdit, Libs.JS_SearchX)
        Dim Emp2List As New CL.HR_slkEmp2List() With {.SearchX = Emp2ID, .Where = " WHERE (IsLocked=0)"}
        Emp2List.DataSet(Libs.JS_Common.JS_dtEmp2)
        Emp2ID.AllowMouseWheel = False
        '----------------------------------------------------------------------------------------------------
        Dim Emp3ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Emp3ID").ColumnEdit, Libs.JS_SearchX)
        Dim Emp3List As New CL.HR_slkEmp2List() With {.SearchX = Emp3ID, .Where = " WHERE (IsLocked=0)"}
        Emp3List.DataSet(Libs.JS_Common.JS_dtEmp2)
        Emp3ID.AllowMouseWheel = False
        '----------------------------------------------------------------------------------------------------
        Dim Emp4ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Emp4ID").ColumnEdit, Libs.JS_SearchX)
        Dim Emp4List As New CL.HR_slkEmp2List() With {.SearchX = Emp4ID, .Where = " WHERE (IsLocked=0)"}
        Emp4List.DataSet(Libs.JS_Common.JS_dtEmp2)
        Emp4ID.AllowMouseWheel = False
        '----------------------------------------------------------------------------------------------------
        Dim Kind1ID As Libs.JS_ComboX = TryCast(dgbItem.Columns("Kind1ID").ColumnEdit, Libs.JS_ComboX)
        Dim Kind1Lst As New CL.AP_cmbSystemList() With {.ComboX = Kind1ID, .FilterID = "KindID"}
        ' After loading, entries T3, T4 and T5 are removed, so these kinds cannot be picked in any
        ' of the four kind columns.
        Kind1Lst.DataLoad()
        Kind1Lst.RowRemove("T3")
        Kind1Lst.RowRemove("T4")
        Kind1Lst.RowRemove("T5")
        '----------------------------------------------------------------------------------------------------
        Dim Kind2ID As Libs.JS_ComboX = TryCast(dgbItem.Columns("Kind2ID").ColumnEdit, Libs.JS_ComboX)
        Dim Kind2Lst As New CL.AP_cmbSystemList() With {.ComboX = Kind2ID, .FilterID = "KindID"}
        Kind2Lst.DataLoad()
        Kind2Lst.RowRemove("T3")
        Kind2Lst.RowRemove("T4")
        Kind2Lst.RowRemove("T5")
        '----------------------------------------------------------------------------------------------------
        Dim Kind3ID As Libs.JS_ComboX = TryCast(dgbItem.Columns("Kind3ID").ColumnEdit, Libs.JS_ComboX)
        Dim Kind3Lst As New CL.AP_cmbSystemList() With {.ComboX = Kind3ID, .FilterID = "KindID"}
        Kind3Lst.DataLoad()
        Kind3Lst.RowRemove("T3")
        Kind3Lst.RowRemove("T4")
        Kind3Lst.RowRemove("T5")
        '----------------------------------------------------------------------------------------------------
        Dim Kind4ID As Libs.JS_ComboX = TryCast(dgbItem.Columns("Kind4ID").ColumnEdit, Libs.JS_ComboX)
        Dim Kind4Lst As New CL.AP_cmbSystemList() With {.ComboX = Kind4ID, .FilterID = "KindID"}
        Kind4Lst.DataLoad()
        Kind4Lst.RowRemove("T3")
        Kind4Lst.RowRemove("T4")
        Kind4Lst.RowRemove("T5")
        '----------------------------------------------------------------------------------------------------
        Dim Step1ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Step1ID").ColumnEdit, Libs.JS_SearchX)
        Dim Step1List As New CL.CL_slkPMStep() With {.SearchX = Step1ID, .Where = " WHERE (IsLocked=0)"}
        Step1List.DataLoad()
        '----------------------------------------------------------------------------------------------------
        Dim Step2ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Step2ID").ColumnEdit, Libs.JS_SearchX)
        Dim Step2List As New CL.CL_slkPMStep() With {.SearchX = Step2ID, .Where = " WHERE (IsLocked=0)"}
        Step2List.DataLoad()
        '----------------------------------------------------------------------------------------------------
        Dim Step3ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Step3ID").ColumnEdit, Libs.JS_SearchX)
        Dim Step3List As New CL.CL_slkPMStep() With {.SearchX = Step3ID, .Where = " WHERE (IsLocked=0)"}
        Step3List.DataLoad()
        '----------------------------------------------------------------------------------------------------
        Dim Step4ID As Libs.JS_SearchX = TryCast(dgbItem.Columns("Step4ID").ColumnEdit, Libs.JS_SearchX)
        Dim Step4List As New CL.CL_slkPMStep() With {.SearchX = Step4ID, .Where = " WHERE (IsLocked=0)"}
        Step4List.DataLoad()
        '---------------------------------------------------------------------------------------------------
        Dim DepartList As New CL.CL_slkDepartList() With {.IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit, .Search = slkDepartID}
        DepartList.DataSet(Libs.JS_Common.JS_dtDepart.Copy)
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False
        '---------------------------------------------------------------------------------------------------
        Dim MacCateList As New CL.EM_slkMacCate() With {.Search = slkMacCateID, .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"}
        MacCateList.DataLoad()
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False
        '---------------------------------------------------------------------------------------------------
        With AP_ModelListed1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            ' This starting filter is replaced in AP_ModelListed1_BefFind before every search, so
            ' it only applies until the first search.
            .Listed.Except = "(M.IsLocked=0)"
        End With
        '-------------------------------------------------------------------------------------------
        With AP_ProdLine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
            .Text = Setup.ProdLineID
        End With
        '-------------------------------------------------------------------------------------------
        With AP_Machine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        '-------------------------------------------------------------------------------------------
        With CalcSS
            .QtyUM1 = "QtyUM1SS"
            .QtyUM2 = "QtyUM2SS"
        End With
        With CalcEB
            .QtyUM1 = "QtyUM1EB"
            .QtyUM2 = "QtyUM2EB"
        End With
        With CalcAdj
            .QtyUM1 = "AdjQty1"
            .QtyUM2 = "AdjQty2"
        End With
        '-------------------------------------------------------------------------------------------
        cldWorkDate.DateTime = Today
        iStatus = 1
    End Sub
    ''' <summary>
    ''' Recomputes both salary quantities from the row's own columns, for example QtyUM1SS 100 +
    ''' QtyUM1EB 20 + AdjQty1 -5 - QtyUM1BB 10 gives SalaQty1 105. Callers run it after any change
    ''' to the SS, EB or Adj columns.
    ''' </summary>
    Private Sub QtyCalc(ByVal row As DataRow)
        With row
            .Item("SalaQty1") = .Item("QtyUM1SS") + .Item("QtyUM1EB") + .Item("AdjQty1") - .Item("QtyUM1BB")
            .Item("SalaQty2") = .Item("QtyUM2SS") + .Item("QtyUM2EB") + .Item("AdjQty2") - .Item("QtyUM2BB")
        End With
    End Sub
    ''' <summary>
    ''' Saves the model, production-line and machine selections under the current
    ''' Work.Daily.SessionID. It stops at the first list that fails, so the lists after it are not
    ''' saved.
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
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' Or is used instead of OrElse, so both lookups are validated and both can show an error
        ' at the same time.
        If Libs.JS_Funs.JS_ErrorValidate(slkMacCateID, "") Or Libs.JS_Funs.JS_ErrorValidate(slkDepartID, "") Then Return False
        ' Only these four shift codes pass; their first two characters become ShiftCode in
        ' ScheGet.
        If ({"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) = False) Then
            Libs.JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        If OptionSave() = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Checks the rows before saving and returns False if any row carries an error, leaving the
    ''' errors visible in the grid.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' Commits pending row edits first, so every row is in the Unchanged state before it is
        ' checked.
        Work.ItemData.AcceptChanges()
        For Each Item As DataRow In Work.ItemData.Rows
            Item.ClearErrors()
            ' Rows with SalaQty1 zero are not checked. Otherwise Emp1ID and Kind1ID are required,
            ' and for employees 2 to 4 a kind is required only once that employee is filled.
            If Item("SalaQty1") <> 0 Then
                If Item("Emp1ID").Equals("") Then Item.SetColumnError("Emp1ID", "Ô (cell) này bắt buộc nhập")
                If Item("Kind1ID").Equals("") Then Item.SetColumnError("Kind1ID", "Ô (cell) này bắt buộc nhập")
                If Item("Emp2ID").Equals("") = False AndAlso Item("Kind2ID").Equals("") Then Item.SetColumnError("Kind2ID", "Ô (cell) này bắt buộc nhập")
                If Item("Emp3ID").Equals("") = False AndAlso Item("Kind3ID").Equals("") Then Item.SetColumnError("Kind3ID", "Ô (cell) này bắt buộc nhập")
                If Item("Emp4ID").Equals("") = False AndAlso Item("Kind4ID").Equals("") Then Item.SetColumnError("Kind4ID", "Ô (cell) này bắt buộc nhập")
            End If
            If Item.HasErrors = True Then Item.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If Work.ItemData.HasErrors Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Copies the current filter values into Work.Daily and looks up the schedule. An empty MRowID
    ''' after DataGet means no schedule matched, and loading stops there.
    ''' </summary>
    Private Function ScheGet() As Boolean
        Work.MenuID = MenuAllow.MenuID
        With Work.Daily
            ' TransID is the first three characters of the menu ID, so the menu ID must be at
            ' least three characters long.
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .DepartID = slkDepartID.Text
            .MacCateID = slkMacCateID.Text
            .ModelID = AP_ModelListed1.Text
            .ProdLineID = AP_ProdLine1.Text
            .MachineID = AP_Machine1.Text
            .WorkDate = cldWorkDate.Text
            .ShiftSub = optShift.EditValue
            ' For example, shift "1N2" gives ShiftCode "1N", while ShiftSub keeps the full code.
            .ShiftCode = .ShiftSub.Substring(0, 2)
            .DataGet()
            If .MRowID.Equals("") Then Return False
        End With
        Return True
    End Function
    ''' <summary>
    ''' Set only after a load gets through every step; ClickEdit reads it to decide whether to enter
    ''' edit mode.
    ''' </summary>
    Private bItemLoaded As Boolean = False
    Private Sub ItemLoad()
        ' The flag is reset first, so a load that fails part-way leaves it False.
        bItemLoaded = False
        If BefLoad() = False Then Exit Sub
        If ScheGet() = False Then Exit Sub
        If Work.ItemLoad() = False Then Exit Sub
        '-------------------------------------------------
        bItemLoaded = True
        ' Binding the table raises dgbItem_DataSourceChanged, which sets iStatus to 1 when rows
        ' exist and to 0 when there are none.
        dgcItem.DataSource = Work.ItemData
        dgbItem.ExpandAllGroups()
        If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
#Region "Control"
    ''' <summary>
    ''' Handlers are attached only after IniForm finishes, so setting up the controls cannot trigger
    ''' a load, edit or save.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniForm()
        ' The print bar's print button doubles as the load button, and Undo also reloads from
        ' storage, which drops unsaved grid edits.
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
    ''' Shared by the before-edit and before-delete events. When the work date is on or before
    ''' Setup.LockedDate, the day difference is 0 or less; for example, a lock date of the 10th
    ''' refuses the 10th and allows the 11th. The refusal is reported through the sender's Tag.
    ''' </summary>
    Private Sub ClickBef(sender As Object, e As EventArgs)
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' Editing needs a schedule already loaded with rows. The data is reloaded fresh, and iStatus
    ''' becomes 3 only if that reload succeeded.
    ''' </summary>
    Private Sub ClickEdit(sender As Object, e As EventArgs)
        If BefLoad() = False Then Exit Sub
        If Work.Daily.MRowID.Equals("") OrElse Work.ItemData.Rows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
            Exit Sub
        End If
        ItemLoad()
        If Not bItemLoaded Then Return
        iStatus = 3
    End Sub
    Private Sub ClickDel(sender As Object, e As EventArgs)
        ' Deletes only after the user confirms, and reloads only when the delete succeeds.
        If AP.Func.AP_ConfirmAlert() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Work.ItemDel Then ItemLoad()
    End Sub
    ''' <summary>
    ''' Runs validation first, then creates a new SessionID before OptionSave so the option lists
    ''' are saved under it. Then comes the temporary save, then the item save, then a reload. Any
    ''' step that fails stops the ones after it.
    ''' </summary>
    Private Sub ClickSave(sender As Object, e As EventArgs)
        If BefSave() = False Then Exit Sub
        Work.Daily.SessionID = Libs.JS_Funs.JS_NewID
        If OptionSave() = False Then Exit Sub
        If Work.TmpSave() = False Then Exit Sub
        If Work.ItemSave() = False Then Exit Sub
        ItemLoad()
    End Sub
    Private Sub iStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The option panel follows CanClose, and the grid is read-only unless iStatus is above 1,
        ' that is, while viewing or when empty.
        scrOption.Enabled = Me.CanClose
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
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
    ''' Changing the date, department, machine category or shift empties the loaded rows, so the
    ''' grid never shows rows that belong to a different selection. ItemData is Nothing until the
    ''' first load.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs) Handles cldWorkDate.EditValueChanged, slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged, optShift.EditValueChanged
        If Work.ItemData Is Nothing Then Exit Sub
        Work.ItemData.Rows.Clear()
    End Sub
    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' Limits model search to the chosen machine category, with quotes doubled; for example,
        ' A'B becomes A''B inside the literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
    End Sub
    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' When no specific production line is chosen (blank, "%" or "<LISTED>"), machines are
            ' filtered by machine category; otherwise they are filtered by production line.
            If ({"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text)) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
            End If
        End With
    End Sub
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Both header buttons work only in edit mode.
        If iStatus <= 1 Then Exit Sub
        With e.Button
            Select Case .Tag
                Case "Excel"
                    ' Imports rows through the YPWE.xlsx template. The wait form is closed on both
                    ' the failure path and the success path.
                    Using Excel As New Libs.AP_ImportExcel With {.Excel = "YPWE.xlsx"}
                    If Excel.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Libs.JS_Funs.JS_WaitFormShow()
                        If Work.ItemExcel() = False Then
                            Libs.JS_Funs.JS_WaitFormClose()
                            Exit Sub
                        End If
                        dgcItem.DataSource = Work.ItemData
                        ' When work quantities are not entered by hand, the SS columns are filled
                        ' from the IV columns and the salary quantities recomputed; this matches
                        ' dgbItem_ShowingEditor, which blocks editing of the SS cells in that
                        ' case.
                        If Setup.IsWorkQty = False Then
                            For Each Row As DataRow In Work.ItemData.Rows
                                Row.Item("QtyUM1SS") = Row.Item("QtyUM1IV")
                                Row.Item("QtyUM2SS") = Row.Item("QtyUM2IV")
                                QtyCalc(Row)
                            Next
                        End If
                        dgbItem.ExpandAllGroups()
                        ' Imported rows leave the grid in edit mode so they can be corrected and
                        ' saved.
                        iStatus = 3
                        Libs.JS_Funs.JS_WaitFormClose()
                    End If
                    End Using
                ' Copies IV into SS for every row whatever the IsWorkQty setting, then
                ' recalculates the salary quantities.
                Case "IV"
                    For Each Row As DataRow In Work.ItemData.Rows
                        Row.Item("QtyUM1SS") = Row.Item("QtyUM1IV")
                        Row.Item("QtyUM2SS") = Row.Item("QtyUM2IV")
                        QtyCalc(Row)
                    Next
            End Select
        End With
    End Sub
    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Sets the mode from the row count: 1 when rows exist, 0 when the table is empty.
        iStatus = IIf(Work.ItemData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub dgbItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        Select Case dgbItem.FocusedColumn.Name
            ' Employee pickers show only employees whose DepartID3 equals the selected department.
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                Dim EmpID As Libs.JS_SearchX = TryCast(dgbItem.Columns(dgbItem.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                EmpID.Filter = New InOperator("DepartID3", {slkDepartID.Text})
            Case "QtyUM1SS", "QtyUM2SS"
                ' SS quantity cells can be edited only when Setup.IsWorkQty is True.
                e.Cancel = Not Setup.IsWorkQty
        End Select
    End Sub
    Private Sub dgbItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Ignored outside edit mode, so loads, imports and the row copies made above do not
        ' trigger recalculation here.
        If iStatus <= 1 Then Exit Sub
        Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If row(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
            Case "Emp1ID", "Emp2ID", "Emp3ID", "Emp4ID"
                Dim ItemID As Libs.JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If ItemID Is Nothing Then Exit Sub
                Dim EmpID As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' Finds the chosen employee in the lookup's own list. If the key is not found, the
                ' row ID and name are cleared but the kind is kept.
                Dim objEmp As Object = ItemID.GetRowByKeyValue(EmpID)
                Select Case e.Column.Name
                    Case "Emp1ID"
                        If objEmp Is Nothing Then
                            row("EmpRow1ID") = ""
                            row("Emp1Name") = ""
                        Else
                            row("EmpRow1ID") = objEmp.Item("EmpRowID")
                            row("Emp1Name") = objEmp.Item("EmpName")
                            ' Employee 1 always resets Kind1ID to P1. Employees 2 to 4 fill in P2
                            ' to P4 only when their kind is still empty, so a kind chosen by the
                            ' user is kept.
                            row("Kind1ID") = "P1"
                        End If
                    Case "Emp2ID"
                        If objEmp Is Nothing Then
                            row("EmpRow2ID") = ""
                            row("Emp2Name") = ""
                        Else
                            row("EmpRow2ID") = objEmp.Item("EmpRowID")
                            row("Emp2Name") = objEmp.Item("EmpName")
                            If row("Kind2ID").Equals("") Then row("Kind2ID") = "P2"
                        End If
                    Case "Emp3ID"
                        If objEmp Is Nothing Then
                            row("EmpRow3ID") = ""
                            row("Emp3Name") = ""
                        Else
                            row("EmpRow3ID") = objEmp.Item("EmpRowID")
                            row("Emp3Name") = objEmp.Item("EmpName")
                            If row("Kind3ID").Equals("") Then row("Kind3ID") = "P3"
                        End If
                    Case "Emp4ID"
                        If objEmp Is Nothing Then
                            row("EmpRow4ID") = ""
                            row("Emp4Name") = ""
                        Else
                            row("EmpRow4ID") = objEmp.Item("EmpRowID")
                            row("Emp4Name") = objEmp.Item("EmpName")
                            If row("Kind4ID").Equals("") Then row("Kind4ID") = "P4"
                        End If
                End Select
            Case "QtyUM1SS", "QtyUM2SS"
                ' Each quantity pair goes to its own calculator with the changed column's name,
                ' and QtyCalc then refreshes the salary quantities.
                CalcSS.CalcQty(row, e.Column.Name)
                QtyCalc(row)
            Case "QtyUM1EB", "QtyUM2EB"
                CalcEB.CalcQty(row, e.Column.Name)
                QtyCalc(row)
            Case "AdjQty1", "AdjQty2"
                CalcAdj.CalcQty(row, e.Column.Name)
                QtyCalc(row)
        End Select
    End Sub
#End Region
    Private Sub dgbItem_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbItem.RowCellClick
        ' Responds only to a double-click on a data row in an EB column while in view mode.
        If e.Clicks <> 2 Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim ColumnList() As String = {"QtyUM1EB", "QtyUM2EB"}
        If Not ColumnList.Contains(e.Column.Name) Then Exit Sub
        '----------------------------------------------------------------------------------------------
        Using frm As SS.SS_frmScaleWeave = New SS.SS_frmScaleWeave()
        With frm
            ' The scale form gets the grid's row and the current shift code, and the row's changes
            ' are accepted before the dialog opens.
            .List.WeaveRow = dgbItem.GetDataRow(e.RowHandle)
            .List.ShiftSub = optShift.EditValue
            .List.WeaveRow.AcceptChanges()
            If .ShowDialog = DialogResult.OK Then

            End If
        End With
        End Using
    End Sub
End Class
