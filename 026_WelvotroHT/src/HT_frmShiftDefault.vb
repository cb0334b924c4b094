' Lists default shift assignments for employees and lets the user edit the shift column and save
' it. On load, the grid layout and its shift lookup are set up, then the find bar gets default
' filters and runs a first search. Each search reloads the list and binds it to both the grid and
' the action bar. iStatus controls editing: 0 or 1 means view only, and 3 is set by Edit.
Imports System.Windows.Forms
Imports System.Linq

Public Class HT_frmShiftDefault
    Inherits Welvotro.Libs.JS_Form

    Private Property List As New HT_clsShiftDefault

    Private Sub Grid()
        Dim nLayout As New Welvotro.Libs.JS_GridLayout
        With nLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        ' TryCast returns Nothing when the ShiftID column's editor is not a JS_SearchX.
        Dim oSearch As Welvotro.Libs.JS_SearchX = TryCast(dgvList.Columns("ShiftID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        Dim slk As New Welvotro.CL.HT_slkShiftList
        With slk
            .SearchX = oSearch
            ' Only shifts with IsLocked=0 and iShift=1 are loaded into the lookup.
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim oFind1 As New Welvotro.Libs.JS_Find
        With oFind1
            .DataField = "BranchID3"
            .DataFunc = "="
            .DataValue = Welvotro.Libs.JS_Common.JS_BranchID
        End With

        Dim oFind2 As New Welvotro.Libs.JS_Find
        With oFind2
            .DataField = "IsQuited"
            .DataFunc = "="
            .DataValue = 0
        End With

        With JS_FindBar1
            .IsLockNoneFind = True
            .FindDefaultAdd(oFind1)
            .FindDefaultAdd(oFind2)
            .FindLoad("HRE")
            ' Non-admin users get an extra condition that keeps only rows with A.IsRun=1.
            If Not Welvotro.Libs.JS_Common.JS_IsAdmin Then .Except = "(A.IsRun=1)"
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' The grid and the action bar share the same ListBind object, so both work on one data
        ' source.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        Grid()
        FindBarLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status becomes 1 when rows were loaded and 0 when the list is empty.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS__ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' The list is reloaded only when ListSave returns True; otherwise the unsaved edits
            ' stay in the grid.
            If .ListSave Then JS_FindBar1.Find()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Welvotro.Libs.JS_Common.JS_ErrorPro.Clear()
        JS_FindBar1.Enabled = CanClose
        With dgvList
            ' The grid is editable only when iStatus is above 1: status 3 (Edit) is writable,
            ' while 0 and 1 are read-only.
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub

End Class
