' Copies menu permissions between two user-and-branch pairs for modules ticked on a checkbox grid.
' On load, IniForm sets up the grid layout and fills both branch combos and both user lookups with
' unlocked records. ModuleLoad then binds the modules to the grid. Clicking Print runs BefSave,
' turns the checked modules into a session key through Func.ListPrt, and passes that key with both
' pairs to List.AllowCopy. List is never assigned in this class, so the caller must set it before
' Print is clicked.
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

''' <summary>
''' Sao chép quyền
''' </summary>
Public Class AD_frmMenuCopy
    Inherits Welvotro.Libs.JS_Form

    Public Property List() As AD_clsMenuAllow
    Private Property Modules() As New AD_clsModuleList
    Private Sub IniForm()
        'Grid layout
        Dim rs As New Welvotro.Libs.JS_GridLayout
        With rs
            .GridID = MenuAllow.MenuID & "M"
            .GridView = dgvModule
            .Layout()
        End With

        'Cấu hình cho phép chọn nhiều dòng trên lưới
        dgvModule.OptionsSelection.MultiSelect = True
        ' Checkbox row selection lets the user tick several modules, and both BefSave and ListPrt
        ' work from the selected rows.
        dgvModule.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        ' Both branch combos use the form's MenuID with IsAllow set and list only unlocked
        ' branches.
        Dim Branch1 As New AD_cmbBranchList
        With Branch1
            .MenuID = Me.MenuAllow.MenuID
            .Combo = cmbBranch1ID
            .IsAllow = True
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim Branch2 As New AD_cmbBranchList
        With Branch2
            .MenuID = Me.MenuAllow.MenuID
            .Combo = cmbBranch2ID
            .IsAllow = True
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim User1 As New AD_slkUserList
        With User1
            .Search = slkUser1ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim User2 As New AD_slkUserList
        With User2
            .Search = slkUser2ID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Load phân hệ
    ''' </summary>
    Private Sub ModuleLoad()
        Modules.AppID = "" 'Tất cả phân hệ
        Modules.DataLoad()
        dgcModule.DataSource = Modules.DataBind
    End Sub

    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_PrintBar1.Msg = ""

        Dim Chk As Boolean = True
        ' Or rather than OrElse runs all four validators, so every failing control is flagged at
        ' once instead of only the first.
        If JS_Funs.JS_ErrorValidate(slkUser1ID, "") Or JS_Funs.JS_ErrorValidate(slkUser2ID, "") Or JS_Funs.JS_ErrorValidate(cmbBranch1ID, "") Or JS_Funs.JS_ErrorValidate(cmbBranch2ID, "") Then
            Chk = False

        ElseIf slkUser1ID.Text.Equals(slkUser2ID.Text) AndAlso cmbBranch1ID.Text.Equals(cmbBranch2ID.Text) Then
            JS_Common.JS_ErrorPro.SetError(slkUser1ID, "Dữ liệu sao chép bị trùng: Tài khoản = Tài khoản; Đơn vị = Đơn vị")
            JS_Common.JS_ErrorPro.SetError(slkUser2ID, "Dữ liệu sao chép bị trùng: Tài khoản = Tài khoản; Đơn vị = Đơn vị")
            JS_Common.JS_ErrorPro.SetError(cmbBranch1ID, "Dữ liệu sao chép bị trùng: Tài khoản = Tài khoản; Đơn vị = Đơn vị")
            JS_Common.JS_ErrorPro.SetError(cmbBranch2ID, "Dữ liệu sao chép bị trùng: Tài khoản = Tài khoản; Đơn vị = Đơn vị")
            Chk = False

        ElseIf dgvModule.GetSelectedRows.Count <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị chưa chọn Phân hệ được sao chép quyền"
            Chk = False
        End If

        Return Chk
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        ModuleLoad()
    End Sub

    Private Sub slkUser1ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUser1ID.EditValueChanged
        ' Shows the chosen account's UserName column beside the lookup.
        txtUser1Name.Text = slkUser1ID.GetColumnValue("UserName")
    End Sub

    Private Sub slkUser2ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUser2ID.EditValueChanged
        txtUser2Name.Text = slkUser2ID.GetColumnValue("UserName")
    End Sub

    Private Sub Jx_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefSave() Then Exit Sub

        ' ListPrt receives the module grid and its ModuleID column, and the returned key is stored
        ' in ParaFR before being passed to AllowCopy.
        MenuAllow.ParaFR.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvModule, "", "ModuleID")
        ' The arguments go in the order session key, both users, then both branches, and a False
        ' result exits without the success message.
        If Not List.AllowCopy(MenuAllow.ParaFR.SessionID, slkUser1ID.Text, slkUser2ID.Text, cmbBranch1ID.Text, cmbBranch2ID.Text) Then Exit Sub
        JS_PrintBar1.Msg = "Đã sao chép quyền."
    End Sub
End Class
