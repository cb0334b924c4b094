''' <summary>
''' A form that shows and edits the shift list for one allowance. The caller sets Shift, whose
''' AllowanceID fills a header box, and the name and work properties before the form loads. Load
''' applies the grid layout and then calls DataLoad, which binds Shift.ListBind to both the grid and
''' the action bar. The action bar drives iStatus: Edit sets it to 3, and a grid data-source change
''' sets it back to 1. Each status change then switches the grid between read-only and editable.
''' </summary>
Public Class HR_frmAllowanceShift

#Region " Properties "
    Public Property Shift As New HR_clsAllowanceShift
    Public Property AllowanceName As String
    Public Property WorkID As String
    Public Property WorkName As String
#End Region

#Region " Methods "
    Private Sub Grid()
        With New Libs.JS_GridLayout
            .GridID = "HRAW"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub DataLoad()
        Shift.ListLoad()
        dgcList.DataSource = Shift.ListBind
        JS_ActionBar1.DataSource = Shift.ListBind
        ' Editing is offered only while iStatus is 1 or lower and MenuAllow.IsEdit is true.
        JS_ActionBar1.EditEnable = iStatus <= 1 AndAlso MenuAllow.IsEdit
    End Sub
#End Region

#Region " Event Handles "
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAllowanceID.Text = Shift.AllowanceID
        txtAllowanceName.Text = AllowanceName
        txtWorkID.Text = WorkID
        txtWorkName.Text = WorkName
        Call Grid()
        Call DataLoad()
        JS_ActionBar1.ResizeWidth()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Shift.ListDel() Then Call DataLoad()

    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave

        With Shift
            ' EndEdit commits the cell still being edited into ListBind, so ListDel and ListSave
            ' see that change.
            .ListBind.EndEdit()
            ' Deletions run before saves. If either call returns False, the handler exits without
            ' reloading, and the grid keeps its unsaved state.
            If Not .ListDel() Then Exit Sub
            If Not .ListSave() Then Exit Sub
            Call DataLoad()
        End With

    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Call DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' An iStatus above 1, such as 3 after ClickEdit, makes the grid editable. A value of 1
            ' keeps it read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            ' Every status change clears any filter and sorting the user had applied.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
#End Region

End Class
