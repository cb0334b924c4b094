' Lets the user move work-completion bonus amounts into salary and advances, row by row, for the
' rows picked by the find bar's filter and the closing date. DataFind copies both criteria into
' List, reloads it and rebinds the grid. The grid stays read-only until Edit sets iStatus to 3.
' Save commits the open cell, writes through List and reloads. Undo restores the loaded values.
' The Excel import writes on the server and then reloads.
Imports Welvotro.Libs

''' <summary>
''' Moves work-completion bonus into salary and advances: the find bar's filter and the closing
''' date pick the rows (HK_clsSalaryEdit), and only SalaryBonus and AdvanceBonus can be edited.
''' </summary>
Public Class HK_frmSalaryEdit
    ''' <summary>
    ''' Holds the filter, the closing date and the loaded table (ListData) that the grid shows and
    ''' that save, undo and import all work on.
    ''' </summary>
    Private Property List As New HK_clsSalaryEdit

    ''' <summary>
    ''' The filter and date must be set before ListLoad, since the load reads them; the grid is
    ''' rebound afterwards so it shows the table the load produced.
    ''' </summary>
    Private Sub DataFind()
        With List
            .Where = JS_FindBar1.Where
            ' The value comes from the date box, which Me_Load sets to the current date and
            ' StatusChanged locks while editing.
            .Date2 = cldDate2.DateTime
            .ListLoad()
        End With
        dgcList.DataSource = List.ListData
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' The closing date has to be set before the find bar runs its first search.
        cldDate2.DateTime = JS_Common.JS_CurrentDate
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' While editing (3), a reload must not reset the status to browsing; otherwise it becomes
        ' 1 with rows and 0 without.
        If iStatus > 1 Then Exit Sub
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgvList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvList.ShowingEditor
        ' Only the two amounts that HK_spSalaryEdit_Save writes can be typed.
        Dim field As String = dgvList.FocusedColumn.FieldName
        ' For example, a focused column "SalaryBonus" gives Cancel = False and the editor opens;
        ' any other field is refused even in edit mode.
        e.Cancel = Not (field = "SalaryBonus" OrElse field = "AdvanceBonus")
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Commits the value still being typed in a cell into its row, so ListSave sees it.
        dgvList.CloseEditor()
        ' On a failed save the status stays at 3, so the user's edits remain in the grid.
        If Not List.ListSave() Then Exit Sub
        iStatus = 1
        DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Restores every row to the values from the last load, dropping all edits.
        List.ListData.RejectChanges()
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Cells can be edited only when the status is above browsing (edit is 3).
        dgvList.OptionsBehavior.ReadOnly = iStatus <= 1
        cldDate2.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' The import writes on the server at once, so it is offered only while browsing.
        btnExcel.Enabled = iStatus <= 1 AndAlso MenuAllow.IsEdit
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim frmImp As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If frmImp.ShowDialog() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        If List.ListExcel() Then DataFind()
        JS_WaitFormClose()
    End Sub
End Class
