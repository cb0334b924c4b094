' A dialog that shifts machine schedules by a number of days from a chosen date. The caller sets
' PlanDate1, PlanDate2 and MoveDate before showing it. On load, the date picker starts at MoveDate
' and a random code is generated that the user must retype. On print, BefRun validates the inputs,
' RunSP runs one of two stored procedures, and the first result row decides whether the dialog
' closes with OK or lists the returned rows.
Imports Welvotro.Libs

Public Class MM_frmMachineScheV1
    Public Property PlanDate1 As Date
    Public Property PlanDate2 As Date
    Public Property MoveDate As Date

    ''' <summary>
    ''' Stops at the first failed check and marks only that control; clearing first removes marks
    ''' from an earlier attempt. DateDiff by day ignores time, so a move date equal to PlanDate1 or
    ''' PlanDate2 passes.
    ''' </summary>
    Private Function BefRun() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        If DateDiff(DateInterval.Day, PlanDate1, cldMoveDate.DateTime) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldMoveDate, "Ngày dời lịch >= ngày: " & PlanDate1.ToShortDateString)

            Return False
        End If

        If DateDiff(DateInterval.Day, PlanDate2, cldMoveDate.DateTime) > 0 Then
            JS_Common.JS_ErrorPro.SetError(cldMoveDate, "Ngày dời lịch <= ngày: " & PlanDate2.ToShortDateString)

            Return False
        End If

        ' Exact, case-sensitive match against the code generated on load.
        If Not txtCode1.Text.Equals(txtCode2.Text) Then
            JS_Common.JS_ErrorPro.SetError(txtCode2, "Mã xác nhận không đúng.")

            Return False
        End If

        If nudMoveDay.Value <= 0 Then
            JS_Common.JS_ErrorPro.SetError(nudMoveDay, "Số ngày dời lịch phải > 0.")

            Return False
        End If

        Return True
    End Function

    Private Function RunSP() As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            ' "MS1" selects Set1; any other option value selects Set2.
            If optMove.EditValue.Equals("MS1") Then
                .SqlText = "MM_spMachineScheV_Set1"
            Else
                .SqlText = "MM_spMachineScheV_Set2"
            End If

            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@MoveDate", cldMoveDate.DateTime)
            .SqlParaAdd("@MoveDay", nudMoveDay.Value)

            Return .ReturnDataTable
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cldMoveDate.DateTime = MoveDate
        ' Random.Next excludes its upper bound, so the code ranges from 1000 to 9998.
        txtCode1.Text = New Random().Next(1000, 9999)
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefRun() = False Then
            Exit Sub
        End If

        Dim XTB As DataTable = RunSP()
        If XTB Is Nothing Then
            Exit Sub
        End If

        ' A true IsReturn means the move was applied; otherwise the same rows are shown in grid
        ' MSER1 to explain the refusal.
        If XTB.Rows(0).Item("IsReturn") Then
            DialogResult = DialogResult.OK

            AP.Func.AP_ShowStatusText("Đã dời lịch chạy máy. Anh/Chị vui lòng kiểm tra lại.")
        Else
            With New AP.AP_frmShowData
                .GridID = "MSER1"
                .Msg = "Không thể dời lịch, vì 1 số lịch sau khi dời sẽ gây Trễ hạn giao hàng."
                .Data = XTB
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub
End Class
