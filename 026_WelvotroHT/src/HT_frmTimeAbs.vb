' Runs a master-detail entry form: a searchable list of documents, each with a branch, an optional
' department, a date range and memo fields, plus an editable grid of per-employee rows with shift,
' a HalfID code and hours. The find bar sends its Where clause to DataFind, which loads List and
' binds both the list grid and the action bar to List.ListBind. The header controls are bound to
' that same binding source, so moving the current row changes txtMRowID, which reloads the
' employee rows. iStatus is 0 or 1 when browsing, 2 after Add or Copy and 3 after Edit. Handlers
' only allow detail edits and lookups while iStatus is above 1, and saving checks the header
' first, then the detail rows.
Imports Welvotro.Libs
Public Class HT_frmTimeAbs
    Private Property List As New HT_clsTimeVert

#Region " Form & ActionBar "
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        '///Lưới lên Interface
        Dim _GridLayout As New Libs.JS_GridLayout
        ' Restores the saved layout for the document list, keyed by the menu ID.
        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        _GridLayout = Nothing

        ' custom dgv
        With dgvList
            ' Check-box row selection lets several documents be ticked; CustomButtonClick passes
            ' them to AP.Func.ListPrt when more than one is selected.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()
        Dim _Find As New Libs.JS_Find
        With _Find
            ' The default filter matches PeriodID against the common period value with Like, so
            ' the first search shows only that period.
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_PeriodID
        End With

        '///Thêm nguyên tham số vào FindBar
        With JS_FindBar1
            .Excel = "HTV.xlsx"
            .IsCustomImp = True
            .IsLockNoneFind = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' Limits the search to rows whose H.MenuID equals this form's menu ID.
            .Except = "(H.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            ' Runs the first search; the FindClick handler below passes the bar's Where clause to
            ' DataFind.
            .Find()
        End With
    End Sub

    Private Sub ComboLoad()
        '/// Load Search
        Dim _slkDepartID As New CL.CL_slkDepartList
        With _slkDepartID
            .IsAllow = True
            .Search = slkDepartID
            ' The department search gets a copy of the shared department table rather than the
            ' table itself.
            .DataSet(Libs.JS_Common.JS_dtDepart.Copy)
        End With

        '/// Load Combo
        Dim _cmbBranchID As New CL.AD_cmbBranchList
        With _cmbBranchID
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' Offers only branches that are not locked.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim _cmbiApp As New CL.AP_cmbSystemList
        With _cmbiApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim _cmbiClosed As New CL.AP_cmbSystemList
        With _cmbiClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    Private Sub DataBind()
        ' Every header control is bound to List.ListBind, so changing the current position
        ' refreshes all of them together; the MRowID binding is what raises txtMRowID.TextChanged
        ' and reloads the detail.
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

    Private Sub DataFind(ByVal where As String)
        '/// Load Master
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub EmpLoad()
        ' Skips the detail load while the form is not yet shown, because TextChanged and tab
        ' events can fire during setup.
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcEmp.DataSource = List.EmpData
    End Sub

    ''' <summary>
    ''' Checks the header before saving or before filling the detail. _Step 1 stops after the branch
    ''' and date checks so the tool buttons can run with no department or rows yet; _Step 0 also
    ''' requires a department and valid detail rows. Returns False at the first failure.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        '///
        List.ListWrite()
        List.Saved = iStatus
        '///
        If JS_ErrorValidate(cmbBranchID, "") Then Return False
        ' A negative day difference means Date2 comes before Date1.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        ' DateDiff by month counts calendar-month boundaries, so 31 Jan to 1 Feb gives 1 and is
        ' rejected, and the same month in two different years gives 12 and is also rejected.
        If DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            With JS_Msg
                .Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
                .Msg2 = "From date and To date must be the same month"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        If JS_ErrorValidate(slkDepartID, "") Then Return False
        If Not IsCheckDetail() Then Return False
        Return True
    End Function
    Private Sub Thrilldown()
        ' Runs only when another screen has put a document key in MenuAllow.EntryID, and only
        ' while not adding or editing.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        '/// Thêm tham số vào JS_FindBar
        Dim _Find As New Libs.JS_Find
        With _Find
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        '/// Tìm kiếm
        With JS_FindBar1
            ' Replaces the default period filter with an exact match on MRowID, so only the
            ' requested document is loaded.
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        '///
        MenuAllow.EntryID = ""
    End Sub

