' Runs a form that lists one employee's mode records and edits them one at a time. On load it sets
' up the grid and lookup controls, loads the list, binds each edit control to the list's binding
' source, and shows the employee's ID and name. The action bar's add, copy, edit, save, undo and
' delete handlers act on that shared binding source. They also keep iStatus in step: 0 for an
' empty list, 1 for browsing, 2 after add or copy, and 3 after edit. Save runs only after BefSave
' passes.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Timer
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_SharedFuncs
Imports Welvotro.Libs.JS_Consts
Imports Welvotro.CL.SysProgram
Public Class HR_frmEmpMode
    Inherits JS_Form

    Public Property List As New HR_clsEmpMode
    Public Property Position As Integer = -1

    ''' <summary>
    ''' The grid layout, both combos and the shift search each load their items from their own
    ''' filter, so this must run before DataBind sets values into them.
    ''' </summary>
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = "HREM"
            .GridView = dgvList
            .Layout()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbKindID
            .FilterID = "HREM"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbTimeID
            .FilterID = "TimeID"
            .DataLoad()
        End With
        With New CL.HT_slkShiftList
            .Search = slkShiftID
            ' Shift choices are limited to unlocked rows whose iShift is at most 5.
            .Where = " WHERE ((IsLocked=0) AND (iShift<=5))"
            .DataLoad()
        End With
    End Sub

    Private Sub DataLoad()
        List.ListLoad()
        ' The grid and the action bar share one binding source, so moving in either one moves the
        ' other.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        txtRowID.DataBindings.Add("Text", List.ListBind, "RowID", True)
        cmbKindID.DataBindings.Add("Text", List.ListBind, "KindID", True)
        txtKindName.DataBindings.Add("Text", List.ListBind, "KindName", True)
        cldDate1.DataBindings.Add("DateTime", List.ListBind, "Date1", True)
        cldDate2.DataBindings.Add("DateTime", List.ListBind, "Date2", True)
        slkShiftID.DataBindings.Add("Text", List.ListBind, "ShiftID", True)
        cmbTimeID.DataBindings.Add("Text", List.ListBind, "TimeID", True)
        nudBonusHour.DataBindings.Add("Value", List.ListBind, "BonusHour", True)
        txtRemark.DataBindings.Add("Text", List.ListBind, "Remark", True)
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' The current status is handed to the list before validation, even when validation then
        ' fails.
        List.iSave = iStatus
        If JS_ErrorValidate(cmbKindID, "") Then Return False
        ' The check counts whole days from Date1 to Date2. Date1 = 10th and Date2 = 9th gives -1
        ' and is rejected, while equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            JS_ErrorPro.SetError(cldDate2, "Từ ngày <= Đến ngày.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        ' A width of 0 hides the row ID but keeps its binding live.
        txtRowID.Width = 0
        List.ListBind.Position = Position
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A non-empty list starts in browse mode (1), an empty one in mode 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub cmbKindID_TextChanged(sender As Object, e As EventArgs) Handles cmbKindID.TextChanged
        txtKindName.Text = cmbKindID.GetColumnValue("CodeName1")
    End Sub
#Region "JS_ActionBar1"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtKindName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel() Then
            Return
        End If
        ' PositionOld is the row that was current before the delete. AcceptChanges drops the
        ' removed row rather than leaving it as a pending delete.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' This keeps the cursor near the deleted row. With 3 rows, deleting index 2 leaves a count
        ' of 2, so 2 < 2 fails and MoveLast selects index 1.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtKindName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If Not .ListSave() Then Return
            iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' In add mode the current row is the unsaved new one, so it is removed outright.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                ' In edit mode, RejectChanges restores the whole table to its last accepted
                ' values.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is enabled according to the form's CanClose value each time the action bar
        ' changes status.
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            ' This tag matches the "Copy" menu item added in Me_Load.
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                txtKindName.Focus()
        End Select
    End Sub
#End Region
End Class
