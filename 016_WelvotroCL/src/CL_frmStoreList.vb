' Lists store records in a grid and edits the current row through bound controls, with an action
' bar driving add, copy, edit, delete, save and undo. Me_Load sets up the grid layout and the
' combos, then the find bar and the bindings; find-bar queries and Excel imports reload List and
' rebind the grid and action bar to List.ListBind. The handlers share iStatus: 2 after add or
' copy, 3 after edit, 1 after a save, and otherwise 1 or 0 depending on whether rows exist.
' StatusChanged turns that value into control states, and BefSave must pass before ListSave runs.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmStoreList
    Inherits Libs.JS_Form
#Region "************ Khai bao bien"
    ''' <summary>
    ''' One list object for the form's lifetime; its ListBind feeds the grid, the action bar and
    ''' every editor binding.
    ''' </summary>
    Private Property List As CL_clsStoreList = New CL_clsStoreList
#End Region
#Region "************ Khai bao ham & thu tuc"
    Private Sub GridList()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' The branch combo and the store-type combo (filter "iStore") are filled here, before DataBind
    ''' attaches their Text bindings.
    ''' </summary>
    Private Sub LoadCombo()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .Where = ""
            .IsAllow = False
            .iMRP = 1
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbiStore
            .FilterID = "iStore"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Reloads rows for the find bar's filter, then re-points the grid and action bar at ListBind
    ''' and resizes the columns to the new data.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Bindings are added once per control property; running this twice would add a second binding
    ''' to the same property, which WinForms rejects.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        'DataBinding
        txtStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))
        txtStoreName1.DataBindings.Add(New Binding("Text", List.ListBind, "StoreName1", True))
        txtStoreName2.DataBindings.Add(New Binding("Text", List.ListBind, "StoreName2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbiStore.DataBindings.Add(New Binding("Text", List.ListBind, "iStore", True))
        chkIsLocal.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocal", True))
        chkIsAlerts.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAlerts", True))
        chkIsConfirm.DataBindings.Add(New Binding("Checked", List.ListBind, "IsConfirm", True))
        chkIsNoneAvg.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneAvg", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Clears old errors, writes the edited values into the list and passes the mode (2 add, 3
    ''' edit) as iSave, then validates. The three validators are joined with Or rather than OrElse,
    ''' so all of them run and each empty field gets its own error icon.
    ''' </summary>
    Private Function BefSave() As Boolean

        JS_ErrorPro.Clear()

        'Xu ly luu file
        List.ListWrite()
        List.iSave = iStatus

        'Kiem tra du lieu nhap vao
        If JS_ErrorValidate(txtStoreID, "") _
            Or JS_ErrorValidate(cmbiStore, "") _
            Or JS_ErrorValidate(txtStoreName1, "") Then Return False

        ' A duplicate store ID is flagged on the ID box and blocks the save.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtStoreID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtStoreID, "Mã kho bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region
#Region "************ Xu ly su kien"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        LoadCombo()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Copies the CodeName column of the chosen store-type row into txtiStore each time the
    ''' selection text changes.
    ''' </summary>
    Private Sub cmbiStore_TextChanged(sender As Object, e As EventArgs) Handles cmbiStore.TextChanged
        txtiStore.Text = cmbiStore.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' After a reload, iStatus becomes 1 when rows exist and 0 when the list is empty.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
#Region "Find"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Under Option Compare Text this tag test ignores case. An import replaces the grid and
        ' action-bar source just as a find does.
        If sender.Tag = "Excel" Then
            List.ListImp()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub
    ''' <summary>
    ''' In pick mode, hands the current store ID back through MenuAllow.EntryID and closes the form
    ''' with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtStoreID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region "Khac"
    ''' <summary>
    ''' When the re-ID dialog returns OK, its ID2 goes into the bound ID box and so into the current
    ''' row.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtStoreID.Text
            .MaxLen = txtStoreID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then txtStoreID.Text = .ID2
            .Dispose()

        End With
    End Sub
    ''' <summary>
    ''' Loads this user's rights for the menu and branch, then opens the permission dialog for the
    ''' current store.
    ''' </summary>
    Private Sub btnAllow_Click(sender As Object, e As EventArgs) Handles btnAllow.Click
        Dim UserAllow As New Libs.JS_MenuAllow
        With UserAllow
            .MenuID = MenuAllow.MenuID
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = Libs.JS_Common.JS_BranchID
            .AllowLoad()
        End With

        With New AP.CL_frmUserAllow
            .MenuAllow = UserAllow
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .AllowID = txtStoreID.Text
            .AllowName = txtStoreName1.Text
            .iAllow = 1
            .ShowDialog()
        End With
    End Sub
    Private Sub btnLess_Click(sender As Object, e As EventArgs) Handles btnLess.Click
        With New CL_frmStoreLess
            .MenuAllow = MenuAllow.Clone
            .StoreID = txtStoreID.Text
            .StoreName = txtStoreName1.Text
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Asks for confirmation first and shows the follow-up alert only when SetLocal returns True.
    ''' The wait form is closed either way.
    ''' </summary>
    Private Sub btnLocal_Click(sender As Object, e As EventArgs) Handles btnLocal.Click
        If AP.Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub

        JS_Funs.JS_WaitFormShow()
        If List.SetLocal Then JS_ShowAlert(Me, "Đã chỉnh Mã vị trí, anh/chị cần chạy thêm lệnh: Cập nhật số dư hàng tồn kho.", "Thông báo . . .")
        JS_Funs.JS_WaitFormClose()
    End Sub
#End Region
#Region "JS_ActionBar1"
    ''' <summary>
    ''' Turns off the grid filter so the new blank row is not hidden by it.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtStoreID.Focus()

    End Sub
    ''' <summary>
    ''' Example: with 3 rows, deleting index 2 leaves 2 rows; since 2 &gt;= 2 the list moves to the
    ''' last row, index 1. Deleting index 0 keeps position 0, which now shows the former second row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        List.ListEdit()
        iStatus = 3
        txtStoreName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    ''' <summary>
    ''' iStatus drops to 1 only on a successful save, so a failed save stays in add or edit mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    ''' <summary>
    ''' In add mode the unsaved row is removed and the status is set from the remaining count. In
    ''' edit mode ListEdit is called again and the status returns to 1.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select
        ' Either way, the position goes back to the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    ''' <summary>
    ''' The grid and find bar follow CanClose, and the grid filter works only in states 0 and 1. The
    ''' ID, permission and minimum-stock buttons need state 1 plus edit rights; btnLocal also needs
    ''' iSPC = 10 or an admin user.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1

        JS_FindBar1.Enabled = CanClose
        btnAllow.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        btnLess.Enabled = btnAllow.Enabled
        btnID.Enabled = btnAllow.Enabled
        btnLocal.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit AndAlso (MenuAllow.iSPC = 10 OrElse JS_IsAdmin)
        ' While editing, the ID stays locked and only a root user can change the store type.
        If iStatus = 3 Then
            txtStoreID.Enabled = False
            cmbiStore.Enabled = JS_IsRootUser
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    ''' <summary>
    ''' The menu text shows Ctrl+N, but this handler checks only the N key code.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
#End Region
#End Region
#Region "************ Ham rieng"
    ''' <summary>
    ''' Does nothing when Add is disabled; otherwise it enters add mode before ListCopy builds the
    ''' copied row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtStoreID.Focus()
    End Sub
#End Region
End Class
