' Edits the address records of one employee. List loads the rows, and the grid, the action bar and
' the detail controls are all bound to List.ListBind. The load sequence runs IniGrid, then
' DataLoad, then DataBind, and only then restores Position. The action bar events switch iStatus
' between 2 after an add or copy, 3 after an edit, and otherwise 1 or 0 depending on whether any
' rows remain. Save runs only after BefSave passes, then reloads the rows and returns to the saved
' row.
Option Compare Text

Public Class HR_frmEmpAddr

    ''' <summary>
    ''' The controls bind to this object's ListBind, so replacing List after DataBind leaves those
    ''' bindings on the old source.
    ''' </summary>
    Dim _List As New HR_clsEmpAddr
    Public Property List() As HR_clsEmpAddr
        Get
            Return _List
        End Get
        Set(ByVal Value As HR_clsEmpAddr)
            _List = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the row index that Load applies, and the row that ClickSave restores after a reload.
    ''' </summary>
    Dim _Position As Integer = -1
    Public Property Position() As Integer
        Get
            Return _Position
        End Get
        Set(ByVal Value As Integer)
            _Position = Value
        End Set
    End Property

    Private Sub IniGrid()
        With New Libs.JS_GridLayout
            .GridID = "HRER"
            .GridView = Me.dgvList
            .Layout()
        End With

        ' The where clause limits the allowance choices to unlocked rows with that CalcID.
        With New HR_cmbAllowance
            .Combo = Me.cmbAllowanceID
            .Where = "WHERE ((IsLocked=0) AND (CalcID='C97'))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Both the grid and the action bar get the same ListBind, so they share one current row.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()

        Me.dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Must run only once, because adding a second binding to the same control property throws.
    ''' </summary>
    Private Sub DataBind()
        Me.txtAddr.DataBindings.Add(New Binding("Text", List.ListBind, "Addr", True))
        Me.txtTel.DataBindings.Add(New Binding("Text", List.ListBind, "Tel", True))
        Me.txtContact.DataBindings.Add(New Binding("Text", List.ListBind, "Contact", True))
        Me.cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        Me.cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        Me.nudRentAmt.DataBindings.Add(New Binding("Value", List.ListBind, "RentAmt", True))
        Me.txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        Me.txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
        Me.chkIsRent.DataBindings.Add(New Binding("Checked", List.ListBind, "IsRent", True))
        Me.cmbAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))
    End Sub
    ''' <summary>
    ''' ListWrite and the iSave assignment run even when a check below then fails. The first failing
    ''' check sets its error and cancels the save.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If Libs.JS_Funs.JS_ErrorValidate(Me.txtAddr, "") Then Return False

        ' The allowance is required only for a positive rent, so a rent of 0 skips this check.
        If (Me.nudRentAmt.Value > 0) Then
            If Libs.JS_Funs.JS_ErrorValidate(Me.cmbAllowanceID, "") Then Return False
        End If

        ' When DataExists reports a match, the error is shown on the first date.
        If List.DataExists() Then
            Libs.JS_Common.JS_ErrorPro.SetError(Me.cldDate1, "Ngày bị trùng (đã nhập).")
            Return False
        End If

        Return True
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call IniGrid()
        Call DataLoad()
        Call DataBind()

        Me.txtEmpID.Text = List.EmpID
        Me.txtEmpName.Text = List.EmpName

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()

        List.ListBind.Position = Position
    End Sub


#Region "GRID"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows exist and 0 when the list is empty.
        iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))
    End Sub
#End Region

#Region "ACTION"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        Me.txtAddr.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' AcceptChanges drops the deleted row from pending changes. For example, with 3 rows
            ' and index 2 deleted, the count becomes 2 and 2 < 2 fails, so the position moves to
            ' the last row, index 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))

            If (JS_ActionBar1.PositionOld < List.ListBind.Count) Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        Me.txtAddr.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave

        If Not BefSave() Then Exit Sub
        ' Captured before EndEdit and DataLoad, because the reload rebinds the source and loses
        ' the current row.
        Position = List.ListBind.Position
        With List
            .ListBind.EndEdit()
            If .ListSave Then
                DataLoad()
                List.ListBind.Position = Position
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the unsaved new row, so a count below 2 means no saved
                ' rows remain.
                If List.ListCount < 2 Then iStatus = 0 Else iStatus = 1
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges reverts every unsaved edit in the table, not just the current row.
                List.ListData.RejectChanges()
        End Select

        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid stays disabled while CanClose is false, so the user cannot move to another row
        ' mid-edit.
        Me.dgcList.Enabled = CanClose
    End Sub
#End Region

#Region "CONTROL"
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Option Compare Text makes this Tag match case-insensitive.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                Me.txtAddr.Focus()
        End Select
    End Sub
#End Region
End Class
