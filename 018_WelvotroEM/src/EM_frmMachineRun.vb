Option Compare Text
Imports Welvotro.Libs
''' <summary>
''' Machine running hours of one day (menu EMR): every machine of the day's list from
''' EM_spMachineRun_Find, its hours and remark entered on the grid and saved through EM_spMachineRun_Save.
''' </summary>
Public Class EM_frmMachineRun : Inherits JS_Form
    Private Property List As New EM_clsMachineRun
    Private Sub GridList()
        Dim grdCtl As New JS_GridLayout()
        With grdCtl
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub DataLoad()
        List.WorkDate = cldWorkDate.DateTime.Date
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        cldWorkDate.DateTime = JS_CurrentDate
        DataLoad()
        ' Another day is loaded as soon as it is picked; wired after the first load so it runs once.
        AddHandler cldWorkDate.EditValueChanged, AddressOf cldWorkDate_EditValueChanged
    End Sub
    Private Sub cldWorkDate_EditValueChanged(sender As Object, e As EventArgs)
        If CanClose Then DataLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The cell still being typed in is committed before the changed rows are sent.
        List.ListBind.EndEdit()
        If List.ListSave() Then DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The hours are typed on the grid in edit mode; the day is changed only while browsing.
        dgvList.OptionsBehavior.ReadOnly = (iStatus <= 1)
        cldWorkDate.Enabled = CanClose
    End Sub
End Class
