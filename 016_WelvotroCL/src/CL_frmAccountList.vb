' Maintains a chart of accounts in one form: a grid and a set of bound editors both show the
' current row of List.ListBind, so moving in the grid changes what the editors show. Load sets up
' the grid layout, fills the lookup combos and wires the bindings. The action bar's add, copy,
' edit, undo, save and delete handlers move the form through iStatus: 2 for adding or copying, 3
' for editing, 1 after a save, and 0 or 1 by row count otherwise. StatusChanged then enables or
' locks the controls for each state. When shown modally, the form returns the chosen AccountID
' through MenuAllow.EntryID.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Public Class CL_frmAccountList
    Inherits Libs.JS_Form
    Private Property List As New CL_clsAccountList

    Private Sub GridList()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        ' Typing in the AccountID auto-filter cell matches codes that contain the text anywhere,
        ' not only at the start.
        dgvList.Columns.Item("AccountID").OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    Private Sub DataFind(_Where As String)

        List.ListLoad(_Where)
        ' The grid and the action bar share the same ListBind that DataBind attaches the editors
        ' to, so navigation stays in step across all three.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        dgvList.BestFitColumns()

    End Sub
    Private Sub DataBind()

        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        ' Each binding is made once, at load, against List.ListBind. The True argument turns on
        ' formatting, so null fields show as empty text instead of raising errors.
        txtAccountID.DataBindings.Add(New Binding("Text", List.ListBind, "AccountID", True))
        txtAccountName1.DataBindings.Add(New Binding("Text", List.ListBind, "AccountName1", True))
        txtAccountName2.DataBindings.Add(New Binding("Text", List.ListBind, "AccountName2", True))
        cmbiAccount.DataBindings.Add(New Binding("Text", List.ListBind, "iAccount", True))
        cmbParentID.DataBindings.Add(New Binding("Text", List.ListBind, "ParentID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        cmbBankAcnoID.DataBindings.Add(New Binding("Text", List.ListBind, "BankAcnoID", True))

        chkIsParent.DataBindings.Add(New Binding("Checked", List.ListBind, "IsParent", True))
        chkIsProj.DataBindings.Add(New Binding("Checked", List.ListBind, "IsProj", True))
        chkIsJob.DataBindings.Add(New Binding("Checked", List.ListBind, "IsJob", True))
        chkIsCost.DataBindings.Add(New Binding("Checked", List.ListBind, "IsCost", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite runs before the checks, and iSave takes the current mode. The code paths after
        ' a failed check leave both of these already applied.
        List.ListWrite()
        List.iSave = iStatus

        ' Or rather than OrElse makes all three checks run, so every empty required field shows
        ' its error at the same time.
        If (JS_ErrorValidate(txtAccountID) Or JS_ErrorValidate(txtAccountName1) Or JS_ErrorValidate(cmbiAccount)) Then Return False

        ' Codes longer than three characters need a parent; for example "1121" (length 4) must
        ' name a ParentID, while "112" does not.
        If txtAccountID.Text.ToString.Length > 3 Then
            If JS_ErrorValidate(cmbParentID) Then Return False
        End If

        ' Equals is an ordinal comparison and ignores Option Compare Text, so only the exact text
        ' "1" takes this branch.
        If cmbiAccount.Text.Equals("1") Then
            If (JS_ErrorValidate(cmbOrglID) Or JS_ErrorValidate(cmbBranchID)) Then Return False

            ' Only non-parent accounts under 112 need a bank account; for example "11211" with
            ' IsParent unchecked must have BankAcnoID filled.
            If txtAccountID.Text.ToString.Length >= 3 AndAlso Not chkIsParent.Checked = True Then
                If txtAccountID.Text.ToString.Substring(0, 3).Equals("112") Then
                    If JS_ErrorValidate(cmbBankAcnoID) = True Then Return False
                End If
            End If
        End If

        ' The duplicate check runs last, so it is reached only once every field check has passed.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtAccountID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtAccountID, "Mã tài khoản bị trùng.")
            Return False
        End If


        Return True
    End Function
    Private Sub LoadParent()
        With New CL_cmbAccountList
            .Combo = cmbParentID
            .Where = "WHERE (IsParent = 1)"
            .DataLoad()
        End With
    End Sub
    Private Sub LoadCombo()
        LoadParent()

        Dim BranchList As New AD_cmbBranchList
        Dim BankAcno As CL_cmbBankAcno
        Dim ForgList As CL_cmbForgList
        Dim SystemList As CL.AP_cmbSystemList

        With BranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        BankAcno = New CL_cmbBankAcno
        With BankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ForgList = New CL_cmbForgList
        With ForgList
            .Combo = cmbOrglID
            .Where = ""
            .DataLoad()
        End With

        SystemList = New CL.AP_cmbSystemList
        With SystemList
            .Combo = cmbiAccount
            .FilterID = "iAccount"
            .DataLoad()
            ' Outside JS_IsWelvotro, the row at index 2 is taken out of the account-type list
            ' after it loads.
            If Not JS_IsWelvotro Then .RowRemove(2)
        End With
    End Sub
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        LoadCombo()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub cmbParentID_TextChanged(sender As Object, e As EventArgs) Handles cmbParentID.TextChanged
        txtParentID.Text = cmbParentID.GetColumnValue("AccountName1")
    End Sub

    Private Sub cmbiAccount_TextChanged(sender As Object, e As EventArgs) Handles cmbiAccount.TextChanged
        txtiAccountText.Text = cmbiAccount.GetColumnValue("CodeName")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Reloading data sets iStatus to 1 when rows exist and 0 when the list is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Me.Modal = True Then
            ' txtAccountID is bound to the current row, so its text is the account under the
            ' cursor.
            MenuAllow.EntryID = txtAccountID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Clicks > 1 means only a double-click picks the account.
        If e.Clicks > 1 AndAlso Me.Modal = True Then
            MenuAllow.EntryID = txtAccountID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub dgvList_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles dgvList.RowStyle
        ' Negative row handles are special rows, such as group rows, so they have no IsParent cell
        ' to read.
        If e.RowHandle >= 0 Then
            If dgvList.GetRowCellValue(e.RowHandle, "IsParent") Then
                e.Appearance.BackColor = Color.Gray
                e.Appearance.BackColor2 = Color.LightCyan
            End If
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()

                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select

    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtAccountID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtAccountID.Text
            .MaxLen = txtAccountID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then txtAccountID.Text = .ID2
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        List.ListAdd()
        txtAccountID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ' PositionOld is where the cursor was before the delete. AcceptChanges commits the
            ' removal in the underlying data, so it is not left as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor stays at the same index when possible. Example: deleting index 4 of 5
            ' rows leaves 4 rows, 4 is not < 4, so the cursor moves to the last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtAccountName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return

        With List
            If .ListSave Then
                iStatus = 1
                ' The parent combo is reloaded so that a newly saved parent account can be chosen
                ' at once.
                LoadParent()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2%
                ' Undoing an add drops the unsaved new row at the current position. iStatus then
                ' falls back by row count: 0 when empty, otherwise 1.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListEdit()
        End Select

        ' After an undo, the cursor goes back to the row that was current before the add or edit
        ' began.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar follow CanClose, so the user cannot leave the row while an add or
        ' edit is pending.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus = 1
        JS_FindBar1.Enabled = CanClose

        ' Renumbering is offered only while browsing, and then only to users whose menu rights
        ' allow editing.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)

        If iStatus = 3 Then
            ' In edit mode the account ID is fixed, and the type can change only when
            ' JS_IsWelvotro is set.
            txtAccountID.Enabled = False
            cmbiAccount.Enabled = JS_IsWelvotro
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    Private Sub Copy()
        ' Copy honours the same permission as Add. It shares add mode (2), so Save, Undo and
        ' StatusChanged treat a copied row like a new one.
        If JS_ActionBar1.AddEnable = False Then Return

        iStatus = 2
        List.ListCopy()
        txtAccountID.Focus()
    End Sub
End Class
