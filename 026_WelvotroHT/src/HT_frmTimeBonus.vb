' Runs a list-and-document form in which each header record carries a department, branch, a
' Date1–Date2 range within one month and a detail grid of per-employee rows with shift and hour
' columns. The find bar or a drill-down entry filters headers through DataFind into List.ListBind,
' which feeds the list grid, the action bar and the bound editors. Moving to another header
' changes txtMRowID, which reloads the detail through EmpLoad. The shared iStatus value drives the
' state: 0 means no headers, 1 means browsing, 2 means adding and 3 means editing. Add, edit,
' undo, copy, delete and save each set it. Before saving, BefSave validates the header and
' IsCheckDetail validates the detail rows. The detail is then saved before the header under one
' new session ID.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports DevExpress.XtraEditors

Public Class HT_frmTimeBonus
    ''' <summary>
    ''' Holds the header list, its binding source, the detail table and the transaction settings;
    ''' every grid and editor on the form binds to data owned by this object.
    ''' </summary>
    Private Property List As New HT_clsTimeVert
    ''' <summary>
    ''' Lets the stored layout keyed by the menu ID shape the header grid. It then turns on checkbox
    ''' row selection, which CustomButtonClick reads when several rows are selected for printing.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim grdLayout As New JS_GridLayout
        With grdLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Sets a default filter of PeriodID Like the current period and limits results with an extra
    ''' condition on the menu ID. It then runs the search at once, so the list is filled when the
    ''' form opens.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Find As New JS_Find
        With Find
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With
        With JS_FindBar1
            .Excel = ""
            .IsLockNoneFind = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(Find)
            .Except = "(H.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the department lookup, the branch combo (unlocked branches only) and the two
    ''' system-code combos for iApp and iClosed, each combo filtered by its own FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        With New CL.CL_slkDepartList
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds the header editors to List.ListBind so they follow its current position. The hidden
    ''' txtMRowID binding is what signals a change of record to txtMRowID_TextChanged.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' Reloads the header list with the find bar's WHERE text and rebinds both the grid and the
    ''' action bar to the same binding source. Setting the grid source raises
    ''' dgvList_DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, because binding events fire during loading.
    ''' Afterwards it reloads the detail rows for the current header and rebinds the detail grid.
    ''' </summary>
    Private Sub EmpLoad()
        If Not IsShowed Then Exit Sub

        List.DetailLoad()
        dgcEmp.DataSource = List.EmpData
    End Sub
    ''' <summary>
    ''' Copies the editor values into the list with ListWrite before any check, and records the
    ''' current state in List.Saved. Step 1 checks only the branch and the date range; the tool
    ''' buttons use it before fetching employees. Step 0 also requires a department and valid detail
    ''' rows.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.Saved = iStatus

        BefSave = False
        If JS_ErrorValidate(cmbBranchID, "") Then Exit Function
        ' Rejects a reversed range: Date1 on the 10th and Date2 on the 5th gives a day difference
        ' of -5.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Exit Function
        End If
        ' DateDiff in months counts month boundaries crossed. Jan 31 to Feb 1 gives 1 and is
        ' rejected, while Jan 1 to Jan 31 gives 0 and passes.
        If DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            With JS_Msg
                .Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
                .Msg2 = "From date and To date must be the same month"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Exit Function
        End If
        If _Step = 1 Then Return True
        ' Moving focus away from the last editor before checking lets a pending edit in a bound
        ' control be written.
        txtMemo2.Focus()
        If JS_ErrorValidate(slkDepartID, "") Then Exit Function
        If Not IsCheckDetail() Then Exit Function

        BefSave = True
    End Function
    ''' <summary>
    ''' Handles a request to open one specific header, passed in MenuAllow.EntryID, but only while
    ''' browsing or when there are no headers. It replaces the default filters with MRowID = EntryID
    ''' and searches. It then clears EntryID so later activations do not repeat the jump.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim find As New JS_Find
        With find
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Sets up the editable detail grid, whose layout is stored under the menu ID plus "E" so it
    ''' stays apart from the header grid. It then loads the employee lookup (unlocked employees) and
    ''' the shift lookup (unlocked shifts with iShift=1) into the column editors.
    ''' </summary>
    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill
        Dim grdLayout As New JS_GridLayout
        With grdLayout
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp
            .Layout()
        End With

        With dgvEmp
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            'chọn nhiều hàng trên gridview
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim slkEmp As JS_SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, JS_SearchX)
        With New CL.HR_slkEmp1List
            .IsAllow = True
            .SearchX = slkEmp
            .MenuID = MenuAllow.MenuID
            .Where = " WHERE (IsLocked=0)"
            .DataSet()
        End With
        Dim slkShift As JS_SearchX = TryCast(dgvEmp.Columns("ShiftID").ColumnEdit, JS_SearchX)
        With New CL.HT_slkShiftList
            .SearchX = slkShift
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Checks every detail row, sets cell and row errors that the grid shows, and makes any hidden
    ''' column with an error visible. It returns False when there are no rows or when any row has an
    ''' error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True

        dgvEmp.ErrorReset()
        If dgvEmp.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chấm công."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        List.EmpData.AcceptChanges()
        Dim dtfrom As Date = cldDate1.DateTime
        Dim dtTo As Date = cldDate2.DateTime

        For Each dr As DataRow In List.EmpData.Rows
            With dr
                .ClearErrors()
                If .Item("EmpID").Equals("") Then
                    .SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.")
                    dgvEmp.Columns("EmpID").Visible = True
                End If
                ' A positive WorkHour needs a ShiftID and a negative value is rejected. Zero hours
                ' are accepted without a shift.
                If .Item("WorkHour") > 0 Then
                    If Convert.ToString(.Item("ShiftID")).Equals("") Then
                        .SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.")
                        dgvEmp.Columns("ShiftID").Visible = True
                    End If
                ElseIf .Item("WorkHour") < 0 Then
                    .SetColumnError("WorkHour", "Giá trị nhập không đúng.")
                    dgvEmp.Columns("WorkHour").Visible = True
                End If
                If Not IsDate(.Item("WorkDate")) Then
                    .SetColumnError("WorkDate", "Giá trị ngày nhập không đúng.")
                    dgvEmp.Columns("WorkDate").Visible = True
                Else
                    ' WorkDate must fall inside Date1..Date2 inclusive. With Date1 on the 1st and
                    ' Date2 on the 15th, a WorkDate on the 16th gives DateDiff(16th, 15th) = -1
                    ' and is flagged.
                    If DateDiff(DateInterval.Day, dtfrom, CType(.Item("WorkDate"), Date)) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & dtfrom.ToShortDateString & " - " & dtTo.ToShortDateString)
                        dgvEmp.Columns("WorkDate").Visible = True
                    ElseIf DateDiff(DateInterval.Day, CType(.Item("WorkDate"), Date), dtTo) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & dtfrom.ToShortDateString & " - " & dtTo.ToShortDateString)
                        dgvEmp.Columns("WorkDate").Visible = True
                    End If
                End If
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next
        If List.EmpData.HasErrors Then
            Return False
        End If
    End Function
    ''' <summary>
    ''' Recalculates dependent columns of a detail row after a cell edit, only in add or edit mode.
    ''' EmpID and ShiftID take their values from the row found by key in the column's lookup editor.
    ''' If the key is not found, nothing changes.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "EmpID", "ShiftID"
                Dim slkEmp As JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slkEmp Is Nothing Then Exit Sub
                Dim s As String = Convert.ToString(dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim row As Object = slkEmp.GetRowByKeyValue(s)
                If row Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "EmpID"
                        With dr
                            .Item("EmpRowID") = row.Item("EmpRowID")
                            .Item("EmpName") = row.Item("EmpName")
                        End With
                    Case "ShiftID"
                        ' Choosing a shift resets the row to one hour in WorkHour1 and zero in
                        ' every other hour column, so WorkHour becomes 1. It also copies ShiftHour
                        ' from the shift.
                        With dr
                            .Item("ShiftHour") = row.Item("ShiftHour")
                            .Item("WorkHour1") = 1
                            .Item("WorkHour2") = 0
                            .Item("WorkHour") = .Item("WorkHour1") + .Item("WorkHour2")
                            .Item("WorkHourT1") = 0
                            .Item("WorkHourT2") = 0
                            .Item("WorkHourT") = 0
                            .Item("WorkHourN1") = 0
                            .Item("WorkHourN2") = 0
                            .Item("WorkHourN") = 0
                        End With
                End Select
            Case "WorkHour1", "WorkHour2"
                With dr
                    ' WorkHourT is the part of WorkHour above ShiftHour, never below zero. It is
                    ' taken from WorkHour2 first and the rest goes to WorkHourT1. With
                    ' WorkHour1=9, WorkHour2=1 and ShiftHour=8: WorkHour=10, WorkHourT=2,
                    ' WorkHourT2=1 and WorkHourT1=1. With WorkHour1=6 and WorkHour2=4, WorkHourT=2
                    ' fits in WorkHour2, so WorkHourT1=0 and WorkHourT2=2.
                    .Item("WorkHour") = .Item("WorkHour1") + .Item("WorkHour2")
                    .Item("WorkHourT") = .Item("WorkHour") - .Item("ShiftHour")
                    If .Item("WorkHourT") < 0 Then .Item("WorkHourT") = 0
                    If .Item("WorkHourT") <= .Item("WorkHour2") Then
                        .Item("WorkHourT1") = 0
                        .Item("WorkHourT2") = .Item("WorkHourT")
                    Else
                        .Item("WorkHourT2") = .Item("WorkHour2")
                        .Item("WorkHourT1") = .Item("WorkHourT") - .Item("WorkHourT2")
                    End If
                End With
            Case "WorkHourT1", "WorkHourT2"
                With dr
                    .Item("WorkHourT") = .Item("WorkHourT1") + .Item("WorkHourT2")
                End With
            Case "WorkHourN1", "WorkHourN2"
                With dr
                    .Item("WorkHourN") = .Item("WorkHourN1") + .Item("WorkHourN2")
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Shades WorkDate cells of data rows whose date is a Sunday. DatePart Weekday returns 1 for
    ''' Sunday under the default first day of the week.
    ''' </summary>
    Private Sub dgvEmp_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvEmp.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not e.Column.Name.StartsWith("WorkDate") Then Exit Sub
        Dim dr As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If dr Is Nothing OrElse Not IsDate(dr.Item("WorkDate")) Then Exit Sub
        If DatePart(DateInterval.Weekday, CDate(dr.Item("WorkDate"))) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub
    ''' <summary>
    ''' Re-checks for a drill-down request each time the form comes to the front, not only on first
    ''' load.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every page of the three tab controls once, from last to first. Each control is left
    ''' on its first page.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim i As Integer
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            Dim j As Integer
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            Dim z As Integer
            For z = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = z
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the menu ID and loads the transaction settings first, because the grid layouts, filters
    ''' and the save messages read them. DataBind runs after the combos are filled. The Copy command
    ''' is added as an item under the Add button.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)

        GridList()

        GridEmp()

        GridEmp()

        ComboLoad()

        FindBarLoad()

        DataBind()

        ' Zero width keeps txtMRowID on the form, so its binding and TextChanged event still work,
        ' without showing it.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reloads the detail when the bound header changes, but only while browsing and only when the
    ''' document page is open. tabList_SelectedPageChanged covers the case where the page is opened
    ''' later.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub

        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        EmpLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter stays active only while browsing. It is switched off during add
                ' or edit and whenever the document page is shown.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                EmpLoad()
        End Select
    End Sub
    ''' <summary>
    ''' A fresh data source resets the state to 1 when headers were found and to 0 otherwise, which
    ''' also ends any add or edit.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Picking a department sets the branch to that department's branch. In add or edit mode, the
    ''' branch combo is enabled only while no department is chosen.
    ''' </summary>
    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        If Not iStatus > 1 Then Exit Sub
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub

    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        If Not iStatus > 1 Then Exit Sub
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Works only while browsing. The "Task" button opens the task panel for the current header.
    ''' Every other button opens the entry panel. When several rows are ticked on the list page,
    ''' AP.ListPrt builds a session ID from their MRowID values; otherwise the session ID is empty.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If Not iStatus = 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim tasks As New AP.AP_clsTasks
                With tasks
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                End With
                AP.AP_ShowTaskPanel(tasks)
            Case Else
                Dim para As New JS_ParaFR
                With para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = AP.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP.AP_ShowEntryPanel(para, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' Runs before delete, edit and save. It switches to the document page and gives the action bar
    ''' the current state, record ID, branch and Date1 so it can decide what the user may do.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        Dim bar As JS_ActionBar = JS_ActionBar1
        With bar
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate1.DateTime

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Adds a blank header, enters add mode and loads the detail, which follows the new header.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        EmpLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Skips when the action bar marks the action as denied. After a successful delete it removes
    ''' the row at the old position and picks a new position. If the old position was 3 and three
    ''' rows remain, 3 is not below 3, so it moves to the last row, index 2.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no headers left, the detail is reloaded directly.
            If iStatus = 0 Then EmpLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' The detail is saved before the header under one new session ID, so a failed detail save
    ''' leaves the header unsaved. After a successful save, the transaction's iMsg setting chooses a
    ''' follow-up: 1 opens the entry message panel and 2 opens the SMS dialog.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .EmpSave(0) Then Exit Sub
            If .ListSave() Then
                iStatus = 1

                EmpLoad()

                Select Case List.Trans.iMsg
                    Case 1
                        Dim para As New JS_ParaFR
                        With para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.AP_ShowEntryMsg(para, tabList)
                    Case 2
                        Dim frmSMS As New AP.AP_frmSmsBrand2
                        With frmSMS
                            .MenuAllow = MenuAllow.Clone
                            .Receiver = ""
                            .ShowDialog()
                        End With
                        frmSMS.Dispose()
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the new row at the current position and sets the state from the
    ''' remaining count. Undoing an edit rejects the list changes and goes back to browsing. Both
    ''' cases reload the detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Add
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3 'Edit
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        EmpLoad()
    End Sub
    ''' <summary>
    ''' Applies the new state to the whole form. The detail grid is writable only in add or edit
    ''' mode, and its filters and sorting are cleared. In edit mode the branch can no longer change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 2
                slkDepartID.Focus()
            Case 3
                cmbBranchID.Enabled = False
                cldDate1.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Copies the current header and its detail into a new document, only while browsing and when
    ''' adding is allowed. Clearing KeyID means no copied detail row keeps the key of its source
    ''' row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()
        For Each dr As DataRow In List.EmpData.Rows
            With dr
                .Item("KeyID") = ""
                .EndEdit()
            End With
        Next
    End Sub
    ''' <summary>
    ''' The "Tool" header button opens or closes the tools flyout. Its import buttons are enabled
    ''' only in add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Dim tag = CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
        Select Case tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnEmp1.Enabled = iStatus > 1
                    btnEmp2.Enabled = iStatus > 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Needs a branch and a valid date range. It opens the multi-employee picker for the current
    ''' branch and department and appends one detail row for each employee chosen. Outer clicks do
    ''' not close the flyout while the dialog is open, and the option is restored afterwards.
    ''' </summary>
    Private Sub btnEmp2_Click(sender As Object, e As EventArgs) Handles btnEmp2.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New Welvotro.HR.HR_frmEmpMulti
        With frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            If .ShowDialog = DialogResult.OK Then
                For i As Integer = 0 To .Listed.Count - 1
                    Dim dr As DataRow = List.EmpNew
                    dr.Item("EmpRowID") = .Listed(i).EmpRowID
                    dr.Item("EmpID") = .Listed(i).EmpID
                    dr.Item("EmpName") = .Listed(i).EmpName
                Next
            End If
        End With
        frm.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Needs the same header checks as above. It fills the detail table from List.Emp_Get behind a
    ''' wait form and then rebinds the detail grid.
    ''' </summary>
    Private Sub btnEmp1_Click(sender As Object, e As EventArgs) Handles btnEmp1.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        JS_WaitFormShow()
        List.Emp_Get()
        dgcEmp.DataSource = List.EmpData
        JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Shows the import dialog with the HTV.xlsx template. When the dialog returns OK, it fills the
    ''' detail table from List.Emp_Excel and rebinds the grid. The flyout is closed either way.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        With New AP_ImportExcel
            .Excel = "HTV.xlsx"
            If .ShowDialog() = DialogResult.OK Then
                JS_WaitFormShow()
                List.Emp_Excel()
                dgcEmp.DataSource = List.EmpData
                JS_WaitFormClose()
            End If
        End With

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
