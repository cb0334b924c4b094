' Lets a user choose a period, branch, department and employee, load a grid of per-day values
' (columns Day01 to Day31 plus a TimeID code) through a stored procedure, edit them and save them
' back through another. The Add action validates the filter controls, copies them into ParaFR and
' calls ListLoad. Undo and a successful Save reload with those stored values, not with what the
' controls show at that moment. ListData is the one table shared by the grid, the action bar, the
' required-field check and the save. The selected period limits which day cells can be edited, and
' its month decides which cells are shaded.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class HT_frmItemEdit
    ''' <summary>
    ''' Rebound to a fresh table on each ListLoad, and read by IsCheckDetail and ListSave, so all
    ''' three work on whatever the grid is showing.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Holds the filter last applied by Add; ListLoad reads only this, never the controls directly.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        dgvList.OptionsBehavior.ReadOnly = False
        ' The saved layout is applied first, so the behaviour options set just below override
        ' anything it carries.
        Dim GL As New JS_GridLayout
        With GL
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim cmb As JS_ComboX
        ' The TimeID column's editor is cast to JS_ComboX and filled with the system list filtered
        ' by "TimeID".
        cmb = TryCast(dgvList.Columns("TimeID").ColumnEdit, JS_ComboX)
        Dim BC As New AP_cmbSystemList
        With BC
            .ComboX = cmb
            .FilterID = "TimeID"
            .DataLoad()
        End With
    End Sub
    Private Sub ComboLoad()
        With New CL_slkDepartList
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_Common.JS_dtDepart.Copy)
        End With
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' Only branches whose IsLocked flag is 0 are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 2
            .iPeriodic = 1 'lương
            .DataLoad()
        End With
        ' Defaults come from JS_Common after the lists are loaded.
        cmbPeriodID.Text = JS_Common.JS_PeriodID
        cmbBranchID.Text = JS_Common.JS_BranchID
    End Sub
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' Each control is validated in its own statement, so every one is checked and marked even
        ' when an earlier one fails; the method returns False when any of the three calls returns
        ' True.
        Dim _ErrorPro As Boolean = JS_Funs.JS_ErrorValidate(cmbBranchID, "")
        Dim _ErrorPro1 As Boolean = JS_Funs.JS_ErrorValidate(slkDepartID, "")
        Dim _ErrorPro2 As Boolean = JS_Funs.JS_ErrorValidate(cmbPeriodID, "")
        If _ErrorPro Or _ErrorPro1 Or _ErrorPro2 Then Return False
        Return True
    End Function
    Private Function IsCheckDetail() As Boolean
        Dim iError As Boolean = True
        For Each r As DataRow In ListData.Rows
            ' Earlier errors are cleared first so a row fixed since the last Save no longer
            ' reports one.
            r.ClearErrors()
            If r.Item("TimeID").Equals("") Then
                r.SetColumnError("TimeID", "Ô (Cell) này bắt buộc nhập.")
                ' The TimeID column is made visible so the user can see the flagged cell.
                dgvList.Columns("TimeID").Visible = True
            End If
            If r.HasErrors Then r.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' ListData.HasErrors is True when any row has errors, so one bad row blocks the whole
        ' save.
        If ListData.HasErrors = True Then iError = False
        Return iError
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Status starts at 0, which StatusChanged treats as read-only.
        iStatus = 0

        GridList()
        ComboLoad()
    End Sub

    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        If slkDepartID.Text.Equals("") Then
            cmbBranchID.Text = ""
        Else
            ' Selecting a department also fills the branch from that department's BranchID column.
            cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
        End If
    End Sub

    Private Sub dgvList_ShowingEditor(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dgvList.ShowingEditor

        ' Without a selected period both bounds fall back to the current date.
        Dim Date1 As Date = JS_Common.JS_CurrentDate
        Dim Date2 As Date = JS_Common.JS_CurrentDate
        If Not cmbPeriodID.Text.Equals("") Then
            Date1 = cmbPeriodID.GetColumnValue("Date1", Today)
            Date2 = cmbPeriodID.GetColumnValue("Date2", Today)
        End If

        If Me.dgvList.FocusedColumn.Name.StartsWith("Day") Then
            Dim Day1 As Byte = DatePart(DateInterval.Day, Date1)
            Dim Day2 As Byte = DatePart(DateInterval.Day, Date2)
            ' The two digits after "Day" give the day number, e.g. "Day05" gives 5.
            Dim DayFocus As Byte = Me.dgvList.FocusedColumn.Name.Substring(3, 2)
            ' Example: a period from the 1st to the 30th cancels editing of Day31, since 31 > 30.
            If (DayFocus < Day1 OrElse DayFocus > Day2) Then e.Cancel = True : Exit Sub
        End If

    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Only data rows in Day columns are drawn specially; headers and other columns keep
        ' default drawing.
        If Not e.Column.Name.StartsWith("Day") Then Exit Sub
        Dim iDay As Byte = e.Column.Name.Substring(3, 2)
        Dim Date2 As Date = JS_Common.JS_CurrentDate
        If Not cmbPeriodID.Text.Equals("") Then Date2 = cmbPeriodID.GetColumnValue("Date2", Today)
        ' The cell's date is built from the first of Date2's month plus iDay - 1, e.g. Day07
        ' becomes the 7th of that month.
        Dim DateCur As New Date(Date2.Year, Date2.Month, 1)
        DateCur = DateAdd(DateInterval.Day, iDay - 1, DateCur)
        ' With the default first day of the week, Weekday 1 is Sunday, so Sunday cells are shaded
        ' dark gray.
        If DatePart(DateInterval.Weekday, DateCur) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double or further click on a data row opens the linked menu entry, using the
        ' row's MenuID and MRowID values.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            Dim MA As New JS_MenuAllow
            With MA
                .MenuID = dgvList.GetRowCellValue(e.RowHandle, "MenuID")
                .EntryID = dgvList.GetRowCellValue(e.RowHandle, "MRowID")
            End With
            AP_Menu.MenuMdi(MA)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Nothing is loaded unless branch, department and period all pass validation.
        If Not BefSave() Then Exit Sub
        With ParaFR
            .PeriodID = cmbPeriodID.Text
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            .StaffID = txtEmpID.Text
        End With
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Status 3 is above 1, so StatusChanged makes the grid editable.
        iStatus = 3

    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub
        ' The grid reloads only when the save reports success, so after a failed save the user's
        ' edits stay on screen.
        If ListSave() Then ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        ' Status 0 or 1 gives a read-only grid, and any value above 1 lets the user edit.
        Dim iRead As Boolean = IIf(iStatus > 1, False, True)
        With dgvList
            .OptionsBehavior.ReadOnly = iRead
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Adding and deleting rows is turned off in every status, overriding the options set
            ' in GridList.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            ' Filters and sorting are cleared so the rows appear in the order the procedure
            ' returned them.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        slkDepartID.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose
        txtEmpID.Enabled = CanClose
    End Sub

    Private Sub ListLoad()

        ' If the read fails, the error is shown and ListData is emptied, so iStatus becomes 0.
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_spTimeEdit_Get"
                .SqlParaClear()
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ListData = .ReturnDataTable
            End With
        Catch ex As Exception
            ListData.Clear()
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The same table is bound to both the grid and the action bar.
        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData
        ' Status 1 means data is loaded and can be edited; 0 means nothing to edit.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub

    Function ListSave() As Boolean
        For r As Integer = 0 To ListData.Rows.Count - 1
            ' EndEdit commits any pending cell edits so the row values are current before
            ' TableSave reads the table.
            ListData.Rows(r).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeEdit_Save"
            .SqlParaClear()
            ' Each parameter names its source column, so the procedure receives one set of values
            ' per row: its key, TimeID and the 31 day values.
            .SqlParaAdd("@iRowID", SqlDbType.BigInt, 18, "iRowID")
            .SqlParaAdd("@TimeID", SqlDbType.VarChar, 2, "TimeID")
            .SqlParaAdd("@Day01", SqlDbType.Decimal, 18, "Day01")
            .SqlParaAdd("@Day02", SqlDbType.Decimal, 18, "Day02")
            .SqlParaAdd("@Day03", SqlDbType.Decimal, 18, "Day03")
            .SqlParaAdd("@Day04", SqlDbType.Decimal, 18, "Day04")
            .SqlParaAdd("@Day05", SqlDbType.Decimal, 18, "Day05")
            .SqlParaAdd("@Day06", SqlDbType.Decimal, 18, "Day06")
            .SqlParaAdd("@Day07", SqlDbType.Decimal, 18, "Day07")
            .SqlParaAdd("@Day08", SqlDbType.Decimal, 18, "Day08")
            .SqlParaAdd("@Day09", SqlDbType.Decimal, 18, "Day09")
            .SqlParaAdd("@Day10", SqlDbType.Decimal, 18, "Day10")
            .SqlParaAdd("@Day11", SqlDbType.Decimal, 18, "Day11")
            .SqlParaAdd("@Day12", SqlDbType.Decimal, 18, "Day12")
            .SqlParaAdd("@Day13", SqlDbType.Decimal, 18, "Day13")
            .SqlParaAdd("@Day14", SqlDbType.Decimal, 18, "Day14")
            .SqlParaAdd("@Day15", SqlDbType.Decimal, 18, "Day15")
            .SqlParaAdd("@Day16", SqlDbType.Decimal, 18, "Day16")
            .SqlParaAdd("@Day17", SqlDbType.Decimal, 18, "Day17")
            .SqlParaAdd("@Day18", SqlDbType.Decimal, 18, "Day18")
            .SqlParaAdd("@Day19", SqlDbType.Decimal, 18, "Day19")
            .SqlParaAdd("@Day20", SqlDbType.Decimal, 18, "Day20")
            .SqlParaAdd("@Day21", SqlDbType.Decimal, 18, "Day21")
            .SqlParaAdd("@Day22", SqlDbType.Decimal, 18, "Day22")
            .SqlParaAdd("@Day23", SqlDbType.Decimal, 18, "Day23")
            .SqlParaAdd("@Day24", SqlDbType.Decimal, 18, "Day24")
            .SqlParaAdd("@Day25", SqlDbType.Decimal, 18, "Day25")
            .SqlParaAdd("@Day26", SqlDbType.Decimal, 18, "Day26")
            .SqlParaAdd("@Day27", SqlDbType.Decimal, 18, "Day27")
            .SqlParaAdd("@Day28", SqlDbType.Decimal, 18, "Day28")
            .SqlParaAdd("@Day29", SqlDbType.Decimal, 18, "Day29")
            .SqlParaAdd("@Day30", SqlDbType.Decimal, 18, "Day30")
            .SqlParaAdd("@Day31", SqlDbType.Decimal, 18, "Day31")
            ' The Boolean result of TableSave is the function's result, which ClickSave uses to
            ' decide whether to reload.
            Return .TableSave(ListData)
        End With
    End Function
End Class
