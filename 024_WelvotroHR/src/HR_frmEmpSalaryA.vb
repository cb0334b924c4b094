' Shows one salary row's employee, insurance salary, basic salary and date from RowPosition, and
' lists that row's allowances in a grid bound to Salary.ListAlw. On load the grid layout is
' applied, then DataLoad fetches and binds the allowances. Action bar handlers change iStatus and
' reload through DataLoad.
Imports Welvotro.Libs
Partial Public Class HR_frmEmpSalaryA

#Region "Properties"
    Public Property Salary As HR_clsEmpSalary
    Public Property RowPosition As DataRow
#End Region
#Region "Contructors"
    Private Sub Grid()
        Dim objLay As New JS_GridLayout()
        With objLay
            .GridID = "HRESA"
            .GridView = dgvList
            .Layout()
        End With
        objLay = Nothing
    End Sub
    Private Sub DataLoad()
        ' RefRowID must be set before AlwLoad so the allowance list follows the selected salary
        ' row.
        Salary.RefRowID = RowPosition("RowID")
        Salary.AlwLoad()
        dgcList.DataSource = Salary.ListAlw
        JS_ActionBar1.DataSource = Salary.ListAlw
        ' Edit is offered only while iStatus is at most 1 and the menu permits editing.
        JS_ActionBar1.EditEnable = (iStatus <= 1) AndAlso MenuAllow.IsEdit
    End Sub
#End Region
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEmpID.Text = Salary.EmpID
        txtEmpName.Text = Salary.EmpName
        nudSalaryInsur.Value = RowPosition("SalaryInsur")
        nudSalaryBasic.Value = RowPosition("SalaryBasic")
        cldDate1.DateTime = RowPosition("Date1")
        Grid()
        DataLoad()
        JS_ActionBar1.ResizeWidth()
    End Sub
#End Region
#Region "Double Click"
#End Region
#Region "Grid"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Each rebind by DataLoad resets iStatus to 1, which drops the grid back to read-only
        ' after a reload.
        iStatus = 1
    End Sub
#End Region
#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Salary.AlwDel() Then DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Salary
            ' AlwDel runs first; if it fails, AlwSave is skipped and the list is not reloaded.
            If Not .AlwDel() Then Return
            If Not .AlwSave() Then Return
            DataLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' iStatus 3 from ClickEdit unlocks the grid; 1 locks it.
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True)) 'không cho sửa trực tiếp trên lưới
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
