' Shows a grid of records for one chosen period, filtered by branch, and lets the user edit cells
' in place, save them, or export the list to Excel. The find bar supplies the filter clause and
' the period combo supplies an end date. DataFind hands both to the shared HS_clsAdvanceEdit
' instance, loads its table and binds that one table to both the grid and the action bar. The
' iStatus value drives the grid: 0 means no rows, 1 means rows are loaded, and 3 means edit mode,
' where cells become writable.
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.HR
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Public Class HS_frmAdvanceEdit
    Inherits JS_Form
    ''' <summary>
    ''' Holds the query inputs and the loaded table that the grid, action bar, save and export all
    ''' share.
    ''' </summary>
    Private WithEvents List As New HS_clsAdvanceEdit
#Region "Private functions"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oGridLayout As New JS_GridLayout
        With oGridLayout
            ' The grid layout is stored and restored under the menu ID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            ' Cell selection lets ranges of cells be selected rather than only whole rows.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        DockPanel1.Visibility = DockVisibility.AutoHide
        Dim cmb As New AD_cmbPeriodList
        With cmb
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        ' Preselects the current period.
        cmbPeriodID.Text = JS_PeriodID
    End Sub
    Private Sub FindBarLoad()
        Dim oField As New JS_Find
        With oField
            ' A default filter limits the list to the current branch.
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = True
            .FindDefaultAdd(oField)
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad("HRE")
        End With
    End Sub
    ''' <summary>
    ''' Clears sorting first so the grid shows the freshly loaded table in its own order.
    ''' </summary>
    Private Sub DataFind()
        dgvList.ClearSorting()
        List.Date2 = cmbPeriodID.GetColumnValue("Date2")
        List.Where = JS_FindBar1.Where
        List.ListLoad()

        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Returns False when the period combo fails validation, which stops the find.
    ''' </summary>
    Private Function BefFind() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function
#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        Grid()
        FindBarLoad()
        iStatus = 0
    End Sub
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Changing the period drops the loaded rows, so rows from another period cannot be edited
        ' or saved under the new one.
        List.ListData.Rows.Clear()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub
#Region "JS_Bar"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        If Not BefFind() Then Exit Sub
        DataFind()
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' Reruns the find only after a successful export.
                If List.ListExcel() Then JS_FindBar1.Find()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A locked period blocks editing; otherwise status 3 makes the grid writable.
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Exit Sub
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' Reloads only on a successful save, so a failed save leaves the edits in the grid.
            If .ListSave() Then DataFind()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards unsaved edits by reloading from the find.
        JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        JS_FindBar1.Enabled = CanClose
        cmbPeriodID.Enabled = CanClose

        With dgvList
            ' Cells are writable only above status 1, so 0 and 1 stay read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region


End Class
