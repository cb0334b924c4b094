' Shows and edits the gift rows of one allowance in a grid, with the action bar driving load,
' edit, save, delete and undo. Every successful change and every undo goes through DataLoad, which
' reloads Gift's list and rebinds it. The rebind recomputes iStatus from the row count, which
' sends the grid back to its read-only browse state.
Imports Welvotro.Libs

Public Class HR_frmAllowanceGift

    ''' <summary>
    ''' Holds the list being edited; the caller must set its AllowanceID before the form loads,
    ''' because Me_Load copies it into the header box.
    ''' </summary>
    Property Gift As New HR_clsAllowanceGift
    Property AllowanceName As String

    Private Sub GridView()
        Dim GV As New JS_GridLayout With {
            .GridID = "HRAG",
            .GridView = dgvList
        }
        GV.Layout()
        GV = Nothing
    End Sub

    Private Sub DataLoad()
        Gift.ListLoad()
        dgcList.DataSource = Gift.ListBind
        JS_ActionBar1.DataSource = Gift.ListBind
        ' Editing is offered only in a browse state (iStatus 0 or 1), and only when the menu
        ' permission allows edits.
        JS_ActionBar1.EditEnable = (iStatus <= 1 AndAlso MenuAllow.IsEdit)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAllowanceID.Text = Gift.AllowanceID
        txtAllowanceName.Text = AllowanceName
        GridView()
        DataLoad()
        JS_ActionBar1.ResizeWidth()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets the browse state from the row count: 3 rows give 1 and an empty list gives 0. Edit
        ' mode later sets 3.
        iStatus = IIf(Gift.ListCount() > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Gift.ListDel() Then DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' iStatus 3 marks edit mode, which StatusChanged turns into a writable grid; an empty list
        ' gets one blank row so there is something to type into.
        iStatus = 3
        If Gift.ListCount() <= 0 Then
            Gift.ListAdd()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Gift
            ' EndEdit commits a cell that is still being edited so the save steps see it. The
            ' three steps run in order and stop at the first that returns False, which leaves the
            ' grid in edit mode with its changes; only full success reloads.
            .ListBind.EndEdit()
            If Not .ListDel() Then Exit Sub
            If Not .ListSave1() Then Exit Sub
            If Not .ListSave2() Then Exit Sub
            DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading discards unsaved edits and added rows and recomputes iStatus.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' The grid is writable only above iStatus 1, that is in edit mode (3). Sorting follows
            ' CanClose, and filters and sorting are cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

End Class
