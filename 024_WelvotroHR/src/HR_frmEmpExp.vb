' Edits the records held in an HR_clsEmpExp instance. A grid, the action bar and the date, text
' and salary controls all bind to the same List.ListBind, so selecting a grid row fills the
' editors. Load sets up the grid layout, loads the data, adds the bindings and then moves to the
' row given by Position. Each action-bar handler sets iStatus: 0 when there are no rows, 1 when
' there are rows and nothing is pending, 2 after add or copy, and 3 after edit. Save and undo set
' it back to 1 or 0.
Option Compare Text
Imports Welvotro.SVR
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.HR.HR_Function
Public Class HR_frmEmpExp
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Shared source for every binding on the form; EmpID and EmpName are read from it at load.
    ''' </summary>
    Public Property List As New HR_clsEmpExp
    ''' <summary>
    ''' Row selected once Load finishes; set it before the form is shown.
    ''' </summary>
    Public Property Position As Integer = -1
    Private Sub IniGrid()
        With New Libs.JS_GridLayout
            .GridID = "HREX"
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        txtCompany.DataBindings.Add(New Binding("Text", List.ListBind, "Company", True))
        txtAddr.DataBindings.Add(New Binding("Text", List.ListBind, "Addr", True))
        txtTitle.DataBindings.Add(New Binding("Text", List.ListBind, "Title", True))
        txtDuty.DataBindings.Add(New Binding("Text", List.ListBind, "Duty", True))
        txtReason.DataBindings.Add(New Binding("Text", List.ListBind, "Reason", True))
        nudSalary.DataBindings.Add(New Binding("Value", List.ListBind, "Salary", True))
    End Sub
    ''' <summary>
    ''' Writes the pending edit and hands iStatus to iSave before validating, then returns False
    ''' while the error marks stay on screen.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, so all four checks run even after one fails.
        If JS_ErrorValidate(txtCompany, "") Or JS_ErrorValidate(txtTitle, "") Or JS_ErrorValidate(txtDuty, "") Or JS_ErrorValidate(txtReason, "") Then Return False
        ' A Date2 one day before Date1 gives -1 and is rejected; equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            JS_ErrorPro.SetError(cldDate2, "Từ ngày <= Đến ngày.")
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        List.ListBind.Position = Position
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtCompany.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ' Runs only after ListDel succeeds; AcceptChanges stops the removed row from staying
            ' as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Deleting index 2 of three rows leaves Count 2, so MoveLast selects index 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtCompany.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the added row, so a count below 2 means the list is now
                ' empty.
                If List.ListCount < 2 Then iStatus = 0 Else iStatus = 1
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Reverts every edited row in the table, not only the current one.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is disabled while CanClose is False, so the row cannot change during an add or
        ' edit.
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' "Copy" is the tag given to the menu item added in Me_Load.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                txtCompany.Focus()
        End Select
    End Sub
End Class
