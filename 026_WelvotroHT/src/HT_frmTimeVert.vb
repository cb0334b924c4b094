' Maintains timesheet documents: a list grid of headers, bound header editors, and a detail grid
' of per-employee work-hour rows, all backed by the single List object. The find bar's Where
' clause reaches DataFind, which reloads List and hands List.ListBind to both the list grid and
' the action bar; dgvList_DataSourceChanged then sets iStatus to 1 when rows exist or 0 otherwise.
' Moving between records changes the bound txtMRowID, which reloads the detail rows on the
' document tab. Action-bar events move iStatus to 2 (add) or 3 (edit) and back to 1 after save or
' undo. Grid events keep each row's derived hour columns consistent while editing, and
' IsCheckDetail checks them before saving.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class HT_frmTimeVert
    ''' <summary>
    ''' Shared by every handler: holds the header rows behind ListBind and the current document's
    ''' detail rows in EmpData.
    ''' </summary>
    Private Property List() As New HT_clsTimeVert

    ''' <summary>
    ''' The list grid uses checkbox row selection so several documents can be ticked;
    ''' CustomButtonClick reads SelectedRowsCount from this for multi-document output.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim _JS_GridLayout As New JS_GridLayout
        With _JS_GridLayout
            ' The saved column layout is keyed by the menu ID; GridEmp uses the same ID plus "E"
            ' so the two grids keep separate layouts.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = Nothing
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub

    Private Sub FindBarLoad()

        ' The default filter limits the list to the current period through a Like match on
        ' PeriodID against JS_PeriodID.
        Dim _Find As New JS_Find
        With _Find
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .Excel = "HTV.xlsx"
            .IsCustomImp = True
            .IsLockNoneFind = True
            .DockPanel = DockPanel1

            .FindDefaultAdd(_Find)

            ' Adds a condition on H.MenuID so only documents belonging to this menu are returned,
            ' whatever the user filters.
            .Except = "(H.MenuID='" & MenuAllow.MenuID & "')"
            .FindLoad(MenuAllow.MenuID)
            ' Runs the search at load time, so the list is already filled before DataBind attaches
            ' the editors to ListBind.
            .Find()
        End With

    End Sub

    Private Sub ComboLoad()
        Dim _slkDepart As New CL.CL_slkDepartList
        With _slkDepart
            .IsAllow = True
            .Search = slkDepartID
            ' The department search gets a copy of JS_dtDepart rather than the table itself.
            .DataSet(JS_dtDepart.Copy)
        End With

        Dim _cmbBranch As New CL.AD_cmbBranchList
        With _cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' Branches are loaded with IsLocked=0 only; slkDepartID_TextChanged may still set a
            ' branch from the department's BranchID column.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbApp As New CL.AP_cmbSystemList
        With _cmbApp
            ' The two status combos share one list class and differ only by FilterID, "iApp" or
            ' "iClosed"; their TextChanged handlers show the matching CodeName beside them.
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim _cmbClosed As New CL.AP_cmbSystemList
        With _cmbClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Each header editor is bound to a column of ListBind with formatting enabled, so moving the
    ''' binding position refreshes all of them at once, including the hidden txtMRowID.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        Me.slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        Me.cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        Me.cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        Me.cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        Me.cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    Private Sub DataFind(ByVal where As String)
        ' Replaces the loaded header rows with those matching the Where clause; reassigning the
        ' grid's DataSource raises dgvList_DataSourceChanged, which resets iStatus.
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub EmpLoad()
        ' Skipped until the form has been shown, so bindings raised during Me_Load do not load
        ' detail rows early.
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcEmp.DataSource = List.EmpData
    End Sub

    ''' <summary>
    ''' _Step 1 runs only the header checks (branch, date order, same month) and is used before
    ''' fetching employees into the detail; _Step 0 adds the department check and full row
    ''' validation for saving. Return Nothing gives False for a Boolean, so every early exit fails
    ''' the check.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean

        JS_Common.JS_ErrorPro.Clear()

        ' Writes the editor values back to the current row before any check reads them.
        List.ListWrite()
        List.Saved = iStatus
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Then Return Nothing

        ' A negative day difference means To date precedes From date; equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return Nothing
        End If

        ' DateDiff by month counts month boundaries crossed, so the last day of one month and the
        ' first day of the next give 1 and are rejected, while the first and last day of the same
        ' month give 0; the same month in different years also gives a non-zero count.
        If DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
                .Msg2 = "From date and To date must be the same month"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return Nothing
        End If

        If _Step = 1 Then Return True

        txtMemo2.Focus()
        If JS_Funs.JS_ErrorValidate(slkDepartID, "") Then Return Nothing

        If Not IsCheckDetail() Then Return Nothing

        Return True
    End Function

    ''' <summary>
    ''' Opens a document requested from elsewhere through MenuAllow.EntryID; runs on every
    ''' activation but does nothing while adding or editing, or when EntryID is empty.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim _Find As New JS_Find
        With _Find
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clears the period default set by FindBarLoad so the only condition is MRowID =
            ' EntryID.
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' EntryID is cleared so later activations do not repeat the same search.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub GridEmp()
        dgcEmp.Dock = DockStyle.Fill
        Dim _JS_GridLayout As New JS_GridLayout
        With _JS_GridLayout
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEmp
            .Layout()
        End With

        ' Rows cannot be added or deleted in the grid itself; they come from the Tools buttons
        ' (employee picker, employee fetch, Excel import).
        With dgvEmp
            .OptionsBehavior.AllowAddRows = Nothing
            .OptionsBehavior.AllowDeleteRows = Nothing
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        'Load Combo
        Dim _slkEmp1 As JS_SearchX = TryCast(dgvEmp.Columns("EmpID").ColumnEdit, JS_SearchX)
        Dim _slkEmp1L As New CL.HR_slkEmp1List
        With _slkEmp1L
            .IsAllow = True
            .SearchX = _slkEmp1
            .MenuID = MenuAllow.MenuID
            .Where = " WHERE (IsLocked=0)"
            .DataSet()
        End With

        Dim _slkShift As JS_SearchX = TryCast(dgvEmp.Columns("ShiftID").ColumnEdit, JS_SearchX)
        Dim _slkShiftL As New CL.HT_slkShiftList
        With _slkShiftL
            .SearchX = _slkShift
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Returns False with a message when there are no detail rows; otherwise marks every faulty
    ''' cell with SetColumnError and a row-level RowError, and returns False if any row has errors.
    ''' Columns holding an error are made visible so the user can see the marked cell.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Flag As Boolean = True
        dgvEmp.ErrorReset()

        If dgvEmp.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chấm công."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        Dim _date1 As Date
        Dim _date2 As Date

        ' AcceptChanges is called on EmpData before the row errors are checked.
        List.EmpData.AcceptChanges()
        _date1 = cldDate1.DateTime
        _date2 = cldDate2.DateTime
        For Each _row As DataRow In List.EmpData.Rows
            With _row
                .ClearErrors()
                'EmpID
                If .Item("EmpID").Equals("") Then
                    .SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.")
                    dgvEmp.Columns("EmpID").Visible = True
                End If


                ' A positive WorkHour needs a ShiftID; a negative WorkHour is an error; zero needs
                ' neither.
                If .Item("WorkHour") > 0 Then
                    'WorkHour
                    If Convert.ToString(.Item("ShiftID")).Equals("") Then
                        .SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.")
                        dgvEmp.Columns("ShiftID").Visible = True
                    End If
                ElseIf .Item("WorkHour") < 0 Then
                    .SetColumnError("WorkHour", "Giá trị nhập không đúng.")
                    dgvEmp.Columns("WorkHour").Visible = True

                End If

                'WorkHours2
                If .Item("WorkHourT") <> .Item("WorkHourT1") + .Item("WorkHourT2") Then
                    .SetColumnError("WorkHourT", "Giá trị nhập không đúng.")
                    .SetColumnError("WorkHourT1", "Giá trị nhập không đúng.")
                    .SetColumnError("WorkHourT2", "Giá trị nhập không đúng.")
                End If

                ' Each part of WorkHourT may not exceed the hours in its own column: T1 at most
                ' WorkHour1, T2 at most WorkHour2.
                If .Item("WorkHourT1") > .Item("WorkHour1") Then
                    .SetColumnError("WorkHourT1", "Giá trị nhập không đúng.")
                    .SetColumnError("WorkHour1", "Giá trị nhập không đúng.")
                End If

                If .Item("WorkHourT2") > .Item("WorkHour2") Then
                    .SetColumnError("WorkHourT2", "Giá trị nhập không đúng.")
                    .SetColumnError("WorkHour2", "Giá trị nhập không đúng.")
                End If

                ' Rows whose shift has iShift above 1 may not use WorkHour2, and their WorkHour
                ' may not exceed ShiftHour; the latter error is shown on the WorkHour1 column.
                If .Item("iShift") > 1 Then
                    If .Item("WorkHour2") > 0 Then .SetColumnError("WorkHour2", "Công nghỉ không được chấm cột Sản phẩm.")

                    If .Item("WorkHour") > .Item("ShiftHour") Then .SetColumnError("WorkHour1", "Giờ công nghỉ không được > giờ ca: " & .Item("ShiftHour").ToString)
                End If

                'WorkDate
                If Not IsDate(.Item("WorkDate")) Then
                    .SetColumnError("WorkDate", "Giá trị ngày nhập không đúng.")
                    dgvEmp.Columns("WorkDate").Visible = True
                Else
                    ' Both bounds are inclusive: a WorkDate equal to Date1 or Date2 gives a day
                    ' difference of 0 and passes, one day earlier or later gives a negative
                    ' difference and is flagged.
                    If DateDiff(DateInterval.Day, _date1, .Item("WorkDate")) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & _date1.ToShortDateString & " - " & _date2.ToShortDateString)
                        dgvEmp.Columns("WorkDate").Visible = True
                    ElseIf DateDiff(DateInterval.Day, .Item("WorkDate"), _date2) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & _date1.ToShortDateString & " - " & _date2.ToShortDateString)
                        dgvEmp.Columns("WorkDate").Visible = True
                    End If
                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"

            End With
        Next

        ' HasErrors on the table is True if any row was flagged in the loop above.
        If List.EmpData.HasErrors Then Flag = False

        Return Flag
    End Function

    ''' <summary>
    ''' Recomputes the derived columns of a detail row after a user edit, only while adding or
    ''' editing (iStatus above 1). Lookups fill employee or shift details; hour edits rebuild the
    ''' totals and their T and N splits.
    ''' </summary>
    Private Sub dgvEmp_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvEmp.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim row As DataRow
        row = dgvEmp.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "EmpID", "ShiftID"
                Dim _slk As JS_SearchX = TryCast(dgvEmp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _slk Is Nothing Then Exit Sub

                Dim value As String = Convert.ToString(dgvEmp.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' A key not found in the editor's lookup leaves the row's other columns unchanged.
                Dim _Row As Object = _slk.GetRowByKeyValue(value)
                If _Row Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "EmpID"
                        With row
                            .Item("EmpRowID") = _Row.Item("EmpRowID")
                            .Item("EmpName") = _Row.Item("EmpName")
                        End With
                    Case "ShiftID"
                        With row
                            .Item("iShift") = _Row.Item("iShift")
                            .Item("ShiftHour") = _Row.Item("ShiftHour")
                            .Item("ONHour") = _Row.Item("ONHour")
                            .Item("IsOverNight") = _Row.Item("IsOverNight")

                            ' On a shift change, SalaryID "LN" or "TG", or a shift with iShift
                            ' above 1, puts the full ShiftHour into WorkHour1; "SP" puts it into
                            ' WorkHour2; any other SalaryID leaves both at 0. The T columns are
                            ' reset to 0 because the fresh hours equal ShiftHour.
                            If {"LN", "TG"}.Contains(CStr(.Item("SalaryID"))) OrElse .Item("iShift") > 1 Then
                                .Item("WorkHour1") = .Item("ShiftHour")
                                .Item("WorkHour2") = 0
                            ElseIf .Item("SalaryID").Equals("SP") Then
                                .Item("WorkHour1") = 0
                                .Item("WorkHour2") = .Item("ShiftHour")
                            Else
                                .Item("WorkHour1") = 0
                                .Item("WorkHour2") = 0
                            End If
                            .Item("WorkHour") = .Item("WorkHour1") + .Item("WorkHour2")

                            .Item("WorkHourT1") = 0
                            .Item("WorkHourT2") = 0
                            .Item("WorkHourT") = 0

                            ' For an overnight shift with non-zero ONHour, a negative ONHour
                            ' copies the whole hours into the N columns; a positive ONHour gives
                            ' each N part ONHour if its hour column is positive, so with WorkHour1
                            ' 8, WorkHour2 0, ONHour 3 the result is N1 3, N2 0, N 3.
                            If .Item("IsOverNight") AndAlso .Item("ONHour") <> 0 Then
                                If .Item("ONHour") < 0 Then
                                    .Item("WorkHourN1") = .Item("WorkHour1")
                                    .Item("WorkHourN2") = .Item("WorkHour2")
                                    .Item("WorkHourN") = .Item("WorkHour")
                                Else
                                    .Item("WorkHourN1") = IIf(.Item("WorkHour1") > 0, .Item("ONHour"), 0)
                                    .Item("WorkHourN2") = IIf(.Item("WorkHour2") > 0, .Item("ONHour"), 0)
                                    .Item("WorkHourN") = .Item("ONHour")
                                End If
                            Else
                                .Item("WorkHourN1") = 0
                                .Item("WorkHourN2") = 0
                                .Item("WorkHourN") = 0
                            End If

                        End With
                End Select

            Case "WorkHour1", "WorkHour2"
                With row
                    .Item("WorkHour") = .Item("WorkHour1") + .Item("WorkHour2")

                    ' WorkHourT is the part of WorkHour above ShiftHour, floored at 0, and is
                    ' charged to WorkHour2 first. Example: ShiftHour 8, WorkHour1 6, WorkHour2 4
                    ' gives WorkHour 10, T 2, and since 2 <= 4, T1 0 and T2 2; with WorkHour1 9,
                    ' WorkHour2 1, T is 2 > 1, so T2 1 and T1 1. This split always meets the
                    ' checks in IsCheckDetail.
                    .Item("WorkHourT") = .Item("WorkHour") - .Item("ShiftHour")
                    If .Item("WorkHourT") < 0 Then .Item("WorkHourT") = 0

                    If .Item("WorkHourT") <= .Item("WorkHour2") Then
                        .Item("WorkHourT1") = 0
                        .Item("WorkHourT2") = .Item("WorkHourT")
                    Else
                        .Item("WorkHourT2") = .Item("WorkHour2")
                        .Item("WorkHourT1") = .Item("WorkHourT") - .Item("WorkHourT2")
                    End If

                    ' WorkHourN is the whole WorkHour when ONHour is negative, otherwise WorkHour
                    ' capped at ONHour, then split like WorkHourT with WorkHour2 taken first.
                    ' Example: ONHour 3, WorkHour1 6, WorkHour2 4 gives N 3, and since 3 <= 4, N1
                    ' 0 and N2 3.
                    If .Item("IsOverNight") AndAlso .Item("ONHour") <> 0 Then
                        If .Item("ONHour") < 0 Then
                            .Item("WorkHourN") = .Item("WorkHour")
                        Else
                            If .Item("WorkHour") > .Item("ONHour") Then
                                .Item("WorkHourN") = .Item("ONHour")
                            Else
                                .Item("WorkHourN") = .Item("WorkHour")
                            End If
                        End If

                        If .Item("WorkHourN") <= .Item("WorkHour2") Then
                            .Item("WorkHourN1") = 0
                            .Item("WorkHourN2") = .Item("WorkHourN")
                        Else
                            .Item("WorkHourN2") = .Item("WorkHour2")
                            .Item("WorkHourN1") = .Item("WorkHourN") - .Item("WorkHourN2")
                        End If
                    Else
                        .Item("WorkHourN") = 0
                        .Item("WorkHourN1") = 0
                        .Item("WorkHourN2") = 0
                    End If

                End With

            ' Editing a part directly only refreshes its total; the parts themselves are left as
            ' typed and IsCheckDetail checks them against WorkHour1 and WorkHour2.
            Case "WorkHourT1", "WorkHourT2"
                With row
                    .Item("WorkHourT") = .Item("WorkHourT1") + .Item("WorkHourT2")
                End With

            Case "WorkHourN1", "WorkHourN2"
                With row
                    .Item("WorkHourN") = .Item("WorkHourN1") + .Item("WorkHourN2")
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Negative handles belong to group or special rows, which have no DataRow to read.
    ''' </summary>
    Private Sub dgvEmp_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvEmp.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim row As DataRow
        row = dgvEmp.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "WorkDate"
                If Not IsDate(row.Item("WorkDate")) Then Exit Sub
                ' WorkDate cells falling on a Sunday are shaded; the three total columns are
                ' always shaded to set them apart from the editable parts.
                If DatePart(DateInterval.Weekday, CDate(row.Item("WorkDate"))) = vbSunday Then
                    e.Appearance.BackColor = Color.DarkGray
                    e.Appearance.BackColor2 = Color.DarkGray
                End If
            Case "WorkHour", "WorkHourT", "WorkHourN"
                e.Appearance.BackColor = Color.Beige
                e.Appearance.BackColor2 = Color.Beige
        End Select
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Visits every page of tabList from last to first and, on each, every page of tabCommon and
    ''' tabDetail the same way, so each loop ends with its first page selected.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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
        ' Transaction settings for this menu are read before the grids and find bar are set up;
        ' ClickSave later uses List.Trans.iMsg from them.
        List.MenuID = MenuAllow.MenuID
        List.Trans.DataGet(List.MenuID)

        GridList()
        GridEmp()
        GridEmp()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' The MRowID box stays bound but zero width; its TextChanged fires whenever the binding
        ' moves to another document and drives the detail reload.
        Me.txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        ' Detail rows are loaded only while the document tab is open; switching to that tab loads
        ' them through tabList_SelectedPageChanged instead.
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        EmpLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only when browsing; it is turned off on the document tab
                ' and while adding or editing so the current row cannot be filtered out of
                ' ListBind.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False

                If iStatus > 1 Then Exit Sub

                EmpLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Resets the form to browse state (1) or empty state (0) whenever the list is reloaded.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

#Region "FindBAR"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The Excel menu item opens the import form and, if it returns OK, reruns the search to
        ' show imported documents.
        Select Case sender.Tag
            Case "Excel"
                Dim _Form As New HT_frmImport
                With _Form
                    .MenuAllow = MenuAllow.Clone
                    If .ShowDialog(Me) = DialogResult.OK Then
                        Call JS_FindBar1.Find()
                    End If
                End With
        End Select
    End Sub

#End Region

#Region "CboCell"

    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        ' The branch always follows the selected department's BranchID; while adding or editing,
        ' the branch combo can be changed by hand only when no department is chosen.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        If iStatus <= 1 Then Exit Sub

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

#End Region

#Region "Grid"

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and entry panels open only while browsing a document (iStatus 1).
        If iStatus <> 1 Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim _Task As New AP.AP_clsTasks
                With _Task
                    .IsRef = Nothing
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                End With

                AP.Func.AP_ShowTaskPanel(_Task)
            Case Else
                Dim _ParaFR As New JS_ParaFR
                With _ParaFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text

                    ' With more than one document ticked on the list tab, ListPrt builds a session
                    ' ID from their MRowID values for the entry panel; otherwise SessionID is
                    ' empty and the panel uses the current MRowID.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) _
                        AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP.Func.AP_ShowEntryPanel(_ParaFR, tabList)
        End Select

    End Sub

#End Region

#Region "ActionBar"

    ''' <summary>
    ''' Before delete, edit or save, passes the current document's status, number, branch and From
    ''' date to the action bar, which ActionBarGet uses to refresh its state.
    ''' </summary>
    Private Sub SetActionBar()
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

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The filter is disabled first so the new row added by ListAdd is not hidden; iStatus 2
        ' then opens the document tab and loads empty detail rows.
        List.ListAdd()
        iStatus = 2

        tabList.SelectedTabPage = pageDoc

        EmpLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender means the action was refused, so nothing is deleted.
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel() Then
            ' After a successful delete the row is removed at the old position and the cursor
            ' stays at that index or moves to the new last row; e.g. deleting the fifth of five
            ' rows leaves four, index 4 is out of range, so MoveLast selects the fourth.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' With no documents left, the detail grid is refreshed directly.
            If iStatus = 0 Then EmpLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Save order: header and detail checks, new session ID, detail save, then the header save;
        ' any failure stops before the header is written and keeps the form in edit mode.
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_Funs.JS_NewID
            If Not .EmpSave(False) Then Exit Sub

            If .DetailErrors Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                EmpLoad()

                ' iMsg 1 opens the entry message panel for the saved document; iMsg 2 opens a
                ' messaging form modally with an empty receiver and disposes it afterwards.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim _ParaFR As New JS_ParaFR
                        With _ParaFR
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(_ParaFR, tabList)

                    Case 2
                        Dim _Mess As New AP.AP_frmSmsBrand2
                        With _Mess
                            .MenuAllow = MenuAllow.Clone()
                            .Receiver = ""
                            .ShowDialog()
                            .Dispose()
                        End With
                End Select
            End If

        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row and returns to state 1 or 0 depending on rows
        ' left; undoing an edit rejects the header changes and reloads the row through ListEdit.
        ' Both reload the detail rows.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        EmpLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' The list grid and find bar are enabled from CanClose, so the user cannot move to another
        ' document or search in a state where CanClose is False.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvEmp
            ' The detail grid is editable only while adding or editing; its filter and sort are
            ' cleared on every status change so all rows stay visible in their loaded order.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = Nothing

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                slkDepartID.Focus()
            Case 3
                ' When editing an existing document the branch stays locked; department and dates
                ' remain editable.
                cmbBranchID.Enabled = False
                cldDate1.Focus()
        End Select

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copies the current document into a new one; allowed only in browse state and when adding is
    ''' permitted. Each copied detail row gets an empty KeyID, and EndEdit commits that change on
    ''' the row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()
        For Each _row As DataRow In List.EmpData.Rows
            With _row
                .Item("KeyID") = ""
                .EndEdit()
            End With
        Next
    End Sub

#End Region

#Region "Tools"
    ''' <summary>
    ''' The Tools popup toggles open and closed; its Excel and employee buttons are enabled only
    ''' while adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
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

    Private Sub btnEmp2_Click(sender As Object, e As EventArgs) Handles btnEmp2.Click
        If Not BefSave(1) Then Exit Sub
        ' The popup is kept open while the dialog runs and restored to close on outside clicks
        ' afterwards; the other Tools buttons follow the same pattern.
        flpTools.Options.CloseOnOuterClick = False
        Dim _Form As New HR.HR_frmEmpMulti
        With _Form
            .MenuAllow = MenuAllow.Clone()
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            If .ShowDialog = DialogResult.OK Then
                ' Each employee picked in the dialog becomes a new detail row through EmpNew,
                ' carrying its row ID, code, name and SalaryID; hours are left for the ShiftID
                ' lookup in dgvEmp_CellValueChanged.
                For i As Integer = 0 To .Listed.Count - 1
                    Dim _row As DataRow = List.EmpNew
                    _row.Item("EmpRowID") = .Listed(i).EmpRowID
                    _row.Item("EmpID") = .Listed(i).EmpID
                    _row.Item("EmpName") = .Listed(i).EmpName
                    _row.Item("SalaryID") = .Listed(i).SalaryID
                Next
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnEmp1_Click(sender As Object, e As EventArgs) Handles btnEmp1.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        JS_Funs.JS_WaitFormShow()
        ' Emp_Get refills EmpData after the header checks pass, and the grid is rebound to the
        ' refreshed table.
        List.Emp_Get()
        dgcEmp.DataSource = List.EmpData
        JS_Funs.JS_WaitFormClose()

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        flpTools.Options.CloseOnOuterClick = False
        JS_Funs.JS_WaitFormShow()
        With List
            .SessionID = JS_Funs.JS_NewID
            ' Saves the detail rows under a new session ID with EmpSave(True) before running
            ' Emp_Set, and rebinds the grid only if that save succeeded; no header check runs
            ' first.
            If .EmpSave(True) Then
                .Emp_Set()
                dgcEmp.DataSource = .EmpData
            End If
        End With
        JS_Funs.JS_WaitFormClose()

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The import template name is the menu ID followed by .xlsx; Emp_Excel fills EmpData only
        ' when the import dialog returns OK.
        Dim _Form As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If _Form.ShowDialog() = DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()
            List.Emp_Excel()
            dgcEmp.DataSource = List.EmpData
            JS_Funs.JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

End Class
