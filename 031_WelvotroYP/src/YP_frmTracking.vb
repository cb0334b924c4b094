' Shows one DataRow's tracking status and two remarks, and saves them through the
' YP_spTracking_Save stored procedure. The caller sets Row and TransID before showing the form.
' After a successful save, the same DataRow is updated in place and the dialog returns OK.
Imports Welvotro.Libs
Public Class YP_frmTracking
    Property TransID As String
    Property Row As DataRow

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.txtRemark1.Text = Row("TrackRemark1")
        Me.txtRemark2.Text = Row("TrackRemark2")
        Me.optTrack.EditValue = Row("TrackID")
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Only "YS" or "NO" may be saved; any other value shows an error on optTrack instead.
        If Not ({"YS", "NO"}.Contains(optTrack.EditValue.ToString)) Then
            JS_Common.JS_ErrorPro.SetError(optTrack, "Anh/Chị chưa chọn Tình trạng Điều kiện in")
        Else
            ' Row changes only after the database call succeeds, so a failed save leaves the
            ' caller's row as it was.
            If Save() Then
                Row("TrackID") = Me.optTrack.EditValue
                Row("TrackRemark1") = Me.txtRemark1.Text
                Row("TrackRemark2") = Me.txtRemark2.Text
                ' "YS" takes the first option's description and anything else the second, so
                ' optTrack's items must stay in that order.
                If optTrack.EditValue.Equals("YS") Then
                    Row("TrackName1") = Me.optTrack.Properties.Items.Item(0).Description
                Else
                    Row("TrackName1") = Me.optTrack.Properties.Items.Item(1).Description
                End If
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
        ' This runs on every path, so the save button is enabled again even after a failed check
        ' or save.
        JS_ActionBar1.SaveEnable = True
    End Sub

    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spTracking_Save"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@SOdRowID", Row("SOdRowID"))
            .SqlParaAdd("@ViewI3ID", "")
            .SqlParaAdd("@TrackID", Me.optTrack.EditValue)
            .SqlParaAdd("@Remark1", Me.txtRemark1.Text)
            .SqlParaAdd("@Remark2", Me.txtRemark2.Text)
            .SqlParaAdd("@ModifiedBy", JS_LoginID)
            ' This result decides whether the click handler writes back to Row.
            Return .ExecNonTrans
        End With
    End Function
End Class
