' Checks a scanned ID against the current record through one stored procedure, then saves a weight
' and remark for that pairing through a second. BefSave stores the scanned ID in
' MenuAllow.ParaFR.EntryID, which Save later sends as @DWmRowID. Delete reuses Save with cleared
' values, and a successful Save closes the form with DialogResult OK.
Imports Welvotro.Libs

Public Class SS_frmWeighingMap

#Region "--- Thay đổi tiếng việt có dấu ---"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtScanID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        ' When the check fails, Save is re-enabled and the sender's Tag becomes Deny, the only
        ' refusal signal this handler gives.
        If BefSave() = False Then
            JS_ActionBar1.SaveEnable = True
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Deletion calls the same procedure as Save, with an empty DWmRowID, a weight of 0 and an
        ' empty remark.
        MenuAllow.ParaFR.EntryID = ""
        nudWeight3.Value = 0
        txtRemark3.Text = ""

        If Save() Then DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Save() Then DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Function BefSave() As Boolean
        If JS_ErrorValidate(txtScanID, "") Then Return False

        ' EntryID is set before the check runs, so it keeps the scanned value even when the check
        ' fails.
        MenuAllow.ParaFR.EntryID = txtScanID.Text

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Map1"
            .SqlParaClear()

            .SqlParaAdd("@TransGA", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@GAmRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@DWmRowID", MenuAllow.ParaFR.EntryID)

            Dim DT As DataTable = .ReturnDataTable()
            ' A missing table or an empty one counts as failure with no message, and only the
            ' first row is read.
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                With DT.Rows(0)
                    If .Item("ErrorCode").Equals("") Then
                        Return True
                    Else
                        JS_MsgBox(.Item("ErrorText"), MsgBoxStyle.Exclamation, JS_MsgImage.Warning, JS_MsgButton.OK)
                        Return False
                    End If
                End With
            Else
                Return False
            End If
        End With
    End Function

    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Map2"
            .SqlParaClear()

            .SqlParaAdd("@GAmRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@DWmRowID", MenuAllow.ParaFR.EntryID)
            .SqlParaAdd("@Weight3", nudWeight3.Value)
            .SqlParaAdd("@Remark3", txtRemark3.Text)
            .SqlParaAdd("@LoginID", JS_LoginID)
            ' MenuID here comes from MenuAllow itself, not from ParaFR as in BefSave.
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            Return .ExecNonTrans
        End With
    End Function

#End Region


End Class
