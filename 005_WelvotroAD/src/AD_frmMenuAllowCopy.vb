' Copies menu permissions from the user passed in through UserID1 to other users, for chosen
' branches and modules. On load, three check-box grids are filled with modules, users and
' branches; the user grid lists only accounts where IsGroup, IsAdmin and IsLocked are all 0.
' Clicking Copy first checks that each grid has a selection. It then calls the AD_spMenuAllow_Copy
' stored procedure once for every branch, module and target-user combination.
Imports Welvotro.Libs

Public Class AD_frmMenuAllowCopy
    Public Property UserID1 As String
    Public Property UserName As String
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUserID.Text = UserID1
        txtUserName.Text = UserName
        GridView()
        DataLoad()
    End Sub
    Private Sub GridView()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            ' The suffixes U, M and B give each grid its own layout ID under the same menu ID.
            .GridID = MenuAllow.MenuID + "U"
            .GridView = dgvUser
            .GridLayout()
        End With
        With dgvUser
            ' Check-box row selection is what GetSelectedRows reads in BefSave and btnCopy_Click,
            ' so these settings define what the user is choosing.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        Dim GridLayM As New JS_GridLayout
        With GridLayM
            .GridID = MenuAllow.MenuID + "M"
            .GridView = dgvModule
            .GridLayout()
        End With
        With dgvModule
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim GridLayB As New JS_GridLayout
        With GridLayB
            .GridID = MenuAllow.MenuID + "B"
            .GridView = dgvBranch
            .GridLayout()
        End With
        With dgvBranch
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub DataLoad()
        Dim ClsModule As New AD_clsModuleList
        ClsModule.DataLoad()
        dgcModule.DataSource = ClsModule.DataBind
        Dim ClsUser As New AD_clsUserList
        ' Group, admin and locked accounts are left out of the list, so they can never be picked
        ' as copy targets.
        ClsUser.ListLoad("WHERE ((IsGroup=0) AND (IsAdmin=0) AND (IsLocked=0))")
        dgcUser.DataSource = ClsUser.ListBind
        Dim ClsBranch As New AD_clsBranchList
        ClsBranch.ListLoad("")
        dgcBranch.DataSource = ClsBranch.ListBind
    End Sub
    Private Function BefSave() As Boolean
        ' Grids are checked in the order branch, module, user; only the first empty one gets a
        ' message, and nothing is copied.
        If dgvBranch.GetSelectedRows.Count <= 0 Then
            JS_Funs.JS_MsgBox("Anh/Chị chưa chọn Đơn vị", MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Ok)
            Return False
        ElseIf dgvModule.GetSelectedRows.Count <= 0 Then
            JS_Funs.JS_MsgBox("Anh/Chị chưa chọn Phân hệ", MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Ok)
            Return False
        ElseIf dgvUser.GetSelectedRows.Count <= 0 Then
            JS_Funs.JS_MsgBox("Anh/Chị chưa chọn User", MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Ok)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        If Not BefSave() Then Exit Sub
        Dim rowIndicesB() As Integer = dgvBranch.GetSelectedRows() ' Mảng chỉ số của các hàng đã chọn
        ' Three nested loops make one procedure call per combination. For example, 2 branches, 3
        ' modules and 4 users give 24 calls.
        For i As Integer = 0 To rowIndicesB.Count - 1
            Dim drB As DataRow = dgvBranch.GetDataRow(rowIndicesB(i))
            Dim rowIndicesM() As Integer = dgvModule.GetSelectedRows() ' Mảng chỉ số của các hàng đã chọn
            For m As Integer = 0 To rowIndicesM.Count - 1
                Dim drM As DataRow = dgvModule.GetDataRow(rowIndicesM(m))
                Dim rowIndicesU() As Integer = dgvUser.GetSelectedRows() ' Mảng chỉ số của các hàng đã chọn
                For u As Integer = 0 To rowIndicesU.Count - 1
                    Dim drU As DataRow = dgvUser.GetDataRow(rowIndicesU(u))
                    ' A failed call leaves the whole loop at once with no alert, while
                    ' combinations already processed stay copied.
                    If Not AllowCopy(CStr(drU.Item("UserID")), CStr(drB.Item("BranchID")), CStr(drM.Item("ModuleID"))) Then
                        Exit Sub
                    End If
                Next
            Next
        Next
        JS_Funs.JS_ShowAlert(Me, "Đã Sao chép quyền thành công.", "Thông báo . . .")
    End Sub
    ''' <summary>
    ''' Sends one source/target/branch/module combination to the stored procedure and returns the
    ''' result of ExecNonQuery as the success flag.
    ''' </summary>
    Private Function AllowCopy(_UserID2 As String, _BranchID As String, _ModuleID As String) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuAllow_Copy"
            ' Clears the parameters on the shared command object so values from the previous call
            ' are not sent again.
            .SqlParaClear()
            .SqlParaAdd("@UserID1", UserID1)
            .SqlParaAdd("@UserID2", _UserID2)
            .SqlParaAdd("@BranchID", _BranchID)
            .SqlParaAdd("@ModuleID", _ModuleID)
            AllowCopy = .ExecNonQuery
        End With
    End Function
End Class
