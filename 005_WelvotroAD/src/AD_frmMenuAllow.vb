' Shows the unlocked users and groups in a tree and loads the menu-rights grid from
' AD_clsMenuAllow for the user in txtUserID and the module in cmbModuleID. Moving in the tree
' changes txtUserID through its binding. That TextChanged, like a module change, calls AllowLoad,
' so the grid follows both selections. Save, copy-to-user and copy-between-branches all work from
' the same Allow object.
Option Compare Text
Imports Welvotro.Libs, Welvotro.CL

''' <summary>
''' Phân quyền menu: the rights of one user, by branch and menu, for the chosen module.
''' </summary>
Public Class AD_frmMenuAllow
#Region "Properties"
    Private Property User As New AD_clsUserList
    Private Property Allow As New AD_clsMenuAllow
#End Region

#Region "Functions"
    Private Sub GridView()
        Dim s As New Libs.JS_GridLayout
        With s
            .GridID = MenuAllow.MenuID
            .GridView = dgvAllow
            .Layout()
        End With
        ' Cell selection with multi-select lets several rights cells be marked at once.
        dgvAllow.OptionsSelection.MultiSelect = True
        dgvAllow.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
    End Sub
    Private Sub ModuleLoad()
        With New AD_cmbModuleList
            .Combo = cmbModuleID
            ' An empty filter lists every module.
            .Where = ""
            .DataLoad()
        End With
    End Sub
    Private Sub UserLoad()
        ' Groups are listed too, so that a group's rights can be set; locked users are not.
        User.ListLoad("WHERE (IsLocked=0)")

        With tvUser
            .OptionsView.ShowAutoFilterRow = True
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            .KeyFieldName = "UserID"
            .ParentFieldName = "UserID"
            .DataSource = User.ListBind
            .ExpandAll()
        End With
        ' Only the ID and name columns are shown; every other column of the user list is hidden.
        For i As Integer = 0 To tvUser.Columns.Count - 1
            Select Case tvUser.Columns(i).FieldName
                Case "UserID", "UserName" : tvUser.Columns(i).Visible = True
                Case Else : tvUser.Columns(i).Visible = False
            End Select
        Next
        tvUser.Columns("UserName").Width = 200
        tvUser.Columns("UserName").Caption = "Tên Người Dùng"

        ' These bindings turn a tree move into a txtUserID change, and so into AllowLoad. They are
        ' added here, so UserLoad runs once, from Me_Load.
        txtUserID.DataBindings.Add(New Binding("Text", User.ListBind, "UserID", True))
        txtUserName.DataBindings.Add(New Binding("Text", User.ListBind, "UserName", True))

        ' Opened from the user list (EntryID = UserID): start on that user.
        If Not MenuAllow.EntryID.Equals("") Then
            For i As Integer = 0 To User.ListData.Rows.Count - 1
                ' Positioning the binding source selects that user and, through txtUserID, loads
                ' their rights.
                If CStr(User.ListData.Rows(i)("UserID")).Equals(MenuAllow.EntryID) Then User.ListBind.Position = i : Exit For
            Next
        End If
    End Sub
    Private Sub AllowLoad()
        With Allow
            .UserID = txtUserID.Text
            .ModuleID = cmbModuleID.Text
            .DataLoad()
        End With
        dgcAllow.DataSource = Allow.DataBind
        dgvAllow.ExpandAllGroups()
    End Sub
#End Region

#Region "Events"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        ModuleLoad()
        UserLoad()
        ' The three write buttons need the Edit or Add right on this menu; viewing needs neither.
        btnSave.Enabled = MenuAllow.IsEdit Or MenuAllow.IsAdd
        btnCopy.Enabled = btnSave.Enabled
        btnCopyBranch.Enabled = btnSave.Enabled
        ' Called explicitly so the grid is filled for the starting user and module.
        AllowLoad()
    End Sub

    Private Sub txtUserID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserID.TextChanged
        AllowLoad()
    End Sub

    Private Sub cmbModuleID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModuleID.TextChanged
        AllowLoad()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Ends any open cell editor so its value is in the data before DataSave.
        dgvAllow.CloseEditor()
        Allow.UserID = txtUserID.Text
        ' UserID is assigned first, but nothing is saved when no user is selected.
        If txtUserID.Text.Equals("") Then Exit Sub
        If Allow.DataSave() Then
            JS_Funs.JS_ShowAlert(Me, "Đã lưu thành công.", "Thông báo . . .")
            ' Reloads after saving so the grid shows what was stored.
            AllowLoad()
        End If
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        With New AD_frmMenuAllowCopy
            .MenuAllow = MenuAllow
            .UserID1 = txtUserID.Text
            .UserName = txtUserName.Text
            ' Unlike the branch copy, the grid is not reloaded after this dialog.
            .ShowDialog()
        End With
    End Sub

    Private Sub btnCopyBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyBranch.Click
        With New AD_frmMenuCopy
            .MenuAllow = MenuAllow
            ' The dialog receives the Allow object itself, and the grid is reloaded after it
            ' closes.
            .List = Allow
            .ShowDialog()
        End With
        AllowLoad()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class
