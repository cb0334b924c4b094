' Merges a weighing record, whose row ID is taken from MenuAllow.ParaFR on load, with a merge ID
' the user types in. The action bar's pre-save event checks the merge through
' SS_spWeighing_Merge1, then its save event runs SS_spWeighing_Merge2 and closes the form with
' DialogResult OK on success.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Public Class SS_frmWeighingMerge

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtMRowID.Text = MenuAllow.ParaFR.MRowID
        Me.txtMergeID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' A failed check makes the Save button usable again, so the user can correct the merge ID
        ' and retry.
        If BefSave() = False Then
            JS_ActionBar1.SaveEnable = True
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Save() = True Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Function BefSave() As Boolean
        If JS_ErrorValidate(Me.txtMergeID, "") Then Return False
        ' EntryID on the shared ParaFR is set before the server check, so it holds the typed merge
        ' ID even when the check fails.
        MenuAllow.ParaFR.EntryID = Me.txtMergeID.Text
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Merge1"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@MergeID", Me.txtMergeID.Text)
            Dim Dt As DataTable = .ReturnDataTable
            If Not Dt Is Nothing AndAlso Dt.Rows.Count > 0 Then
                Dim dr As DataRow = Dt.Rows(0)
                ' Only an empty-string ErrorCode passes; any other value, including a database
                ' null, shows the returned ErrorText.
                If dr("ErrorCode").Equals("") Then
                    Return True
                Else
                    JS_MsgBox(dr.Item("ErrorText"), MsgBoxStyle.Exclamation, CType(1, Welvotro.Libs.JS_MsgImage), CType(2, Welvotro.Libs.JS_MsgButton))
                    Return False
                End If
            Else
                ' An empty or missing result fails the check without any message.
                Return False
            End If
        End With
    End Function
    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Merge2"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@MergeID", Me.txtMergeID.Text)
            .SqlParaAdd("@LoginID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            Return .ExecNonTrans
        End With
    End Function
End Class
