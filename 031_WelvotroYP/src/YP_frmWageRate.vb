' Maintains wage-rate documents for one production stage: a list tab shows documents found through
' the find bar, and a document tab shows the header fields bound to List.ListBind above a grid of
' per-employee rate rows held in List.DetailData. The form-level iStatus drives every handler: 0
' means no rows, 1 means browsing, 2 means adding and 3 means editing. In browse mode, moving to
' another document changes the bound txtMRowID, whose TextChanged handler reloads the detail
' through EmpLoad. In add or edit mode, detail edits go through the grid handlers and DetailNew.
' Saving runs BefSave validation, then List.TmpSave and List.ListSave, in that order.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SS
Imports System.Data.SqlClient
Imports Welvotro.HR

Public Class YP_frmWageRate
    Inherits JS_Form

    ''' <summary>
    ''' Holds the header list, the detail table, the session and the menu or transaction IDs; every
    ''' handler below reads or writes this one instance.
    ''' </summary>
    Private Property List As YP_clsWageRate = New YP_clsWageRate
    ''' <summary>
    ''' Applies the stored "YPR" layout to the list grid. Custom selection supplies the
    ''' CheckSelection rows that printing uses.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "YPR"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
    End Sub
    ''' <summary>
    ''' Adds a default condition that matches CreatorID against the login ID with the Like function,
    ''' loads the saved "YPR" conditions and runs the first search, then auto-hides the panel.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim defaultFind As JS_Find = New JS_Find
        With defaultFind
            .DataField = "CreatorID"
            .DataFunc = "Like"
            .DataValue = JS_LoginID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(defaultFind)
            .FindLoad("YPR")
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' The department lookup gets a copy of the shared department table, and its text starts as the
    ''' login department.
    ''' </summary>
    Private Sub ComboLoad()
        With New CL_slkDepartList
            .IsAllow = False
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        slkDepartID.Text = JS_DepartID
    End Sub

    ''' <summary>
    ''' Appends the stage label to the group caption by the first three characters of the menu ID.
    ''' An unlisted TransID leaves the caption unchanged. TransID must already be set, which Me_Load
    ''' does first.
    ''' </summary>
    Private Sub IniForm()
        Select Case List.TransID
            Case "YPY" : grbList.Text &= " SỢI"
            Case "YPW" : grbList.Text &= " DỆT"
            Case "YPC" : grbList.Text &= " TRÁNG"
            Case "YPF" : grbList.Text &= " IN FLEXO"
            Case "YPM" : grbList.Text &= " IN MÀNG"
            Case "YPS" : grbList.Text &= " CẮT"
            Case "YPE" : grbList.Text &= " HOÀN TẤT"
            Case "YPR" : grbList.Text &= " TẠO HẠT"
        End Select
    End Sub

    ''' <summary>
    ''' The True argument turns on formatting for each binding. The txtMRowID binding is what
    ''' notices a change of current document and triggers the detail reload.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cldApplyDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ApplyDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    ''' <summary>
    ''' Setting the grid data source raises dgvList_DataSourceChanged, which resets iStatus to 0 or
    ''' 1 from the new row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Appends a blank detail row only in add or edit mode, only when the focused row is the last
    ''' one, and only if that row has a MachineID or an EmpID. This keeps at most one trailing empty
    ''' row. Example: with 3 rows and focus on row 2, EmpID "E01" adds a fourth row, while focus on
    ''' row 1 exits. An empty grid always gets a row.
    ''' </summary>
    Private Sub DetailNew()
        If iStatus <= 1 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub

        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()
        If dgvDetail.RowCount > 0 Then
            If dgvDetail.FocusedRowHandle < (dgvDetail.RowCount - 1) Then Exit Sub
            If dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "MachineID").Equals("") AndAlso
                dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "EmpID").Equals("") Then Exit Sub
        End If

        List.EmpNew()
    End Sub
    ''' <summary>
    ''' Pushes control values into the data with ListWrite and passes the current mode to
    ''' List.iSave, then requires a department. When bStep is 1, only the header is checked, which
    ''' the import buttons use. Any other step also runs IsCheckDetail. It returns False at the
    ''' first failure.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(slkDepartID, "") Then Return False
        If bStep = 1 Then Return True
        If Not IsCheckDetail() Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Sets up the editable detail grid and fills the lookup editors once. ShowingEditor later
    ''' narrows the machine and employee lookups by department. Each TryCast expects the column
    ''' editor to be of that lookup type.
    ''' </summary>
    Private Sub GridDetail()
        With New JS_GridLayout
            .GridID = "YPRD"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With

        Dim aslkEmpID As JS_SearchX = TryCast(dgvDetail.Columns("EmpID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp2List
            .SearchX = aslkEmpID
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        aslkEmpID.AllowMouseWheel = False

        Dim sl As JS_SearchX = TryCast(dgvDetail.Columns("ModelID").ColumnEdit, JS_SearchX)
        With New EM_slkModel
            .SearchX = sl
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With

        Dim slProdLine As JS_SearchX = TryCast(dgvDetail.Columns("ProdLineID").ColumnEdit, JS_SearchX)
        With New EM_slkProdLine
            .SearchX = slProdLine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slMachine As JS_SearchX = TryCast(dgvDetail.Columns("MachineID").ColumnEdit, JS_SearchX)
        With New EM_slkMachine
            .SearchX = slMachine
            ' Only unlocked machines with IsCap=1 are offered.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim cmbKindID As JS_ComboX = TryCast(dgvDetail.Columns("KindID").ColumnEdit, JS_ComboX)
        With New AP_cmbSystemList
            .ComboX = cmbKindID
            .FilterID = "KindID"
            .DataLoad()
            ' These four kind codes are removed from the choices after the full list loads.
            .RowRemove("P9")
            .RowRemove("T3")
            .RowRemove("T4")
            .RowRemove("T5")
        End With
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so binding events raised during loading do not
    ''' query the detail. Every caller in this form passes False.
    ''' </summary>
    Private Sub EmpLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Exit Sub

        List.DetailLoad(isTemp)
        dgcDetail.DataSource = List.DetailData

    End Sub
    ''' <summary>
    ''' Fails with a bilingual message when the grid is empty. Otherwise each row's errors are
    ''' reset, and a row needs EmpID only when its EmpRate is non-zero and the EmpID column is
    ''' visible. Example: a row with EmpRate 0 and EmpID "" passes, while EmpRate 1 with EmpID "" is
    ''' flagged and fails the whole check.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim isOK As Boolean = True
        dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết."
                .Msg2 = "Please input detail"
            End With
            Me.JS_ActionBar1.Msg = JS_Common.JS_Msg

            Return False
        Else 'check lỗi trên grid
            For Each dtRow As DataRow In List.DetailData.Rows

                dtRow.ClearErrors()
                If dtRow("EmpRate") = 0 Then Continue For

                If dgvDetail.Columns("EmpID").Visible Then
                    If dtRow("EmpID").Equals("") Then dtRow.SetColumnError("EmpID", "Ô (cell) này bắt buộc nhập")
                End If

                If dtRow.HasErrors Then dtRow.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If List.DetailData.HasErrors Then isOK = False
        End If

        Return isOK

    End Function

    ''' <summary>
    ''' Runs only in add or edit mode. Column names are used as field names, so each grid column
    ''' name must match its data column.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim dtRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        ' A value cleared to DBNull skips the name refresh, so the old name stays.
        If dtRow(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name

            Case "EmpID", "ModelID", "ProdLineID", "MachineID"
                Dim sl As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If sl Is Nothing Then Exit Sub
                Dim sCheckValue As String = CStr(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' When the typed code matches no row in the lookup data, this is Nothing and the
                ' matching name fields are blanked below.
                Dim dtRowSL As Object = sl.GetRowByKeyValue(sCheckValue)

                Select Case e.Column.Name
                    Case "EmpID"
                        If dtRowSL Is Nothing Then
                            dtRow("EmpRowID") = ""
                            dtRow("EmpName") = ""
                        Else
                            dtRow("EmpRowID") = dtRowSL.Item("EmpRowID")
                            dtRow("EmpName") = dtRowSL.Item("EmpName")
                        End If
                    Case "ModelID"
                        If dtRowSL Is Nothing Then
                            dtRow("ModelName1") = ""
                        Else
                            dtRow("ModelName1") = dtRowSL.Item("ModelName1")
                        End If

                    Case "ProdLineID"
                        If dtRowSL Is Nothing Then
                            dtRow("ProdLineName1") = ""
                        Else
                            dtRow("ProdLineName1") = dtRowSL.Item("ProdLineName1")
                        End If

                    Case "MachineID"
                        If dtRowSL Is Nothing Then
                            dtRow("MachineName1") = ""
                        Else
                            dtRow("MachineName1") = dtRowSL.Item("MachineName1")
                        End If
                End Select
            ' Entering a rate may open the next blank row through DetailNew.
            Case "EmpRate"
                DetailNew()

        End Select

    End Sub
    ''' <summary>
    ''' Before an edit starts, it restricts machines to the header department by DepartID and
    ''' employees by DepartID3. Because this runs on every edit, a department change takes effect on
    ''' the next edit.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvDetail.ShowingEditor
        If iStatus <= 1 Then Exit Sub

        Select Case dgvDetail.FocusedColumn.Name
            Case "MachineID"
                Dim slk As JS_SearchX = TryCast(dgvDetail.Columns(dgvDetail.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                slk.Filter = New DevExpress.Data.Filtering.InOperator("DepartID", New String() {slkDepartID.Text})

            Case "EmpID"
                Dim slk As JS_SearchX = TryCast(dgvDetail.Columns(dgvDetail.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                slk.Filter = New DevExpress.Data.Filtering.InOperator("DepartID3", New String() {slkDepartID.Text})
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the grid and the grid's add-row request both go through DetailNew, so both obey its
    ''' one-blank-row rule.
    ''' </summary>
    Private Sub dgvDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub
        DetailNew()
    End Sub

    Private Sub dgcEmp_SetAddRow() Handles dgcDetail.SetAddRow
        DetailNew()
    End Sub

    ''' <summary>
    ''' Selects every page of tabList from last to first, and for each one every page of tabCommon
    ''' and tabDetail, so each control ends on its first page. Selecting pageDoc here also runs
    ''' tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For ix As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = ix
            For iy As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = iy
            Next
            For iy As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iy
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then dgcDetail.SetFocus()
    End Sub

    ''' <summary>
    ''' TransID must be set before IniForm. The grids and department lookup are configured before
    ''' FindBarLoad runs the first search, and bindings are added after it.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = (MenuAllow.MenuID)
        List.TransID = List.MenuID.Substring(0, 3)

        GridList()
        GridDetail()
        ComboLoad()


        FindBarLoad()
        IniForm()
        DataBind()
        ' Zero width hides the record ID but keeps it bound, so its TextChanged event still drives
        ' the detail reload.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Reloads the detail only while browsing the document tab. In add or edit mode this exits, so
    ''' rows being typed are not replaced.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        EmpLoad(False)
    End Sub

    ''' <summary>
    ''' The list filter stays active only while browsing. Opening the document tab reloads the
    ''' detail unless a document is being edited.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name 'chi tiết
                dgvList.ActiveFilterEnabled = False

                If iStatus > 1 Then Exit Sub

                EmpLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' The task panel opens only for a saved document in browse mode, with the record ID passed as
    ''' both MRowID and EntryID.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim tasks As AP_clsTasks = New AP_clsTasks
                With tasks
                    .MenuID = Me.MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMRowID.Text
                End With
                AP.Func.AP_ShowTaskPanel(tasks)
        End Select

    End Sub
    ''' <summary>
    ''' iStatus is set to 2 before ListAdd, so the binding-driven reload in txtMRowID_TextChanged
    ''' exits. EmpLoad is then called explicitly to load the detail for the new document.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()

        EmpLoad(False)
    End Sub

    ''' <summary>
    ''' Before a delete or an edit on the document tab, the detail is reloaded so that the action
    ''' sees the stored rows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        EmpLoad(False)
    End Sub

    ''' <summary>
    ''' After a delete, the position is clamped to the shortened list. Example: with 5 rows,
    ''' deleting index 4 leaves 4, and since 4 &gt;= 4 it moves to index 3. With no rows left, no
    ''' position change reloads the detail, so it is loaded here.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

            If iStatus = 0 Then
                EmpLoad(False)
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        EmpLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        iStatus = 3
    End Sub

    ''' <summary>
    ''' A new session ID keys the selection table. It is cleared for this session and menu, then
    ''' filled with either the checked list rows or the current document alone. Printing runs only
    ''' if that selection saves.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = JS_NewID()

        With New CZ_clsSelectedList
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()
            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
                .DataAdd()
            Else
                Dim dtRow As DataRow
                For Each dtRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = dtRow("MRowID")
                    .EntryID = dtRow("MRowID")
                    .DataAdd()
                Next
            End If

            If .DataSave Then List.ListPrint()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef

    End Sub
    ''' <summary>
    ''' The save order is full validation, then a temporary save under a fresh session, then the
    ''' final save. Only after success does the form return to browse mode and reload the saved
    ''' detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .TmpSave Then Exit Sub

            If .ListSave() Then
                iStatus = 1

                .ListEdit()
                EmpLoad(False)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Undoing an add removes the new bound row. ListCount still includes that row, so a count of 3
    ''' returns to browse mode and a count of 1 returns to the empty state. Undoing an edit rejects
    ''' the header changes instead.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()

                List.ListEdit()
        End Select

        ' If the position did not move, no TextChanged fires, so the detail is reloaded directly.
        ' Otherwise setting the position triggers that reload, because iStatus is already back at
        ' 1 or 0.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            EmpLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' The list grid and find bar are usable only when CanClose allows it, and the detail is
    ''' editable only in add or edit mode. Filters and sorting are cleared on every mode change. Add
    ''' and edit both move focus to the department on the document tab.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Needs Add to be permitted and a current document. ListCopy runs in add mode, and each detail
    ''' row's RowID is blanked so the copied rows carry no existing row ID.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable OrElse iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For Each dtRow In List.DetailData.Rows
            With dtRow
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Toggles the tools popup over the current detail page. Its import buttons are enabled only in
    ''' add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If (flpTools.IsPopupOpen) Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnEmp2.Enabled = iStatus > 1
            btnExcel.Enabled = iStatus > 1
        End If
    End Sub

    ''' <summary>
    ''' Needs a department first, which the dialog uses as a filter. The popup is kept open while
    ''' the dialog runs. Each chosen employee becomes a new detail row with EmpRate 1, and no check
    ''' is made for employees already present.
    ''' </summary>
    Private Sub btnEmp2_Click(sender As Object, e As EventArgs) Handles btnEmp2.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New HR_frmEmpMulti
            .MenuAllow = MenuAllow.Clone
            .BranchID = JS_BranchID
            .DepartID = slkDepartID.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For ix As Integer = 0 To .Listed.Count - 1

                    Dim dtRow As DataRow = List.DetailData.NewRow
                    JS_FixNull(dtRow)

                    dtRow("EmpRowID") = .Listed.Item(ix).EmpRowID
                    dtRow("EmpID") = .Listed.Item(ix).EmpID
                    dtRow("EmpName") = .Listed.Item(ix).EmpName
                    dtRow("EmpRate") = 1

                    List.DetailData.Rows.Add(dtRow)
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads detail rows through the "YPR.xlsx" template. Any error inside jumps to JS_Error, and
    ''' success also falls through to that label. Either way the wait form closes, and a message
    ''' appears only when Err.Number is non-zero.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = "YPR.xlsx"
            If .ShowDialog = DialogResult.OK Then
                'Start:Lay dl tu excel
                On Error GoTo JS_Error

                JS_WaitFormShow()

                List.DetailExcel()
                dgcDetail.DataSource = List.DetailData

                flpTools.HidePopup()

JS_Error:       JS_WaitFormClose()
                If Err.Number <> 0 Then XtraMessageBox.Show(Err.Description)
                'End:Lay dl tu excel
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True

    End Sub

End Class
