' Resets one user's password from a small dialog. The caller sets UserID and UserName, which Load
' copies into the text boxes. Before saving, ClickSaveBef runs BefSave and tags the sender "Deny"
' when the checks fail. ClickSave passes the ID and new password to the user list, writes an
' action log entry and sets DialogResult to OK on success.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class AD_frmUserReset
    Inherits Libs.JS_Form

    Private Property List As New AD_clsUserList

    Public Property UserID As String
    Public Property UserName As String

    ''' <summary>
    ''' Clears earlier error marks first, then returns False if the name fails the shared validator
    ''' or the two passwords differ (compared exactly, case-sensitive).
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        If Libs.JS_Funs.JS_ErrorValidate(txtUserName, "") Then Return False

        If Not txtUserPass1.Text.Equals(txtUserPass2.Text) Then
            JS_ErrorPro.SetIconAlignment(txtUserPass2, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtUserPass2, "Mật khẩu xác nhận không khớp.")
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUserID.Text = UserID
        txtUserName.Text = UserName

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True

        txtUserPass1.Focus()
    End Sub

#Region "Action"
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            .UserID = UserID
            .UserPass = txtUserPass1.Text
            ' The ID comes from the property, but the name comes from the text box.
            If .PassReset(txtUserName.Text) Then
                Dim ActionLog As New JS_ParaFR
                With ActionLog
                    .MenuID = MenuAllow.MenuID
                    .MRowID = UserID
                    .EntryID = UserID
                    .CustomText = "Reset"
                    .OptionText = "Password Reset"
                End With

                YY_ActionLogs(ActionLog)

                ' A failed reset leaves the dialog open and writes no log entry.
                Me.DialogResult = DialogResult.OK
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        If Not BefSave() Then
            ' After a failed check, both buttons are enabled again.
            JS_ActionBar1.SaveEnable = True
            JS_ActionBar1.CloseEnable = True
            sender.Tag = "Deny"
        End If
    End Sub
#End Region
End Class
