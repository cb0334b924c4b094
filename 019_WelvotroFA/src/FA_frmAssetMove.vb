' Lets the user record, list and edit move records for one fixed asset, identified by CardID, on a
' grid with bound detail fields. Form load loads the lookup combos, fills the shared List object
' through DataFind and then binds the editors to List.ListBind. The action bar handlers set
' iStatus to 2 for add or copy and 3 for edit, and to 1 or 0 from the row count after loading or
' deleting. Saving runs BefSave and, when ListSave succeeds, reloads through DataFind.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.EV
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Public Class FA_frmAssetMove
    Inherits JS_Form
    ''' <summary>
    ''' Shared data source for every method here, and reused across reloads rather than recreated.
    ''' </summary>
    Private Property List As New FA_clsAssetMove
#Region "----------[ THUỘC TÍNH ]----------"
    Public Property CardID() As String
    Public Property AssetID() As String
    Public Property AssetName1() As String
#End Region
#Region "-----------------[ CHỨC NĂNG ]-----------------"
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        Dim J As New JS_GridLayout
        With J
            ' The layout is keyed by the current menu's ID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

    End Sub
    Private Sub DataFind()
        ' CardID must be set before ListLoad so that only this asset's records are loaded.
        List.CardID = CardID
        List.ListLoad()
        ' The grid and the action bar share one ListBind, so they move to the same row.
        Me.dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        ' Each binding has formatting enabled (the True argument), so typed values such as dates
        ' and numbers convert to and from text.
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        cldMoveDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "MoveDate1", True))
        txtBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbExpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "ExpAcctID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        cmbCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub
    Private Sub LoadCombo()
        Dim AccountList As New CL.CL_cmbAccountList
        With AccountList
            .Combo = cmbExpAcctID
            ' The expense account list only offers unlocked, non-parent accounts with iAccount 7.
            .Where = " WHERE ((IsLocked=0) AND (iAccount=7) AND (IsParent=0))"
            .DataLoad()
        End With
        Dim DepartList As New CL.AD_cmbDepartList
        With DepartList
            .Combo = cmbDepartID
            ' IsAllow is set to False before loading the department list.
            .IsAllow = False
            .DataLoad()
        End With

        Dim ProjectList As New CL.CL_cmbProjectList
        With ProjectList
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim JobList As New CL.CL_cmbJobList
        With JobList
            .Combo = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim CostList As New CL.CL_cmbCostList
        With CostList
            .Combo = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.CardID = CardID
        List.iSave = iStatus
        ' ListWrite runs before any validation, with CardID and the current iStatus already passed
        ' on.
        List.ListWrite()

        ' Or evaluates all three validations, so every failing control gets its error mark at once
        ' rather than only the first.
        If JS_ErrorValidate(cmbDepartID) Or JS_ErrorValidate(cmbExpAcctID) Or JS_ErrorValidate(txtRemark1) Then Return False
        ' The selected expense account's IsProj, IsJob and IsCost columns decide whether project,
        ' job and cost become required.
        If cmbExpAcctID.GetColumnValue("IsProj") Then
            If JS_ErrorValidate(cmbProjID) Then Return False
        End If
        If cmbExpAcctID.GetColumnValue("IsJob") Then
            If JS_ErrorValidate(cmbJobID) Then Return False
        End If
        If cmbExpAcctID.GetColumnValue("IsCost") Then
            If JS_ErrorValidate(cmbCostID) Then Return False
        End If
        ' The duplicate check is reported on the date picker, with the entered date shown in the
        ' message.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(cldMoveDate1, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(cldMoveDate1, "Tài sản này đã có phiếu di chuyển ngày " & cldMoveDate1.EditValue & " rồi.")
            Return False
        End If
        Return True
    End Function
#End Region
#Region "-----------------[ Form And Control ]-----------------"
    '----------[ Form Load ]----------
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAssetID.Text = AssetID
        txtAssetName1.Text = AssetName1
        ' Combos load before DataBind so the bound values can match combo items. DataFind runs
        ' before DataBind so the bindings attach to the populated ListBind.
        GridView()
        LoadCombo()
        DataFind()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)


        ' The row ID stays bound but is hidden by giving it zero width.
        txtRowID.Width = 0
    End Sub
    '----------[ Grid View ]----------
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when rows exist and 0 when the list is empty.
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
        ' The branch follows the department: the selected department's BranchID column is written
        ' into the bound branch field.
        txtBranchID.Text = cmbDepartID.GetColumnValue("BranchID")
    End Sub
    '----------[ Action Bar ]----------
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        Me.iStatus = 2
        cldMoveDate1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar's Tag marks a refused delete with "Deny".
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges commits the removal in ListData so the row is not left as a pending
            ' change.
            List.ListData.AcceptChanges()
            Me.iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Reselects a valid row. For example, with 3 rows and the last (position 2) deleted, 2
            ' >= 2, so MoveLast selects position 1.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = 3
        cldMoveDate1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            .CardID = CardID
            .iSave = iStatus
            ' A reload happens only on a successful save, which also refreshes iStatus through the
            ' DataSourceChanged handler.
            If .ListSave Then DataFind()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is usable only while CanClose is true, which blocks row changes while editing.
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                ' Copy uses the same status as add (2), so saving it creates a new record.
                List.ListCopy()
                cldMoveDate1.Focus()
        End Select
    End Sub
#End Region
End Class
