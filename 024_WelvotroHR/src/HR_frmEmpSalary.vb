' Edits the salary settings of one employee: a grid, an action bar and a set of editors all bind
' to the single List.ListBind source, so moving in any of them moves the others. Me_Load fills the
' lookup combos, loads and binds the rows, then moves to the preset Position. Action bar events
' drive iStatus: add and copy set 2, edit sets 3, and a successful save or an undo returns it to
' 1, or to 0 when no rows remain. Saving first runs BefSave, which writes the editors into List
' and validates them. The HRA button opens a dialog on the same List.
Option Compare Text

Imports Welvotro.Libs

Public Class HR_frmEmpSalary
    Property List As New HR_clsEmpSalary
    ''' <summary>
    ''' Set by the caller before the form loads; Me_Load applies it only after the bindings exist,
    ''' and it defaults to -1.
    ''' </summary>
    Property Position As Integer = -1

    ''' <summary>
    ''' Called first in Me_Load, so the lookup combos are filled before their Text bindings are
    ''' added in DataBind.
    ''' </summary>
    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "HRES"
            .GridView = dgvList
            .Layout()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbSalaryID
            .FilterID = "SalaryID"
            .DataLoad()
        End With

        With New CL.HI_cmbPITTable
            .Combo = cmbPITID
            .Where = ""
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar get the same ListBind, so the action bar's Position and
    ''' PositionOld follow the grid's current row.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Called once from Me_Load; WinForms throws if a control property is bound a second time.
    ''' </summary>
    Private Sub DataBind()
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        cmbSalaryID.DataBindings.Add(New Binding("Text", List.ListBind, "SalaryID", True))
        cmbPITID.DataBindings.Add(New Binding("Text", List.ListBind, "PITID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        nudiDueDay.DataBindings.Add(New Binding("Value", List.ListBind, "iDueDay", True))
        nudiDayStd.DataBindings.Add(New Binding("Value", List.ListBind, "iDayStd", True))
        nudiHourStd.DataBindings.Add(New Binding("Value", List.ListBind, "iHourStd", True))
        nudiDayOff.DataBindings.Add(New Binding("Value", List.ListBind, "iDayOff", True))
        nudSalaryInsur.DataBindings.Add(New Binding("Value", List.ListBind, "SalaryInsur", True))
        nudSalaryBasic.DataBindings.Add(New Binding("Value", List.ListBind, "SalaryBasic", True))
        nudSalaryBonus.DataBindings.Add(New Binding("Value", List.ListBind, "SalaryBonus", True))
        nudAdvanceAmt.DataBindings.Add(New Binding("Value", List.ListBind, "AdvanceAmt", True))
        nudAdvanceBonus.DataBindings.Add(New Binding("Value", List.ListBind, "AdvanceBonus", True))
        nudSkillRate.DataBindings.Add(New Binding("Value", List.ListBind, "SkillRate", True))
        nudAbcRate.DataBindings.Add(New Binding("Value", List.ListBind, "AbcRate", True))
        chkIsSI.DataBindings.Add(New Binding("Checked", List.ListBind, "IsSI", True))
        chkIsHI.DataBindings.Add(New Binding("Checked", List.ListBind, "IsHI", True))
        chkIsJL.DataBindings.Add(New Binding("Checked", List.ListBind, "IsJL", True))
        chkIsUF.DataBindings.Add(New Binding("Checked", List.ListBind, "IsUF", True))
        chkIsTrial.DataBindings.Add(New Binding("Checked", List.ListBind, "IsTrial", True))
        chkIsPIT.DataBindings.Add(New Binding("Checked", List.ListBind, "IsPIT", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
    End Sub

    ''' <summary>
    ''' Returns False at the first failing check and leaves the error markers set; ListWrite and
    ''' iSave run before any check, so List holds the edited values even when validation fails.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus

        Dim oDa As Object
        Dim bDa As Boolean
        Dim b1 As Boolean = False
        ' Both combos are validated before returning, because b1 is ORed, so each invalid combo
        ' gets its own marker.
        oDa = cmbSalaryID : bDa = JS_Funs.JS_ErrorValidate(oDa, "") : cmbSalaryID = oDa : b1 = b1 Or bDa
        oDa = cmbPITID : bDa = JS_Funs.JS_ErrorValidate(oDa, "") : cmbPITID = oDa : b1 = b1 Or bDa

        If If(b1, True, False) Then Return False

        ' For example, DayStd 26 with DayOff 0 passes, while both set to 0 is rejected.
        If nudiDayOff.Value = 0 AndAlso nudiDayStd.Value = 0 Then
            JS_Common.JS_ErrorPro.SetError(nudiDayOff, "Anh/Chị phải nhập ngày công chuẩn hoặc thiết lập ngày nghỉ.")
            JS_Common.JS_ErrorPro.SetError(nudiDayStd, "Anh/Chị phải nhập ngày công chuẩn hoặc thiết lập ngày nghỉ.")
            Return False
        End If
        ' For example, bonus 5,000,000 with advance 6,000,000 is rejected; equal amounts pass.
        If nudSalaryBonus.Value < nudAdvanceBonus.Value Then
            JS_Common.JS_ErrorPro.SetError(nudSalaryBonus, "Lương BSC không thể nhỏ hơn Tạm ứng lương BSC.")
            JS_Common.JS_ErrorPro.SetError(nudAdvanceBonus, "Lương BSC không thể nhỏ hơn Tạm ứng lương BSC.")
            Return False
        End If

        ' The duplicate check runs only after the field checks pass.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetError(cmbSalaryID, "Thiết lập lương bị trùng.")
            Return False
        End If

        Return True
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()

        ' Zero width hides the row id while keeping its binding.
        txtRowID.Width = 0
        List.ListBind.Position = Position
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when rows exist, otherwise 0, so the form starts in browse or empty state.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub cmbSalaryID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSalaryID.TextChanged
        txtSalaryName.Text = cmbSalaryID.GetColumnValue("CodeName")
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        cmbSalaryID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' After removal the same index shows the next row, or the last row if the deleted one was
        ' last: with 3 rows, deleting index 2 leaves 2 rows, 2 < 2 fails, so MoveLast selects
        ' index 1.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Commits the removal so a later RejectChanges from an edit undo cannot bring the
            ' deleted row back.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        cmbSalaryID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' If ListSave fails, iStatus keeps its add or edit value and the user can retry.
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Add 
                ' The count still includes the new row: one existing row plus the new one gives 2,
                ' so the status goes to 1; only the new row gives 0.
                If List.ListCount >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3 'Edit
                iStatus = 1
                ' Rejects every pending change in ListData, not just the current row's.
                List.ListData.RejectChanges()
            Case Else
        End Select
        ' Returns to the row that was current before the add or edit began.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The HRA dialog is reachable only in status 1, never while an add or edit is pending.
        btnHRA.Enabled = iStatus = 1
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Only the Copy item added in Me_Load is handled; it works like add but lets ListCopy
        ' prefill the row.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                cmbSalaryID.Focus()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The dialog gets this form's List instance and its current position, so it works on the row
    ''' selected here.
    ''' </summary>
    Private Sub btnHRA_Click(sender As Object, e As EventArgs) Handles btnHRA.Click
        With New HR_frmEmpSalaryA
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRESA"
            .Salary = List
            .RowPosition = List.ListPosition
            .ShowDialog()
        End With
    End Sub
End Class
