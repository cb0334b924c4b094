' A Windows Forms editor for the job history rows of the record named by List.EmpID and
' List.EmpName, covering branch, department, job title, level, decision number, remarks and date.
' The HR_clsEmpJob object keeps the rows, and its ListBind binding source feeds the grid, the
' action bar and every edit control, so moving in one moves them all. On load, the lookups and
' grid layout are set up first, then the data is loaded and bound, and only then is the caller's
' Position applied. The action bar handlers move iStatus between the add, edit, read and search
' states, and saving goes through BefSave before ListSave.
Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Config
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.CL

Public Class HR_frmEmpJob
    ''' <summary>
    ''' Callers can fill this before the form loads, because Me_Load reads EmpID and EmpName from it
    ''' and binds every control to its ListBind.
    ''' </summary>
    Property List As New HR_clsEmpJob
    ''' <summary>
    ''' This row index is given to ListBind at the end of Me_Load; the default -1 is passed on as it
    ''' is.
    ''' </summary>
    Property Position As Integer = -1

    Private Sub IniGrid()
        'Bố cục
        With New JS_GridLayout
            .GridID = "HREJ"
            .GridView = dgvList
            .Layout()
        End With
        'Search
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = False
            .iMRP = 2
            'Where
            .Where = " WHERE (IsLocked=0)"
            'Data
            .DataLoad()
        End With
        'Search
        With New CL_slkDepartList
            .IsAllow = True
            .Search = slkDepartID
            ' DataTable.Copy gives the lookup its own table, so it does not share rows with
            ' JS_dtDepart.
            .DataSet(JS_dtDepart.Copy())
        End With
        'Search
        With New CL_slkJobTitle
            .Search = slkJobTitleID
            'Where
            .Where = " WHERE (IsLocked=0)"
            'Data
            .DataLoad()
        End With
    End Sub

    Private Sub DataLoad()
        List.ListLoad()
        ' The grid and the action bar share one binding source, which keeps the current row in
        ' step with the bound edit controls.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        ' WinForms lets a control property be bound only once, so DataBind must run a single time
        ' for each form instance.
        txtRowID.DataBindings.Add("Text", List.ListBind, "RowID", True)

        cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)
        slkDepartID.DataBindings.Add("Text", List.ListBind, "DepartID", True)
        slkJobTitleID.DataBindings.Add("Text", List.ListBind, "JobTitleID", True)
        txtJobLevel.DataBindings.Add("Text", List.ListBind, "JobLevel", True)
        txtDecisionNo.DataBindings.Add("Text", List.ListBind, "DecisionNo", True)
        txtRemark1.DataBindings.Add("Text", List.ListBind, "Remark1", True)
        txtRemark2.DataBindings.Add("Text", List.ListBind, "Remark2", True)

        ' The date control binds through its DateTime property rather than Text.
        cldDate1.DataBindings.Add("DateTime", List.ListBind, "Date1", True)
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' List.iSave receives the current form status before any check runs.
        List.iSave = iStatus
        ' Or does not short-circuit, so all three checks run even after one fails, and any True
        ' result blocks the save.
        If JS_ErrorValidate(slkJobTitleID, "") _
        Or JS_ErrorValidate(slkDepartID, "") _
        Or JS_ErrorValidate(cmbBranchID, "") _
        Then Return False

        ' A clash is reported on the date control, so a duplicate here means the same date was
        ' found.
        If List.ListExists() Then
            JS_ErrorPro.SetError(cldDate1, "Ngày bị trùng.")
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        ' The RowID box stays on the form for its binding but takes no visible width.
        txtRowID.Width = 0
        ' This is set after binding so the edit controls show the chosen row at once.
        List.ListBind.Position = Position
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty list puts the form in the search state, and any rows put it in the read state.
        iStatus = IIf(List.ListCount() > 0, ItemRead, ItemSearch)
    End Sub

    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        ' Choosing a department also fills the branch from that department's lookup row.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID")
        txtDepartName.Text = slkDepartID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub slkJobTitleID_TextChanged(sender As Object, e As EventArgs) Handles slkJobTitleID.TextChanged
        txtJobTitleName.Text = slkJobTitleID.GetColumnValue("JobTitleName1")
    End Sub

    '#####################################
    '# Thêm mới bản ghi
    '# Tham số:
    '#   + Sender: Control thực hiện
    '#   + e:
    '#####################################
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = ItemAdd
        slkJobTitleID.Focus()
    End Sub
    '#####################################
    '# Xóa bản ghi
    '# Tham số:
    '#   + Sender: Control thực hiện
    '#   + e:
    '#####################################
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' The removed row is the one at PositionOld, and AcceptChanges then commits the
            ' removal in the local table so it is not left pending.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, ItemRead, ItemSearch)
            ' If the deleted row was the last one, PositionOld is now past the end, so the
            ' selection moves to the new last row.
            If (JS_ActionBar1.PositionOld < List.ListBind.Count) Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    '#####################################
    '# Sửa bản ghi
    '# Tham số:
    '#   + Sender: Control thực hiện
    '#   + e:
    '#####################################
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = ItemEdit
        slkJobTitleID.Focus()
    End Sub
    '#####################################
    '# Lưu xuống csdl
    '#   + Sender: Control thực hiện
    '#   + e:
    '#####################################
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then iStatus = ItemRead
        End With
    End Sub
    '#####################################
    '# Hủy bỏ
    '# Tham số:
    '#   + Sender: Control thực hiện
    '#   + e:
    '#####################################
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case ItemAdd
                ' The count still includes the new row, so a count below 2 means nothing will
                ' remain after it is removed.
                If List.ListCount() < 2 Then iStatus = ItemSearch Else iStatus = ItemRead
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case ItemEdit
                iStatus = ItemRead
                ' RejectChanges restores every edited row in ListData to its original values.
                List.ListData.RejectChanges()
        End Select
        ' This returns the selection to the row that was current before the add or the edit began.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is usable only while CanClose is true.
        dgcList.Enabled = CanClose
    End Sub
    '#####################################
    '# Menu ActionBar
    '#####################################
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' The "Copy" tag matches the menu item added in Me_Load, and here the status becomes
        ' ItemAdd before ListCopy runs.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = ItemAdd
                List.ListCopy()
                slkJobTitleID.Focus()
        End Select
    End Sub
End Class
