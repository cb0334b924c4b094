' Edits a set of values (department, machine category, production line and a work-quantity flag)
' held by one YP_clsSetup instance for the user chosen in slkUserID. On load, the picker lists
' users whose IsLocked is 0 and starts on the login ID. Changing the picked user runs DataLoad,
' which fetches that user's values into the boxes. Save writes the boxes back. After a successful
' save, or on Undo, admins reload and stay on the form, while other users close it.
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class YP_frmSetup1
    Private WithEvents Setup As New YP_clsSetup

#Region "Private Sub"
    Private Sub DataLoad()
        ' Loading runs only when this check returns False for the picker; otherwise the boxes and
        ' iStatus keep their previous values.
        If Not JS_Funs.JS_ErrorValidate(slkUserID, "") Then
            With Setup
                .UserID = slkUserID.Text
                ' UserID is set before DataGet so the fetch is keyed on the picked user.
                .DataGet()
                txtDepartID.Text = .DepartID
                txtMacCateID.Text = .MacCateID
                txtProdLineID.Text = .ProdLineID
                chkIsWorkQty.Checked = .IsWorkQty
            End With
            Me.iStatus = 1
        End If
    End Sub
#End Region
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clUser As New AD_slkUserList
        With clUser
            .Search = slkUserID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        slkUserID.Text = JS_Common.JS_LoginID
        ' Non-admins cannot change the picker, so they stay on their own login ID.
        slkUserID.Enabled = JS_Common.JS_IsAdmin
    End Sub
    Private Sub ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = 3
    End Sub

    Private Sub ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        If JS_Common.JS_IsAdmin Then
            DataLoad()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Setup still holds the UserID from the last DataLoad, so the save applies to that user.
        With Setup
            .DepartID = txtDepartID.Text
            .MacCateID = txtMacCateID.Text
            .ProdLineID = txtProdLineID.Text
            .IsWorkQty = chkIsWorkQty.Checked
            If .DataSave() Then
                If JS_Common.JS_IsAdmin Then
                    DataLoad()
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            End If
        End With
    End Sub

    Private Sub Status_Changed(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Admins can switch users only while iStatus is at most 1, which rules out the value 3 set
        ' by ClickEdit.
        slkUserID.Enabled = Me.iStatus <= 1 AndAlso JS_Common.JS_IsAdmin
    End Sub

    Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
        DataLoad()
        txtUserName.Text = slkUserID.GetColumnValue("UserName")
    End Sub

End Class
