' Lets a user browse, search, add, edit and delete user accounts, and open related permission
' dialogs for the selected account. A grid, the action bar and the detail editors all share
' List.ListBind, so they always show the same current row. The action bar's handlers drive
' iStatus: 2 while adding, 3 while editing, 1 after a save or when rows exist, and 0 when the list
' is empty; most buttons act only in state 1. Load must run IniForm before DataBind. The ADMIN
' account and the logged-in user's own account are shielded from delete and edit unless
' JS_IsWelvotro is set.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.CL
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking2010

Public Class AD_frmUserList
    ''' <summary>
    ''' Holds the loaded user rows and the ListBind binding source that every bound control shares,
    ''' so moving the position in one moves all.
    ''' </summary>
    Private Property List As New AD_clsUserList

    Private Sub IniForm()
        '----> Nhóm Danh mục
        dgcList.Dock = DockStyle.Fill
        ' Applies the grid layout stored under this menu's ID to dgvList.
        Dim xGrid As New JS_GridLayout
        With xGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        '----> Combo Bộ phận
        Dim Depart As New CL_slkDepartList
        ' The department lookup is filled from a copy of JS_dtDepart, so edits made through the
        ' lookup never reach the shared table.
        With Depart
            .Search = slkDepartID
            .IsAllow = False
            .DataSet(JS_dtDepart.Copy)
        End With
        '----> Combo Chi nhánh     
        Dim cmbBranch As New AD_cmbBranchList
        ' Only branches whose IsLocked is 0 are offered.
        With cmbBranch
            .MenuID = "ADB"
            .Combo = cmbBranchID
            .IsAllow = False
            .iMRP = 0
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        txtEmailAddr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        txtEmailAddr.Properties.Mask.EditMask = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"

    End Sub

    ''' <summary>
    ''' Reloads List with the find bar's filter, then points both the grid and the action bar at the
    ''' same ListBind so they stay in step.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        With List
            .MenuID = MenuAllow.MenuID
            .ListLoad(where)
            dgcList.DataSource = .ListBind
            JS_ActionBar1.DataSource = .ListBind
        End With
    End Sub

    Private Sub DataBind()
        ' The find bar is loaded and searched before any editor binding is added below.
        JS_FindBar1.FindLoad(MenuAllow.MenuID) : JS_FindBar1.Find()
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' Each editor is bound with formatting on to a column of the current ListBind row, so
        ' typing writes straight into that row.
        txtUserID.DataBindings.Add(New Binding("Text", List.ListBind, "UserID", True))
        txtUserName.DataBindings.Add(New Binding("Text", List.ListBind, "UserName", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtEmailAddr.DataBindings.Add(New Binding("Text", List.ListBind, "EmailAddr", True))
        chkIsAdmin.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAdmin", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        imgSignature.DataBindings.Add(New Binding("Image", List.ListBind, "Signature", True))
    End Sub

    ''' <summary>
    ''' ListWrite and iSave run before any check, so even a rejected save has already called
    ''' ListWrite. The duplicate-ID test comes last and is reached only when the required fields and
    ''' password match pass.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or does not short-circuit, so all three validations run and every empty field can be
        ' marked in one pass rather than only the first.
        If JS_ErrorValidate(txtUserID, "") Or _
            JS_ErrorValidate(txtUserName, "") Or _
            JS_ErrorValidate(txtEmailAddr, "") Then Return False 'Validate dữ liệu nhập trong Tham số

        ' Passwords are compared only when adding; in edit mode StatusChanged disables both
        ' password boxes.
        If iStatus = 2 Then
            If Not txtUserPass1.Text.Equals(txtUserPass2.Text) Then
                JS_ErrorPro.SetIconAlignment(txtUserPass2, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtUserPass2, "Mật khẩu xác nhận không khớp.")
                Return False
            End If
        End If
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtUserID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtUserID, "Mã tài khoản người dùng bị trùng.")
            Return False
        End If
        Return True
    End Function

#Region "Form Event"
    ''' <summary>
    ''' IniForm must finish configuring the grid and lookups before DataBind searches and binds.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniForm()
        DataBind()
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' An empty result leaves nothing selected (0); any rows put the form in browse mode (1).
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The ADMIN account can only have its password reset when JS_IsWelvotro is set. String.Equals
    ''' is case-sensitive even under Option Compare Text, so this relies on txtUserID upper-casing
    ''' its input.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If txtUserID.Text.Equals("ADMIN") AndAlso Not JS_IsWelvotro Then
            Exit Sub
        End If
        ' Reset also needs a saved row in browse mode and an admin session, although the button
        ' itself is enabled only for a root user.
        If Not iStatus = 1 Then Exit Sub
        If Not JS_IsAdmin Then Exit Sub
        Dim M As New AD_frmUserReset
        With M
            .UserID = txtUserID.Text
            .UserName = txtUserName.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub btnUpImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpImage.Click
        Dim OpenFile As New OpenFileDialog()
        With OpenFile
            .Title = "Chọn file hình chữ ký"
            .Filter = "Image Files(*.PNG)|*.PNG"
            .Multiselect = False
            ' A cancelled dialog or blank file name leaves the signature unchanged.
            If .ShowDialog <> System.Windows.Forms.DialogResult.OK OrElse .FileName.Equals("") Then Exit Sub
            ' The file is read once, and two separate streams are built so the image given to List
            ' and the one displayed are separate objects; the streams stay open because an Image
            ' made by FromStream needs its stream for its lifetime.
            Dim Bytes As Byte() = System.IO.File.ReadAllBytes(.FileName)
            ' The displayed picture changes only when List accepts the new signature.
            If List.SetSignature(Image.FromStream(New System.IO.MemoryStream(Bytes))) Then
                imgSignature.Image = Image.FromStream(New System.IO.MemoryStream(Bytes))
            End If
        End With
    End Sub
    Private Sub btnDelImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelImage.Click
        ' With no signature shown there is nothing to delete, so no prompt appears.
        If imgSignature.Image Is Nothing Then Exit Sub

        If MessageBox.Show("Anh/Chị có chắc là xóa chữ ký không ?", "Thông Báo", _
                    MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        With List
            If .SetSignature(Nothing) Then
                imgSignature.Image = Nothing
            End If
        End With
    End Sub
    Private Sub slkDepartID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDepartID.TextChanged
        ' Choosing a department copies its BranchID into the branch combo; with no matching row
        ' the default "" is used.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
    End Sub
    Private Sub btnID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnID.Click
        ' The rename dialog is limited to the ID box's MaxLength, and the new ID is written back
        ' only on OK.
        Dim F As New CL_frmReID
        With F
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1() = txtUserID.Text
            .MaxLen() = txtUserID.Properties.MaxLength
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtUserID.Text = .ID2
            End If
        End With
    End Sub
#End Region

#Region "Action Bar"
    'Tạo mới dữ liệu
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' A new row is added to List, the form switches to adding mode, and focus moves to the ID
        ' field.
        List.ListAdd()
        iStatus = 2
        txtUserID.Focus()
    End Sub
    'Xóa dữ liệu trên lưới và trong CSDL.
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The position is read before the row is removed. If the deleted row was the last one,
        ' PositionOld equals the new count and the cursor steps back; otherwise it stays at the
        ' same index, which now holds the next row. For example, with 5 rows, deleting index 4
        ' leaves 4 rows and the position becomes 3, while deleting index 2 keeps position 2.
        Dim CurIndex As Integer = List.ListBind.Position
        List.UserID = txtUserID.Text
        If List.ListDel() Then 'Thực hiện xóa trên CSDL
            List.ListBind.RemoveAt(CurIndex) 'Xóa dữ liệu trên lưới
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld = List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld - 1
            ElseIf JS_ActionBar1.PositionOld > 0 Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Users cannot delete their own account, and only a JS_IsWelvotro session can delete
        ' ADMIN.
        If txtUserID.Text.Equals(JS_LoginID) OrElse _
            (txtUserID.Text.Equals("ADMIN") AndAlso Not JS_IsWelvotro) Then
            ' Deletion is disabled for the user's own account and for ADMIN outside a
            ' JS_IsWelvotro session; nothing in this handler sets it back to True.
            JS_ActionBar1.DelEnable = False
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtUserName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If txtUserID.Text.Equals(JS_LoginID) OrElse _
           (txtUserID.Text.Equals("ADMIN") AndAlso Not JS_IsWelvotro) Then
            ' Marks the sender with "Deny" under the same conditions that block deletion.
            sender.Tag = "Deny" ' Cấm sửa
        End If
    End Sub
    'Xem giao diện in.
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    'Lưu dữ liệu.
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            .UserID = txtUserID.Text
            ' The password comes only from the first box; in edit mode it was cleared on the
            ' status change.
            .UserPass = txtUserPass1.Text
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub
    'Xóa bỏ trên giao diện.
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' A newly added row is removed and AcceptChanges clears its pending state. An edit is
        ' undone with RejectChanges, which reverts every pending change in ListData. The cursor
        ' then returns to where it was before the action began.
        If iStatus = 2 Then
            List.ListBind.RemoveAt(JS_ActionBar1.Position)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount < 1, 0, 1)
        ElseIf iStatus = 3 Then
            List.ListData.RejectChanges()
            iStatus = 1
        End If
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    'Khi chuyển đổi trạng thái thì thực hiện các lệnh bên dưới.
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Clearing both boxes on every status change stops a typed password from carrying over to
        ' another mode or row.
        txtUserPass1.Text = ""
        txtUserPass2.Text = ""
        ' The grid and find bar are locked while CanClose is false, so the row cannot change
        ' mid-edit.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnUpImage.Enabled = iStatus = 1
        btnDelImage.Enabled = iStatus = 1
        btnReset.Enabled = (iStatus = 1 AndAlso JS_IsRootUser)
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        chkIsAdmin.Enabled = iStatus > 1 AndAlso JS_IsAdmin
        ' In edit mode the ID and passwords are locked, and nothing in this handler enables them
        ' again.
        If iStatus = 3 Then
            txtUserPass1.Enabled = False
            txtUserPass2.Enabled = False
            txtUserID.Enabled = False
        End If
    End Sub
#End Region

#Region "Gọi Form Form"
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Every custom button needs browse mode and an admin session; the button's Tag picks the
        ' dialog.
        If Not iStatus = 1 Then Exit Sub
        If Not JS_IsAdmin Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Mng"
                Dim M As New AD_frmUserMng
                With M
                    .MngerID = txtUserID.Text
                    .MngerName = txtUserName.Text
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                End With
            Case "Line"
                Dim M As New AD_frmUserLine
                With M
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                End With

            Case Else ' Nhảy ra Flyout
                flpAllow.Options.CloseOnHidingOwner = False
                flpAllow.Options.CloseOnOuterClick = True
                ' In a single-line If, the statement after the colon belongs to the Else branch,
                ' so btnRoot's visibility is recomputed only when the flyout opens. It shows only
                ' for a root admin session viewing a user marked as admin.
                If flpAllow.IsPopupOpen Then flpAllow.HidePopup() _
                Else flpAllow.ShowPopup() : btnRoot.Visible = (iStatus = 1 AndAlso JS_IsRootUser) AndAlso JS_IsAdmin AndAlso chkIsAdmin.Checked
        End Select
    End Sub

    Private Sub btnADP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnADP.Click
        ' Opens the ADP menu-permission screen for the selected user through AP_Menu.MenuMdi.
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = "ADP" ' Phân quyền menu
            .MenuName = ""
            .EntryID = txtUserID.Text
        End With
        AP_Menu.MenuMdi(Allow)
    End Sub
    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        ' The logged-in user's own rights on this menu are loaded first and passed in, with the
        ' selected user as the one whose department access is edited.
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuAllow.MenuID
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Dim DLL As New CL_frmUserAllow
        With DLL
            .MenuAllow = Allow
            .CLID = "ADD"
            .CLName = "Danh mục Bộ phận"
            .AllowID = txtUserID.Text
            .AllowName = txtUserName.Text
            .iAllow = 2
            .ShowDialog()
        End With
    End Sub
    Private Sub btnCLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLS.Click
        ' Same flow as the department button, but for the CLS catalogue.
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuAllow.MenuID
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Dim DLL As New CL_frmUserAllow
        With DLL
            .MenuAllow = Allow
            .CLID = "CLS"
            .CLName = "Danh mục Kho"
            .AllowID = txtUserID.Text
            .AllowName = txtUserName.Text
            .iAllow = 2
            .ShowDialog()
        End With
    End Sub
    Private Sub btnCLA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLA.Click
        ' Same flow again, for the CLA catalogue.
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuAllow.MenuID
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Dim DLL As New CL_frmUserAllow
        With DLL
            .MenuAllow = Allow
            .CLID = "CLA"
            .CLName = "Tài khoản tiền"
            .AllowID = txtUserID.Text
            .AllowName = txtUserName.Text
            .iAllow = 2
            .ShowDialog()
        End With
    End Sub
    Private Sub btnRoot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRoot.Click
        If Not iStatus = 1 Then Exit Sub
        ' Repeats the visibility conditions at click time, so a change after the flyout opened
        ' still blocks the grant; the alert shows only when RootSet returns True.
        If Not JS_IsRootUser OrElse Not JS_IsAdmin OrElse Not chkIsAdmin.Checked Then Exit Sub
        If List.RootSet Then
            JS_ShowAlert(Me, "Đã cấp quyền Root cho User: " & txtUserID.Text, "Thông báo . . .")
        End If
    End Sub
#End Region

End Class
