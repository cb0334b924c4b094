' Lets the user set a hide flag on modules, and on the menus of a chosen module, through two grids
' that each have their own action bar. On load, the grid layouts are applied and the module list
' is fetched. Double-clicking a module row stores its ID in the shared helper and loads that
' module's menus into the second grid. Save sends the grid's table to a stored procedure and
' reloads on success, while Undo reloads from the server and drops any unsaved edits.
Imports Welvotro.Libs

Public Class AD_frmMenuHide
    ''' <summary>
    ''' Holds the selected ModuleID and both tables between loading and saving, so the grids edit
    ''' the same DataTable objects that are later saved.
    ''' </summary>
    Private Property MenuHide As New AD_clsMenuHide
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call GridView()
        Call ModuleLoad()
    End Sub
    ''' <summary>
    ''' Each grid gets its layout from its own layout ID.
    ''' </summary>
    Private Sub GridView()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = "AMDH"
            .GridView = dgvModule
            .Layout()
        End With
        Dim GridLayout_Sel As New JS_GridLayout
        With GridLayout_Sel
            .GridID = "AMNH"
            .GridView = dgvMenu
            .Layout()
        End With
    End Sub
    Private Class AD_clsMenuHide
        Property ModuleID As String
        Property MenuList As DataTable
        Property ModuleList As DataTable
        ''' <summary>
        ''' Uses the current ModuleID, so a module row must be double-clicked before this runs.
        ''' </summary>
        Sub MenuLoad()
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spMenuHide_Load"
                .SqlParaClear()
                .SqlParaAdd("@ModuleID", ModuleID)
                If MenuList Is Nothing Then MenuList = New DataTable
                MenuList = .ReturnDataTable
            End With
        End Sub
        Sub ModuleLoad()
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spModuleHide_Load"
                .SqlParaClear()
                If ModuleList Is Nothing Then ModuleList = New DataTable
                ModuleList = .ReturnDataTable
            End With
        End Sub
        Function MenuSave() As Boolean
            ' Marks rows that were not edited as added, so TableSave receives those rows in the
            ' same state as new ones; deleted rows are skipped because EndEdit and SetAdded do not
            ' apply to them.
            For idx As Integer = 0 To MenuList.Rows.Count - 1
                If MenuList.Rows(idx).RowState = DataRowState.Deleted Then
                    Continue For
                ElseIf MenuList.Rows(idx).RowState = DataRowState.Unchanged Then
                    MenuList.Rows(idx).SetAdded()
                End If
                MenuList.Rows(idx).EndEdit()
            Next
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spMenuHide_Save"
                .SqlParaClear()
                ' Each parameter is bound by column name, so every row passes its own MenuID and
                ' IsHide values.
                .SqlParaAdd("@MenuID", SqlDbType.VarChar, 10, "MenuID")
                .SqlParaAdd("@IsHide", SqlDbType.Bit, 2, "IsHide")
                Return .TableSave(MenuList)
            End With
        End Function
        Function ModuleSave() As Boolean
            ' Same row preparation as MenuSave, applied to the module table.
            For idx As Integer = 0 To ModuleList.Rows.Count - 1
                If ModuleList.Rows(idx).RowState = DataRowState.Deleted Then
                    Continue For
                ElseIf ModuleList.Rows(idx).RowState = DataRowState.Unchanged Then
                    ModuleList.Rows(idx).SetAdded()
                End If
                ModuleList.Rows(idx).EndEdit()
            Next
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spModuleHide_Save"
                .SqlParaClear()
                .SqlParaAdd("@ModuleID", SqlDbType.VarChar, 10, "ModuleID")
                .SqlParaAdd("@IsHide", SqlDbType.Bit, 2, "IsHide")
                Return .TableSave(ModuleList)
            End With
        End Function
    End Class
    Private Sub MenuLoad()
        MenuHide.MenuLoad()
        dgcMenu.DataSource = MenuHide.MenuList
        ' The menu bar's buttons are enabled only once a module's menus have been loaded.
        JS_ActionBar2.SaveEnable = True
        JS_ActionBar2.UndoEnable = True
        JS_ActionBar2.CloseEnable = True
    End Sub
    Private Sub ModuleLoad()
        MenuHide.ModuleLoad()
        dgcModule.DataSource = MenuHide.ModuleList
        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.UndoEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Reloads only when the save succeeds, so a failed save leaves the user's edits in the
        ' grid.
        If MenuHide.ModuleSave Then Call ModuleLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Call ModuleLoad()
    End Sub

    Private Sub JS_ActionBar2_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar2.ClickSave
        If MenuHide.MenuSave Then Call MenuLoad()
    End Sub

    Private Sub JS_ActionBar2_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar2.ClickUndo
        Call MenuLoad()
    End Sub

    Private Sub dgvModule_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles dgvModule.RowClick
        ' Acts only on a double-click; a negative row handle is not a data row, so it is ignored.
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Return
            MenuHide.ModuleID = CStr(dgvModule.GetRowCellValue(e.RowHandle, "ModuleID"))
            Call MenuLoad()
        End If
    End Sub
End Class
