' Shows an object's login details (name, ID, email) and lets the user reset its email and
' password. Load and Undo read the record through a stored procedure keyed on ObjectID, so
' ObjectID must be set before the form loads. Save first validates the two password boxes, then
' sends the reset with the current login ID, and reloads only if that succeeds.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AD
Imports Welvotro.SVR

Public Class CL_frmObjectLogin
    Public Property ObjectID As String

#Region "Function & Sub"
    Private Sub DataLoad()
        Dim mTmp As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectLogin_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            mTmp = .ReturnDataTable
        End With
        ' Requires the procedure to return at least one row, since Rows(0) on an empty table
        ' throws.
        With mTmp.Rows(0)
            txtObjectName1.Text = .Item("ObjectName1")
            txtObjectID.Text = JS_IsNull(.Item("ObjectID"), "")
            txtEmail.Text = .Item("Email")
        End With
        ' Each load sets iStatus to 1, so Undo and a successful Save leave the state that Edit set
        ' to 3.
        iStatus = 1
    End Sub
    Private Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectLogin_Reset"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@Email", txtEmail.Text)
            ' Only the first password box is sent; the second is used only for confirmation in
            ' BefSave.
            .SqlParaAdd("@PassText", txtPassText1.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    Private Function BefSave() As Boolean
        ' Clearing first removes icons left from an earlier failed attempt; checks stop at the
        ' first failure.
        JS_ErrorPro.Clear()

        ' A five-character password such as "abc12" fails here, before the match check runs.
        If txtPassText1.Text.ToString.Length < 6 Then
            JS_ErrorPro.SetIconAlignment(txtPassText1, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPassText1, "Mật khẩu tối thiểu 6 ký tự.")
            Return False
        End If

        If Not txtPassText1.Text.Equals(txtPassText2.Text) Then
            JS_ErrorPro.SetIconAlignment(txtPassText2, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPassText2, "Mật khẩu xác nhận không khớp.")
            Return False
        End If

        Return True
    End Function
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If DataSave() Then
            DataLoad()
        End If
    End Sub
End Class
