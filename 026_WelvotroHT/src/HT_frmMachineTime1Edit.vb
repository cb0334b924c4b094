' Shows machine-time rows for one period in a grid and lets the user edit and save them. On load,
' the grid, the shift lookup, the period combo and the find bar are set up. A search checks the
' period, limits WorkDate to that period's range and reloads List, which the grid and the action
' bar share. iStatus drives the flow: it is 0 or 1 after a load, 3 after Edit (which unlocks the
' grid), and is reset by the next find. Save runs row checks first, then saves and searches again;
' Undo drops edits by searching again.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class HT_frmMachineTime1Edit
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Loaded rows (ListData), their binding source (ListBind) and row count; shared by find,
    ''' validation, save and the grid event handlers.
    ''' </summary>
    Private Property List As New HT_clsMachineTime1
#Region "PlgInsert"
#Region "XuLyGrid"
    ''' <summary>
    ''' Restores the saved grid layout keyed by MenuID. The ShiftID editor only lists rows with
    ''' IsLocked=0 and iShift=1. The period combo is filled and preset to the current period.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        Dim _slkShiftIDSrc As Libs.JS_SearchX = TryCast(dgvList.Columns("ShiftID").ColumnEdit, Libs.JS_SearchX)
        Dim _slkShift As New HT_slkShiftList
        With _slkShift
            .SearchX = _slkShiftIDSrc
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With
        Dim _cmbPeriod As New AD_cmbPeriodList
        With _cmbPeriod
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        ' Preselecting the period means BefFind can pass without the user picking one.
        cmbPeriodID.Text = JS_PeriodID
    End Sub
#End Region
#Region "PlgFind"
    ''' <summary>
    ''' Every search starts with the default condition BranchID = JS_BranchID, and the find bar is
    ''' built for this menu.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _DefFind As New JS_Find
        With _DefFind
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_BranchID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = True
            .FindDefaultAdd(_DefFind)
            .FindLoad(Me.MenuAllow.MenuID)
        End With
    End Sub
    ''' <summary>
    ''' Sorting is cleared before reloading. The grid and the action bar get the same binding, so
    ''' the action bar follows the grid's rows.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        dgvList.ClearSorting()
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Clears earlier error marks, then blocks the search when the period combo fails validation.
    ''' </summary>
    Private Function BefFind() As Boolean
        JS_ErrorPro.Clear()

        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function
#End Region
#Region "PlgSave"
    ''' <summary>
    ''' A locked period stops the save before any row check. Each row's old errors are cleared and
    ''' it is checked again. Errors are set on the cell and the row, and a column with an error is
    ''' made visible. Example: IsFixed true, WorkHour 0 and OffsetID "" gives a required error on
    ''' OffsetID, so the save stops.
    ''' </summary>
    Private Function BefSave() As Boolean
        Dim _result As Boolean = True

        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then
            Return False
        End If

        For Each _dr As DataRow In List.ListData.Rows
            _dr.ClearErrors()
            ' OffsetID may only be empty, XX, IN or OU.
            If Not {"", "XX", "IN", "OU"}.Contains(CStr(_dr("OffsetID"))) Then
                _dr.SetColumnError("OffsetID", "Ô (Cell) này sử dụng mã: IN/OU.")
                dgvList.Columns("OffsetID").Visible = True
            End If
            If CBool(_dr("IsFixed")) Then
                If _dr("WorkHour") = 0 Then
                    If _dr("OffsetID").Equals("") Then
                        _dr.SetColumnError("OffsetID", "Ô (Cell) này bắt buộc nhập.")
                        dgvList.Columns("OffsetID").Visible = True
                    End If
                End If
                If Convert.ToString(_dr("ShiftID")).Equals("") Then
                    _dr.SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("ShiftID").Visible = True
                End If
            End If

            If _dr.HasErrors Then
                _dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' Save goes ahead only when no row in ListData has errors.
        If List.ListData.HasErrors Then _result = False
        Return _result
    End Function
