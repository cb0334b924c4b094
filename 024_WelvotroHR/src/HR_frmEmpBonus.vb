' A form for viewing and editing one employee's bonus records. The grid, the action bar and the
' detail editors all bind to the same List.ListBind, so moving the position in one moves the
' others. On load, the form sets up the grid layout and the allowance combo, loads and binds the
' data, and then restores the caller's Position. Action-bar clicks switch iStatus between show,
' add, edit and empty. StatusChanged keeps the grid enabled only while CanClose holds. Saving runs
' BefSave and only then ListSave.
Option Compare Text
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class HR_frmEmpBonus
    Public Property List() As New HR_clsEmpBonus
    Public Property Position() As Integer = -1

#Region "Data Load /Bind /Save ..."
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = "HREI"
            .GridView = dgvList
            .Layout()
        End With

        With New HR_cmbAllowance
            .Combo = cmbAllowanceID
            .Where = "WHERE ((IsLocked=0) AND (CalcID='C97'))"
            .DataLoad()
        End With
    End Sub

    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        ' These bindings point at List.ListBind, so they need DataLoad to have run first. They are
        ' added only once, from Me_Load.
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        txtBonusNo.DataBindings.Add(New Binding("Text", List.ListBind, "BonusNo", True))
        cldBonusDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "BonusDate", True))
        nudBonusAmt.DataBindings.Add(New Binding("Value", List.ListBind, "BonusAmt", True))
        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
        cmbAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Editor values are written into the list before validation, so the ListExists check below
        ' tests what the user just typed.
        List.ListWrite()
        List.iSave = iStatus
        If JS_Funs.JS_ErrorValidate(txtRemark1, "") Then Return False
        ' An allowance is required only when the amount is positive. A zero amount may be saved
        ' with no allowance.
        If nudBonusAmt.Value > 0 Then
            If JS_Funs.JS_ErrorValidate(cmbAllowanceID, "") Then Return False
        End If

        ' A duplicate is reported on the date editor, and saving stops before ListSave is reached.
        If List.ListExists Then
            JS_ErrorPro.SetError(cldBonusDate, "Ngày khen thưởng bị trùng (đã nhập).")
            Return False
        End If
        Return True
    End Function
#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        DataLoad()
        DataBind()

        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName

        JS_ActionBar1.ResizeWidth()
        ' The RowID editor stays bound but takes up no width on screen.
        txtRowID.Width = 0

        ' Restores the row the caller asked for, which is -1 unless the caller sets Position.
        List.ListBind.Position = Position

        'Menu thêm
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#Region "Command Bar"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, STATUS_SHOW, STATUS_EMPTY)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()

        iStatus = STATUS_ADDNEW
        txtRemark1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ' The row removed is the one that was current before the click. AcceptChanges then
            ' drops the deleted row from the table.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, STATUS_SHOW, STATUS_EMPTY)

            ' With three rows, deleting index 2 leaves two rows, so the form moves to the last
            ' row, index 1. Deleting index 0 stays at index 0, which is now the next row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = STATUS_EDIT
        txtRemark1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave() Then iStatus = STATUS_SHOW
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case STATUS_ADDNEW
                ' A count below 2 means the unsaved new row was the only row, so removing it
                ' leaves the list empty.
                If List.ListCount() < 2 Then
                    iStatus = STATUS_EMPTY
                Else
                    iStatus = STATUS_SHOW
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case STATUS_EDIT
                iStatus = STATUS_SHOW
                ' RejectChanges rolls back every pending change in the table, not just the current
                ' row.
                List.ListData.RejectChanges()

        End Select
        ' Returns to the row that was current before the add or edit began.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Tag is read late-bound. "Copy" matches the menu item added in Me_Load.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = STATUS_ADDNEW
                List.ListCopy()
                txtRemark1.Focus()
        End Select
    End Sub
#End Region

End Class
