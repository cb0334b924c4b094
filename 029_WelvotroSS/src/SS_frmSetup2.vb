' Lets a user view and edit per-user port settings held in one SS_clsSetup instance. Choosing a
' user in slkUserID triggers DataLoad, which fills the controls from that user's stored values,
' and Save copies the controls back before calling DataSave. Admins stay on the form and reload
' after Save or Undo, while other users get the dialog closed with OK or Cancel. The user picker
' is enabled only for admins and only while iStatus is at most 1, so the user cannot change during
' an edit.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports Welvotro.Libs

Public Class SS_frmSetup2

    Private Property Setup As New SS_clsSetup

    Private Sub DataLoad()
        ' If the user picker fails validation, nothing is loaded and iStatus keeps its previous
        ' value.
        If JS_ErrorValidate(slkUserID, "") Then Exit Sub
        With Setup
            .UserID = slkUserID.Text
            .DataGet()
            txtPortName.Text = .PortName
            txtSplitID.Text = .SplitID
            nudiCountPrt.Value = .iCountPrt
            nudBaudrate.Value = .Baudrate
            nudDataBits.Value = .Databit
            nudStopBits.Value = .Stopbit
            nudParity.Value = .Pari
            chkIsRightToLeft.Checked = .IsRightToLeft
            chkIsPause1.Checked = .IsPause1
            chkIsPause2.Checked = .IsPause2
        End With
        ' Returning iStatus to 1 lets Status_Changed re-enable the user picker for admins.
        iStatus = 1
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim C As New Welvotro.CL.AD_slkUserList
        With C
            .Search = slkUserID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Non-admins are locked to their own login ID, while admins start there but may pick any
        ' unlocked user.
        slkUserID.Text = JS_LoginID
        slkUserID.Enabled = JS_IsAdmin
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Because 3 is above 1, the user picker stays disabled until a reload sets iStatus back to
        ' 1.
        iStatus = 3
    End Sub

    Private Sub ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        If JS_IsAdmin Then
            DataLoad()
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Setup
            .PortName = txtPortName.Text
            .SplitID = txtSplitID.Text
            .iCountPrt = nudiCountPrt.Value
            .Baudrate = nudBaudrate.Value
            .Databit = nudDataBits.Value
            .Stopbit = nudStopBits.Value
            .Pari = nudParity.Value
            .IsRightToLeft = chkIsRightToLeft.Checked
            .IsPause1 = chkIsPause1.Checked
            .IsPause2 = chkIsPause2.Checked
            ' Nothing further happens unless DataSave returns True, so on failure the form keeps
            ' the edited values.
            If .DataSave Then
                If JS_IsAdmin Then
                    DataLoad()
                Else
                    DialogResult = DialogResult.OK
                End If
            End If
        End With
    End Sub

    Private Sub Status_Changed(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        slkUserID.Enabled = iStatus <= 1 AndAlso JS_IsAdmin
    End Sub

    Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
        ' This reload also resets iStatus to 1 before the name column is shown.
        DataLoad()
        txtUserName.Text = slkUserID.GetColumnValue("UserName", "")
    End Sub
End Class
