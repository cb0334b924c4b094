' Edits a list of material norms in one banded grid and saves all rows at once through
' MM_clsNormEdit. Each find stores the find bar's Where on List and reloads through the
' overridable DataLoad, which MM_frmNormTrial replaces with a trial calculation. iStatus is 0 or 1
' after a load and 3 after Edit. StatusChanged unlocks the grid and disables the find bar for any
' status above 1. Rows can be changed here but never added or deleted.
Imports Welvotro.Libs

''' <summary>
''' Material norms found through the find bar, edited in place in one grid and saved together
''' (menu MNE), over MM_clsNormEdit.
''' </summary>
Public Class MM_frmNormEdit
    ''' <summary>
    ''' Protected so a subclass can load it another way; it also keeps the last Where between loads.
    ''' </summary>
    Protected Property List As New MM_clsNormEdit

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbList
            .Layout()
        End With
    End Sub

    ''' <summary>Loads the norms of the last search.</summary>
    Protected Overridable Sub DataLoad()
        List.ListLoad()
    End Sub

    Private Sub DataShow()
        JS_WaitFormShow()
        DataLoad()
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
        dgbList.BestFitColumns()
        JS_WaitFormClose()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        With JS_FindBar1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        List.Where = JS_FindBar1.Where
        DataShow()
    End Sub

    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' 1 with rows and 0 without; both keep the grid read-only, since only statuses above 1
        ' unlock it.
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Add only reloads the search, because the grid never accepts new rows.
        DataShow()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' A failed save keeps the edits in the grid.
        If List.ListSave() Then
            ' Reloads with ListLoad directly, not DataLoad, so in a subclass that overrides
            ' DataLoad the reloaded rows come from ListLoad.
            List.ListLoad()
            dgcList.DataSource = List.ListData
            JS_ActionBar1.DataSource = List.ListData
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataShow()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgbList
            .OptionsBehavior.ReadOnly = iStatus <= 1
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        End With
        JS_FindBar1.Enabled = iStatus <= 1
    End Sub
End Class
