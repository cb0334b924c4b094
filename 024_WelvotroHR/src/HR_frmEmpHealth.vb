' Maintains the health-insurance card records of one employee: a grid lists the cards and the
' bound controls below it show and edit the current row. On load, Me_Load sets up the grid and
' hospital list, loads the records into List and binds the controls, in that order. Grid, action
' bar and controls share List.ListBind, so moving its position changes the row everywhere. iStatus
' tracks the form's mode: 0 with no rows, 1 when browsing, 2 while adding or copying, 3 while
' editing. Save and Undo branch on that mode. Option Compare Text makes string comparisons in this
' file case-insensitive.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports Welvotro.CL
Public Class HR_frmEmpHealth
    Inherits JS_Form
    Public Property List As New HR_clsEmpHealth
    Public Property Position As Integer = -1
#Region "Sub&Function"
    Private Sub IniGrid()
        Dim gridLayout As New JS_GridLayout
        With gridLayout
            .GridID = "HREH"
            .GridView = dgvList
            .Layout()
        End With
        Dim cls_Hospital As New CL_cmbHospital
        With cls_Hospital
            .Combo = cmbHospitalID
            ' Only unlocked hospitals are offered, so a saved row whose hospital is now locked has
            ' no match in the dropdown.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Bindings can be added only once per property, so this must run a single time, after DataLoad
    ''' has filled List.ListBind.
    ''' </summary>
    Private Sub DataBind()
        Me.cmbHospitalID.DataBindings.Add(New Binding("Text", List.ListBind, "HospitalID", True))
        Me.txtHealthNo.DataBindings.Add(New Binding("Text", List.ListBind, "HealthNo", True))
        Me.cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        Me.cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        Me.txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        Me.txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

    ''' <summary>
    ''' Checks run cheapest first, so ListExists only runs once the fields and dates are valid.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = Me.iStatus
        ' Or, unlike OrElse, evaluates both calls, so both controls are checked even when the
        ' first one fails.
        If JS_ErrorValidate(Me.cmbHospitalID, "") Or JS_ErrorValidate(Me.txtHealthNo, "") Then Return False
        ' Date2 must be at least one day after Date1: with both on the same day DateDiff returns 0
        ' and the save is refused.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) <= 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày < Đến ngày.")
            JS_ErrorPro.SetError(cldDate2, "Từ ngày < Đến ngày.")
            Return False
        End If
        If List.ListExists() Then
            JS_ErrorPro.SetError(cldDate1, "Thẻ bảo hiểm này đã nhập.")
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

        JS_ActionBar1.ResizeWidth()
        ' The row chosen by the caller is set last, once the bindings exist; the default of -1
        ' leaves the binding source's own position.
        List.ListBind.Position = Position
    End Sub
#End Region
#Region "Datas"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub cmbHospitalID_TextChanged(sender As Object, e As EventArgs) Handles cmbHospitalID.TextChanged
        txtHospitalName.Text = cmbHospitalID.GetColumnValue("HospitalName")
    End Sub
#End Region
#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        cmbHospitalID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' This keeps the cursor near the deleted row, for example with 3 rows, deleting index
            ' 2 leaves 2 rows, 2 < 2 fails, and MoveLast selects index 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        cmbHospitalID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' In add mode the row at the current position is the new unsaved one, so only that
                ' row is dropped.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount >= 1, 1, 0)

            Case 3
                iStatus = 1
                ' RejectChanges reverts every uncommitted change in the table.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is locked whenever the form reports it cannot close, so the current row cannot
        ' change in the middle of an add or edit.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim objThis As Object = Sender.Tag
        Select Case objThis
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                cmbHospitalID.Focus()
        End Select
    End Sub
#End Region
End Class