#End Region
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        IniGrid()
        FindBarLoad()
    End Sub
    ''' <summary>
    ''' Runs only in edit mode (iStatus above 1). A ShiftID change copies ShiftHour from the
    ''' matching shift row and returns without touching IsFixed. A WorkHour change falls through to
    ''' set IsFixed; any other column is ignored.
    ''' </summary>
    Private Sub dgvList_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim _dr As DataRow = dgvList.GetDataRow(e.RowHandle)
        If _dr Is Nothing Then Exit Sub

        Dim ColName As String = e.Column.Name

        Select Case ColName
            Case "ShiftID"
                Dim _slk As Libs.JS_SearchX = TryCast(dgvList.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If _slk Is Nothing Then Exit Sub
                Dim _Value As String = Convert.ToString(dgvList.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim _Search As Object = _slk.GetRowByKeyValue(_Value)
                If _Search Is Nothing Then Exit Sub

                _dr("ShiftHour") = _Search.Item("ShiftHour")
                Return
            Case "WorkHour"
            Case Else
                Return
        End Select

        ' Example: WorkHour 8 sets IsFixed 1; WorkHour 0 sets IsFixed 0.
        If _dr("WorkHour") > 0 Then
            _dr("IsFixed") = 1
        Else
            _dr("IsFixed") = 0
        End If
    End Sub
    ''' <summary>
    ''' Each rebind (search, save, undo) drops iStatus back to 1 if there are rows or 0 if there are
    ''' none, which ends edit mode.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim _dr As DataRow = dgvList.GetDataRow(e.RowHandle)

        ' ScanTime, ShiftID and OffsetID cells are coloured by the row's OffsetID; other codes
        ' keep the default look.
        If {"ScanTime", "ShiftID", "OffsetID"}.Contains(e.Column.Name) Then
            Select Case _dr("OffsetID")
                Case "IN"
                    e.Appearance.BackColor = Color.LightSeaGreen
                    e.Appearance.BackColor2 = Color.LightSeaGreen
                Case "OU"
                    e.Appearance.BackColor = Color.LightGoldenrodYellow
                    e.Appearance.BackColor2 = Color.LightGoldenrodYellow
                Case "XX"
                    e.Appearance.BackColor = Color.Gray
                    e.Appearance.BackColor2 = Color.Gray
            End Select
        End If
        ' Only iWeek values 1 and 7 get a colour.
        If {"iWeek"}.Contains(e.Column.Name) Then
            Select Case _dr("iWeek")
                Case 1
                    e.Appearance.BackColor = Color.OrangeRed
                    e.Appearance.BackColor2 = Color.OrangeRed
                Case 7
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs before the find bar builds its query. If BefFind fails, no date range is set. Otherwise
    ''' Except limits WorkDate to the period's Date1–Date2, with Today used when a column value is
    ''' missing.
    ''' </summary>
    Private Sub JS_FindBar1_BefFindClick(sender As Object, e As EventArgs) Handles JS_FindBar1.BefFindClick
        If Not BefFind() Then Exit Sub
        Dim Date1 As Date = cmbPeriodID.GetColumnValue("Date1", Today)
        Dim Date2 As Date = cmbPeriodID.GetColumnValue("Date2", Today)

        JS_FindBar1.Except = "(WorkDate BETWEEN " & JS_DateCtr(Date1) & " AND " & JS_DateCtr(Date2) & ")"
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' iStatus 3 makes the grid editable through StatusChanged and turns on the
        ' CellValueChanged logic.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' After a successful save, searching again reloads the stored rows and resets iStatus.
            If .ListSave Then JS_FindBar1.Find()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo drops unsaved edits by reloading from the data source.
        JS_FindBar1.Find()
    End Sub
    ''' <summary>
    ''' The search controls and sorting are enabled only when CanClose. The grid is read-only unless
    ''' iStatus is above 1, new rows are never allowed, and any active filter is cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        JS_FindBar1.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose

        With dgvList
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
