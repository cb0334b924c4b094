' Provides a maintenance form for one employee's punishment records, shown in a grid with bound
' edit controls. On load it sets up the grid and allowance combo, fills the list and binds the
' controls to the list's binding source. Action bar handlers move iStatus between 0 (no rows), 1
' (browsing), 2 (adding or copying) and 3 (editing). Saving runs BefSave first, which validates
' the fields and checks for duplicates.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL

Public Class HR_frmEmpPunish
    Inherits JS_Form
#Region " Class Level "
    Public Property List() As HR_clsEmpPunish = New HR_clsEmpPunish
    Public Property Position() As Integer = -1
#End Region

#Region " Private Procedures "
    Private Sub IniGrid()
        Dim objGrid As New JS_GridLayout
        With objGrid
            .GridID = "HREP"
            .GridView = dgvList
            .Layout()
        End With
        Dim objAllowance As New HR_cmbAllowance
        With objAllowance
            .Combo = cmbAllowanceID
            ' Only unlocked allowances with this CalcID can be picked.
            .Where = "WHERE ((IsLocked=0) AND (CalcID='C97'))"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' The grid and the action bar share List.ListBind, so moving in either one moves the same
    ''' current row.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Call this only after DataLoad, because each binding needs ListBind to exist. If it runs
    ''' twice, adding a second binding for the same property throws.
    ''' </summary>
    Private Sub DataBind()
        txtPunishNo.DataBindings.Add(New Binding("Text", List.ListBind, "PunishNo", True))
        cldPunishDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "PunishDate", True))
        nudPunishAmt.DataBindings.Add(New Binding("Value", List.ListBind, "PunishAmt", True))
        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
        cmbAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Copies the control values into the list before validating, so ListExists checks what the
        ' user typed.
        List.ListWrite()

        List.iSave = iStatus
        If JS_Funs.JS_ErrorValidate(txtRemark1, "") Then Return False
        ' The allowance is required only when the amount is above zero. With an amount of 0 it may
        ' stay empty.
        If nudPunishAmt.Value > 0 Then If JS_Funs.JS_ErrorValidate(cmbAllowanceID, "") Then Return False
        If List.ListExists Then
            JS_ErrorPro.SetError(cldPunishDate, "Ngày kỷ luật bị trùng (đã nhập).")
            Return False
        End If
        Return True
    End Function
#End Region
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        DataLoad()
        DataBind()

        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

        JS_ActionBar1.ResizeWidth()
        ' Restores the row the caller asked for. The default of -1 leaves the current position
        ' alone.
        List.ListBind.Position = Position
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' A refilled source puts the form back into browsing, or into empty status if no rows were
        ' counted.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtRemark1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel = True Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' Keeps the position in range. For example, deleting index 2 of 3 rows leaves a count
            ' of 2, so 2 >= 2 moves to the last row, index 1.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtRemark1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' A ListCount under 2 means the row being discarded was the only one, so the
                ' status drops to 0.
                If List.ListCount < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                ' AcceptChanges after RemoveAt keeps the discarded new row from lingering as a
                ' pending change.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Rejects every pending change in ListData, which restores the edited row.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid stays disabled while CanClose is false, so the user can't move to another row
        ' during an add or edit.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                txtRemark1.Focus()
        End Select
    End Sub

End Class