#End Region

#Region " Grid Emp "
    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill


        '/// Layout lưới
        Dim _GridLayout As New Libs.JS_GridLayout
        With _GridLayout
            ' The suffix "E" gives the employee grid a layout stored apart from the list grid's
            ' layout.
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp
            .Layout()
        End With
        _GridLayout = Nothing

        ' customize dgv
        With dgvEmp
            ' Rows can be added and deleted in place; StatusChanged later sets the grid read-only
            ' unless iStatus is above 1.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        '/// Load Search
        Dim _HalfID As Libs.JS_ComboX

        Dim _EmpID As Libs.JS_SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, JS_SearchX)
        Dim _dtEmp As New CL.HR_slkEmp1List
        With _dtEmp
            .IsAllow = True
            .SearchX = _EmpID
            .MenuID = MenuAllow.MenuID
            ' Employee lookup lists only employees that are not locked.
            .Where = " WHERE (IsLocked=0)"
            .DataSet()
        End With

        Dim _ShiftID As Libs.JS_SearchX = TryCast(dgvEmp.Columns("ShiftID").ColumnEdit, JS_SearchX)
        Dim _dtShiftID As New CL.HT_slkShiftList
        With _dtShiftID
            .SearchX = _ShiftID
            ' Shift lookup lists only unlocked shifts whose iShift is greater than 1.
            .Where = " WHERE ((IsLocked=0) AND (iShift>1))"
            .DataLoad()
        End With

        _HalfID = TryCast(dgvEmp.Columns("HalfID").ColumnEdit, JS_ComboX)
        Dim _dtHalfID As New CL.AP_cmbSystemList()
        With _dtHalfID
            .ComboX = _HalfID
            ' HalfID choices come from the system code list filtered by "HTA1".
            .FilterID = "HTA1"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Marks each detail row with column errors for the grid to show, and makes a column visible
    ''' when one of its cells is in error. Returns False if any row ends with an error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvEmp.ErrorReset()

        '///
        If Not (dgvEmp.RowCount > 0) Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chấm công."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        '///
        Dim iRow As DataRow
        ' AcceptChanges removes rows marked Deleted, so the loop never reads a deleted row, which
        ' would throw.
        List.EmpData.AcceptChanges()
        Dim Date1 As Date = cldDate1.DateTime
        Dim Date2 As Date = cldDate2.DateTime

        '///
        For Each iRow In List.EmpData.Rows
            With iRow
                .ClearErrors()
                '///
                If .Item("EmpID").Equals("") Then .SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.") : dgvEmp.Columns("EmpID").Visible = True
                ' Rows with positive WorkHour1 also need a shift and a HalfID, and their hours may
                ' not exceed ShiftHour; rows with zero hours only get the negative-value check.
                If .Item("WorkHour1") > 0 Then
                    If Convert.ToString(.Item("ShiftID")).Equals("") Then .SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.") : dgvEmp.Columns("ShiftID").Visible = True
                    If .Item("HalfID").Equals("") Then .SetColumnError("HalfID", "Ô (Cell) này bắt buộc nhập.") : dgvEmp.Columns("HalfID").Visible = True
                    ' With ShiftHour 8, a WorkHour1 of 9 is flagged with 8 as the limit.
                    If .Item("WorkHour1") > .Item("ShiftHour") Then .SetColumnError("WorkHour1", "Số giờ xin nghỉ tối đa là: " + .Item("ShiftHour").ToString)
                    ' The code "4NC" is only accepted when WorkHour1 equals ShiftHour; with
                    ' ShiftHour 8 and WorkHour1 4 the HalfID cell is flagged.
                    If .Item("HalfID").Equals("4NC") AndAlso .Item("WorkHour1") < .Item("ShiftHour") Then .SetColumnError("HalfID", "Anh/Chị chọn giá trị không đúng.")
                Else
                    If .Item("WorkHour1") < 0 Then .SetColumnError("WorkHour1", "Giá trị nhập không đúng.")
                End If
                If Not IsDate(.Item("WorkDate")) Then
                    .SetColumnError("WorkDate", "Giá trị ngày nhập không đúng.") : dgvEmp.Columns("WorkDate").Visible = True
                Else
                    ' With Date1 on the 5th, a WorkDate on the 3rd gives -2 and is rejected; the
                    ' next branch rejects dates after Date2 in the same way.
                    If DateDiff(DateInterval.Day, Date1, CDate(.Item("WorkDate"))) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & Date1.ToShortDateString & " - " & Date2.ToShortDateString) : dgvEmp.Columns("WorkDate").Visible = True
                    ElseIf DateDiff(DateInterval.Day, CDate(.Item("WorkDate")), Date2) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & Date1.ToShortDateString & " - " & Date2.ToShortDateString) : dgvEmp.Columns("WorkDate").Visible = True
                    End If
                End If


                ' The row error makes the grid mark the whole row as well as the cell.
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        If List.EmpData.HasErrors Then IsCheckDetail = False
    End Function

    Private Sub dgvEmp_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        ' Lookup fill-ins only run while adding or editing.
        If iStatus <= 1 Then Exit Sub
        Dim iRow As DataRow
        iRow = dgvEmp.GetDataRow(e.RowHandle)
        If iRow Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case Is = "EmpID", "ShiftID"
                Dim _Coms As Libs.JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _Coms Is Nothing Then Exit Sub
                '///
                Dim EmpID As String = Convert.ToString(dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' Keys not found in the lookup's data leave the row unchanged.
                Dim dtRow As Object = _Coms.GetRowByKeyValue(EmpID)
                If dtRow Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case Is = "EmpID" 'Only Find Emp
                        With iRow
                            .Item("EmpRowID") = dtRow.Item("EmpRowID")
                            .Item("EmpName") = dtRow.Item("EmpName")
                        End With
                    Case "ShiftID"
                        With iRow
                            .Item("ShiftHour") = dtRow.Item("ShiftHour")
                            ' Picking a shift for a row that has no HalfID defaults it to "4NC"
                            ' with the full shift hours.
                            If .Item("HalfID").Equals("") Then
                                .Item("HalfID") = "4NC"
                                .Item("WorkHour1") = .Item("ShiftHour")
                            End If
                        End With
                End Select
            Case Is = "HalfID" 'ComboX
                Dim _Coms As Libs.JS_ComboX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, Libs.JS_ComboX)
                If _Coms Is Nothing Then Exit Sub
                Dim Values As String = Convert.ToString(dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim dtRow As Object = _Coms.GetDataSourceRowByKeyValue(Values)
                If dtRow Is Nothing Then Exit Sub
                With iRow
                    .Item("CodeName1") = dtRow.Item("CodeName")
                    ' The HalfID code sets WorkHour1 from ShiftHour: with ShiftHour 8, "1DC" or
                    ' "2CC" gives 4, "4NC" gives 8, and any other code gives 0.
                    Select Case .Item("HalfID")
                        Case "1DC", "2CC"
                            .Item("WorkHour1") = .Item("ShiftHour") / 2
                        Case "4NC"
                            .Item("WorkHour1") = .Item("ShiftHour")
                        Case Else
                            .Item("WorkHour1") = 0
                    End Select
                    ' Any HalfID change also resets the other three hour columns to zero.
                    .Item("WorkHour2") = 0
                    .Item("WorkHourT") = 0
                    .Item("WorkHourN") = 0
                End With
            Case "WorkHour1"
                With iRow
                    ' WorkHour is kept as the sum of WorkHour1 and WorkHour2 whenever WorkHour1 is
                    ' edited.
                    .Item("WorkHour") = .Item("WorkHour1") + .Item("WorkHour2")
                End With
        End Select
    End Sub

    Private Sub dgvEmp_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvEmp.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are group or special rows with no data row behind them.
        If e.RowHandle < 0 Then Exit Sub
        If Not e.Column.Name.StartsWith("WorkDate") Then Exit Sub

        Dim iRow As DataRow = dgvEmp.GetDataRow(e.RowHandle)
        If Not IsDate(iRow("WorkDate")) Then Exit Sub
        ' DatePart with the default first day of week returns 1 for Sunday, so Sunday rows get a
        ' dark gray WorkDate cell.
        If DatePart(DateInterval.Weekday, CDate(iRow("WorkDate"))) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

#End Region


#Region " Control "
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Checked on each activation so a document requested from another screen opens even when
        ' this form is already open.
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '/// Tự động co giản khi Desktop < 1024 pixel
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The menu ID must be set on List before the transaction settings are fetched with it.
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)
        GridList()
        GridEmp()
        GridEmp()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' Zero width hides the MRowID box but keeps its binding, which still drives the detail
        ' reload.
        txtMRowID.Width = 0
        ' Adds a Copy entry under the Add button; MenuClick and the Ctrl+N shortcut both call
        ' Copy.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, List supplies the detail itself, so a position change must not
        ' reload it.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage Is pageDoc Then EmpLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case Is = pageList.Name
                ' The list filter is only active while browsing.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case Is = pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                ' Opening the document page while browsing loads the detail for the current row;
                ' during add or edit the loaded rows are kept.
                If iStatus > 1 Then Exit Sub
                EmpLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new list source puts the form in browse mode, with 1 when there are rows and 0 when
        ' there are none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    '============================================ JS_FindBar Control ===============================================================================
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Dim Status As String = sender.Tag
        Select Case Status
            Case Is = "Excel"
                Dim _Import As New HT_frmImport
                With _Import
                    .MenuAllow = MenuAllow.Clone
                    ' A successful import reruns the current search so the new documents show up.
                    If .ShowDialog(Me) = DialogResult.OK Then JS_FindBar1.Find()
                End With
        End Select
    End Sub
    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        ' Picking a department copies that department's branch into the branch combo.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        If iStatus <= 1 Then Exit Sub
        ' While adding or editing, the branch can only be chosen by hand when no department is
        ' set.
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    '============================================= JS_GroupControl Control ====================================================================================
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and print panels only open while browsing an existing document.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case Is = "Task"
                Dim _Var As New AP.AP_clsTasks
                With _Var
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                End With
                AP.Func.AP_ShowTaskPanel(_Var)
            Case Else
                Dim _Var As New Libs.JS_ParaFR
                With _Var
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    '///
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(_Var, tabList)
        End Select
    End Sub
    '=================================================================== JS_Action =========================================================================================
    Private Sub SetActionBar()
        ' Gives the action bar the current document's key, branch, date and mode before Delete,
        ' Edit or Save runs.
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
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

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' Adds a blank master row; the employee rows are then loaded for it.
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        EmpLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            ' PositionOld is the row that was current before the delete; AcceptChanges keeps the
            ' removed row from staying in ListData as Deleted.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the cursor in range: with 3 rows and index 2 deleted, the count becomes 2, so
            ' it moves to the last row, index 1.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' With no documents left, the detail is reloaded so the employee grid is cleared.
            If iStatus = 0 Then EmpLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' The action bar tags a refused action "Deny"; the mode only changes when the edit is
        ' allowed.
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            ' A new session ID is set before the employee rows are saved; the master is only saved
            ' after the rows save with no errors.
            .SessionID = JS_NewID()
            If Not .EmpSave(False) Then Exit Sub
            If .DetailErrors Then Exit Sub
            If .ListSave Then
                iStatus = 1
                EmpLoad()
                ' After a successful save, Trans.iMsg chooses what follows: 1 shows an entry
                ' message panel, 2 opens the SMS dialog, and any other value shows nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim _Para As New JS_ParaFR
                        With _Para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_Common.JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(_Para, tabList)
                    Case 2
                        Dim _Var As New AP.AP_frmSmsBrand2
                        With _Var
                            .MenuAllow = MenuAllow.Clone
                            .Receiver = ""
                            .ShowDialog()
                            .Dispose()
                        End With
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row at the current position, then falls back
                ' to browse or empty mode by the remaining count.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                ' Undoing an edit discards every pending change in ListData, then ListEdit is
                ' called on List.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' Reloading afterwards resets the employee grid to the restored state.
        EmpLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        '///
        dgcList.Enabled = CanClose : JS_FindBar1.Enabled = CanClose
        With dgvEmp
            ' The detail grid can only be edited in modes 2 and 3.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            ' Filters and sorting are cleared on each mode change so the grid shows every row in
            ' stored order.
            .ActiveFilter.Clear()
            .ClearSorting()

        End With

        Select Case iStatus
            Case 1

            Case 2
                slkDepartID.Focus()
            Case 3
                ' In edit mode the branch stays locked.
                cmbBranchID.Enabled = False
                cldDate1.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim mnu As String = Sender.Tag
        If mnu = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy needs the Add action to be allowed and a document to be shown in browse mode.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc

        ' The mode is set to 2 before copying, so the copy is saved as a new document.
        iStatus = 2
        '/// Copy chi tiết
        List.ListCopy()
        '/// Xóa
        For Each iRow As DataRow In List.EmpData.Rows
            ' KeyID is blanked on every copied detail row, and EndEdit commits the blank value
            ' into the row.
            With iRow
                .Item("KeyID") = ""
                .EndEdit()
            End With
        Next iRow
    End Sub

#End Region


    Private Sub CustomHeaderButtonClick(ByVal sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case Is = "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                ' The tool button toggles the popup; its three buttons are enabled only while
                ' adding or editing.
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

    Private Sub btnEmp2_Click(sender As Object, e As EventArgs) Handles btnEmp2.Click
        ' The header must pass the branch and date checks before employees are added.
        If Not BefSave(1) Then Exit Sub
        ' The popup is kept open while the modal dialog has focus, and outer-click closing is
        ' restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Dim _HR_frmEmp As New HR.HR_frmEmpMulti
        With _HR_frmEmp
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            If .ShowDialog = DialogResult.OK Then
                ' Adds one detail row for each employee picked in the dialog, copying EmpRowID,
                ' EmpID and EmpName.
                For i As Integer = 0 To .Listed.Count - 1
                    Dim nRow As DataRow = List.EmpNew()
                    With nRow
                        .Item("EmpRowID") = _HR_frmEmp.Listed(i).EmpRowID
                        .Item("EmpID") = _HR_frmEmp.Listed(i).EmpID
                        .Item("EmpName") = _HR_frmEmp.Listed(i).EmpName
                    End With
                Next
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnEmp1_Click(sender As Object, e As EventArgs) Handles btnEmp1.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        JS_WaitFormShow()
        ' Refills the employee rows through List.Emp_Get and rebinds the grid to the result,
        ' inside a wait form.
        List.Emp_Get()
        dgcEmp.DataSource = List.EmpData
        JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim _Var As New Libs.AP_ImportExcel
        With _Var
            .Excel = "HTV.xlsx"
            ' Rows are read from the import dialog by List.Emp_Excel only after the dialog returns
            ' OK.
            If .ShowDialog = DialogResult.OK Then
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
