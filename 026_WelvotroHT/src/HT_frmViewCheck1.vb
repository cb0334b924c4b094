' Shows a master list and a per-row detail list built from two stored procedures. On Add, the
' period, branch, department and employee filters are copied into ParaFR, and the first procedure
' fills ListData, which both the list grid and the action bar see through ListBind.
' Double-clicking a list row switches to page2, and showing that page runs the second procedure
' for the current row's WorkDate and EmpRowID to fill the detail grid. Because the list query
' reads ParaFR rather than the controls, later edits to the filters do not affect it until Add is
' clicked again.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class HT_frmViewCheck1
    Inherits JS_Form

    ''' <summary>
    ''' ListData is replaced on each query, and ListBind.DataSource is repointed to the new table,
    ''' so ListBind.Position always refers to the latest result that RunSP2 reads from.
    ''' </summary>
    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource
    Private Property DetailData As New DataTable

    Private Property ParaFR As New JS_ParaFR

#Region "Private Functions"
    ''' <summary>
    ''' Each grid restores its layout under its own ID; the detail ID adds the suffix "D" so the two
    ''' saved layouts stay separate. Both grids allow only a single selection, in cell mode.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim gLayout As New JS_GridLayout
        With gLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        dgcDetail.Dock = DockStyle.Fill
        Dim gLayout1 As New JS_GridLayout
        With gLayout1
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
    End Sub
    ''' <summary>
    ''' The branch combo is limited to unlocked branches. After both combos load, they are set to
    ''' the session's current period and branch.
    ''' </summary>
    Private Sub ComboLoad()
        Dim ds As New AD_cmbBranchList
        With ds
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim prd As New AD_cmbPeriodList
        With prd
            .Combo = cmbPeriodID
            .iRange = 2
            .iPeriodic = 1
            .DataLoad()
        End With
        cmbPeriodID.Text = JS_Common.JS_PeriodID
        cmbBranchID.Text = JS_Common.JS_BranchID

    End Sub
    ''' <summary>
    ''' Clears earlier error marks first so they do not linger. Only the period is required; branch,
    ''' department and employee may stay blank.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        If JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Returns True only when the procedure returns a table. On an exception the message is shown
    ''' and the result stays False, so the caller skips rebinding the grids.
    ''' </summary>
    Private Function RunSP1() As Boolean
        RunSP1 = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_spViewCheck11"
                .SqlParaClear()
                ' Parameters come from ParaFR, the snapshot taken on Add, not from the controls.
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End With
            If Not ListData Is Nothing Then
                RunSP1 = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function
    ''' <summary>
    ''' Does nothing when ListBind has no current row (Position -1), as with an empty list or before
    ''' the first query.
    ''' </summary>
    Private Sub RunSP2()
        If ListBind.Position < 0 Then Exit Sub
        Dim dr = CType(ListBind.Current, DataRowView).Row

        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_spViewCheck12"
                .SqlParaClear()
                .SqlParaAdd("@WorkDate", dr("WorkDate"))
                .SqlParaAdd("@EmpRowID", dr("EmpRowID"))
                DetailData = .ReturnDataTable()
            End With
            ' If the procedure returns Nothing, the detail grid keeps its previous rows. Only an
            ' exception clears it.
            If Not DetailData Is Nothing Then
                dgcDetail.DataSource = DetailData
            End If

        Catch ex As Exception
            dgcDetail.DataSource = Nothing
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


#End Region

#Region "Control's Events"

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iStatus = 1
        ' The combos are filled before the grid layouts are applied.
        ComboLoad()
        IniGrid()

        JS_ActionBar1.AddEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    ''' <summary>
    ''' The Add button acts as the search command. It validates, snapshots the filters, queries, and
    ''' binds the grids only after a successful query.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave() Then Exit Sub
        With ParaFR
            .PeriodID = cmbPeriodID.Text
            .BranchID = cmbBranchID.Text
            .DepartID = txtDepartID.Text
            .StaffID = txtEmpID.Text
        End With
        If Not RunSP1() Then Exit Sub
        dgcList.DataSource = ListBind
        JS_ActionBar1.DataSource = ListBind

    End Sub
    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A single click only moves focus; only a double-click opens the detail page.
        If e.Clicks <= 1 Then Exit Sub
        tabCheck.SelectedTabPage = page2
    End Sub

    Private Sub TabSelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabCheck.SelectedPageChanged
        ' Runs on every switch to page2, including through its tab header, so the detail is
        ' fetched again each time for whichever list row is current.
        If tabCheck.SelectedTabPage.Name.Equals(page2.Name) = False Then Exit Sub
        RunSP2()
    End Sub

    ''' <summary>
    ''' Opens a single-select lookup of unlocked departments. The text changes only on OK with a
    ''' non-empty entry.
    ''' </summary>
    Private Sub txtDepartID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDepartID.ButtonClick
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsDepartment=1) AND (IsLocked=0)"
            .Listed.IsMultiSelect = False
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    txtDepartID.Text = .EntryID
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same lookup pattern for employees, listing only unlocked ones.
    ''' </summary>
    Private Sub txtEmpID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtEmpID.ButtonClick
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsLocked=0)"
            .Listed.IsMultiSelect = False
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    txtEmpID.Text = .EntryID
                End If
            End If
        End With
    End Sub


#End Region

End Class
