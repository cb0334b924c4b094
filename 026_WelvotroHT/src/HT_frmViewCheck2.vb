' Lets the user query two result sets for a chosen period and show them in two grids. On load it
' fills the branch and period combos and lays out both grids, hiding series or item columns
' depending on the setup. The Add action checks that a period is chosen and copies the filter
' controls into ParaFR. It then runs the list query and, only if that returns a table, the trial
' query. Double-clicking a list row opens the menu entry stored in that row, and the department
' and employee boxes are filled from a picker dialog.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.HR
Public Class HT_frmViewCheck2
    ''' <summary>
    ''' Result of HT_spViewCheck21; it is bound both to the list grid and to the action bar.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Result of HT_spViewCheck22, bound to the trial grid.
    ''' </summary>
    Private Property TrialData As New DataTable

#Region "Private"
    ''' <summary>
    ''' Carries the filter values from the controls to both queries; its SessionID is passed to the
    ''' pickers.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR

#End Region

#Region "Bind Data"

    Private Property HT As New AP.HT_clsSetup

    Private Sub IniGrid()
        ' Must run before the column settings below, which read iItemWork from the loaded setup.
        HT.DataGet()

        dgcList.Dock = DockStyle.Fill
        dgcTrial.Dock = DockStyle.Fill

        Dim _dgvLayout As New JS_GridLayout
        With _dgvLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            ' An iItemWork of 1 hides the two series columns, 2 hides the two item columns, and
            ' any other value shows all four.
            .Columns("SeriesID").Visible = HT.iItemWork <> 1
            .Columns("SeriesName1").Visible = HT.iItemWork <> 1
            .Columns("ItemID").Visible = HT.iItemWork <> 2
            .Columns("ItemName1").Visible = HT.iItemWork <> 2
        End With

        ' The trial grid uses the fixed layout key "HTBC" instead of the menu ID, so its saved
        ' layout is the same wherever it opens.
        Dim _dgvLayout1 As New JS_GridLayout
        With _dgvLayout1
            .GridID = "HTBC"
            .GridView = dgvTrial
            .Layout()
        End With
        With dgvTrial
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .Columns("SeriesID").Visible = HT.iItemWork <> 1
            .Columns("SeriesName1").Visible = HT.iItemWork <> 1
            .Columns("ItemID").Visible = HT.iItemWork <> 2
            .Columns("ItemName1").Visible = HT.iItemWork <> 2
        End With
    End Sub
    Private Sub ComboLoad()
        Dim _cmbBranch As New CL.AD_cmbBranchList
        With _cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbPeriod As New CL.AD_cmbPeriodList
        With _cmbPeriod
            .Combo = cmbPeriodID
            .iRange = 2
            .iPeriodic = 1
            .DataLoad()

        End With
        ' The defaults are set after both DataLoad calls so that the text matches an entry already
        ' in each list.
        cmbPeriodID.Text = JS_PeriodID
        cmbBranchID.Text = JS_BranchID

    End Sub

#End Region

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Only the period is required; an empty branch, department or employee is passed to the
        ' query unchanged.
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns True only when a table comes back; an exception is swallowed, leaves ListData as it
    ''' was and returns False.
    ''' </summary>
    Private Function RunSP1() As Boolean
        Dim _bCheck As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_spViewCheck21"
                .SqlParaClear()
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ListData = .ReturnDataTable()
            End With
            If Not ListData Is Nothing Then _bCheck = True

        Catch ex As Exception

        End Try

        Return _bCheck
    End Function
    ''' <summary>
    ''' Filters by period only, so the trial grid ignores the branch, department and employee
    ''' filters.
    ''' </summary>
    Private Function RunSP2() As Boolean
        Dim _bCheck As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_spViewCheck22"
                .SqlParaClear()
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                TrialData = .ReturnDataTable()
            End With
            If Not TrialData Is Nothing Then _bCheck = True

        Catch ex As Exception

        End Try

        Return _bCheck
    End Function

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        iStatus = 1
        ComboLoad()
        IniGrid()

        JS_ActionBar1.AddEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Reacts only to a double click on a data row; negative handles, such as group rows, are
        ' ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim _Menu As New JS_MenuAllow
                With _Menu
                    ' MenuID and HTMRowID come from the clicked row, so each row opens its own
                    ' form and entry.
                    .MenuID = CStr(dgvList.GetRowCellValue(e.RowHandle, "MenuID"))
                    .EntryID = CStr(dgvList.GetRowCellValue(e.RowHandle, "HTMRowID"))
                End With
                AP.AP_Menu.MenuMdi(_Menu)
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave() Then Exit Sub

        With ParaFR
            .PeriodID = cmbPeriodID.Text
            .BranchID = cmbBranchID.Text
            .DepartID = txtDepartID.Text
            .StaffID = txtEmpID.Text
        End With

        ' If the list query fails, neither grid is refreshed and the trial query is skipped.
        If Not RunSP1() Then Exit Sub

        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData

        ' A failed trial query still leaves the new list data on screen.
        If Not RunSP2() Then Exit Sub

        dgcTrial.DataSource = TrialData
    End Sub
    Private Sub txtDepartID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDepartID.ButtonClick
        Dim _frm As New AP.AP_frmPrintList
        With _frm
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            ' The picker offers only unlocked departments; cancelling or an empty selection keeps
            ' the current text.
            .Listed.Except = "(IsDepartment=1) AND (IsLocked=0)"
            .Listed.IsMultiSelect = False

            If .ShowDialog = DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    txtDepartID.Text = .EntryID
                End If
            End If
        End With
    End Sub
    Private Sub txtEmpID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtEmpID.ButtonClick
        Dim _frm As New AP.AP_frmPrintList
        With _frm

            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Offers only unlocked employees, with the same keep-on-empty rule as the department
            ' picker.
            .Listed.Except = "(IsLocked=0)"
            .Listed.IsMultiSelect = False
            If .ShowDialog = DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    txtEmpID.Text = .EntryID
                End If
            End If
        End With
    End Sub

#End Region
End Class
