''' <summary>
''' Shows and edits the map rows of the food item currently selected in an HR_clsFoodsList, which
''' must be assigned to List before the form loads. On load it copies that item's FoodsID and
''' FoodsName into text boxes, lays out the grid, then loads the map data and binds it to the grid
''' and the action bar. Delete, save and undo all reload through DataLoad, and iStatus decides
''' whether the grid can be edited.
''' </summary>
Public Class HR_frmFoodsMap
    Inherits Libs.JS_Form
    Dim _List As HR_clsFoodsList
    Public Property List() As HR_clsFoodsList
        Get
            Return _List
        End Get
        Set(ByVal value As HR_clsFoodsList)
            _List = value
        End Set
    End Property

#Region "Methob"
    Private Sub Grid()
        Dim s As New Libs.JS_GridLayout
        With s
            .GridID = "HRFLM"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub DataLoad()
        List.MapLoad()
        dgcList.DataSource = List.MapData
        JS_ActionBar1.DataSource = List.MapData
        ' Editing is offered only while iStatus is 0 or 1 and the menu permission allows edits.
        JS_ActionBar1.EditEnable = (iStatus <= 1 AndAlso MenuAllow.IsEdit)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtFoodsID.Text = List.ListPosition.Item("FoodsID")
        txtFoodsName.Text = List.ListPosition.Item("FoodsName")
        Grid()
        DataLoad()
        JS_ActionBar1.ResizeWidth()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Every rebind puts the form back to status 1, which StatusChanged treats as read-only.
        iStatus = 1
    End Sub
#End Region

#Region "Command"

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Reload only when MapDel reports success, so a failed delete keeps the shown rows.
        If List.MapDel Then DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' A failed save leaves the unsaved grid edits in place.
            If Not .MapSave Then Exit Sub
            DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards grid edits by reloading the rows from List.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' A status above 1, such as 3 from ClickEdit, makes the grid editable. Filter and sort
            ' are reset on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
#End Region

End Class
