''' <summary>
''' Deletes transfer data for KindID over a date range after the user retypes a random confirmation
''' code. Load fills both date pickers from Date1 and Date2 and shows the code, and clicking the
''' print bar runs BefRun's checks first. Only if all checks pass does RunSP call
''' CS_spTransferSYS_Del, and the form returns OK on success.
''' </summary>
Public Class CS_frmTransferDel : Inherits Welvotro.Libs.JS_Form
    Property KindID As String
    Property Date1 As Date
    Property Date2 As Date
    Private Function BefRun() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' A negative day count means the start date is before Date1, e.g. Date1 on the 10th and a
        ' pick on the 9th gives -1, so the run stops.
        If DateDiff(DateInterval.Day, Date1, cldDate1.DateTime) < 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày >= ngày: " & Date1.ToShortDateString)
            Return False
        End If

        ' The end date is also measured against Date1, not Date2.
        If DateDiff(DateInterval.Day, Date1, cldDate2.DateTime) < 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate2, "Đến ngày >= ngày: " & Date1.ToShortDateString)
            Return False
        End If

        If Not txtCode1.Text.Equals(txtCode2.Text) Then
            Libs.JS_Common.JS_ErrorPro.SetError(txtCode2, "Mã xác nhận không đúng.")
            Return False
        End If

        Return True
    End Function
    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferSYS_Del"
            .SqlParaClear()
            .SqlParaAdd("@KindID", KindID)
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            Return .ExecNonQuery
        End With
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        cldDate1.DateTime = Date1
        cldDate2.DateTime = Date2
        ' Next excludes its upper bound, so the code runs from 1000 to 9998.
        txtCode1.Text = New Random().Next(1000, 9999)
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Exit Sub
        If RunSP() Then
            ' The caller sees OK only when the procedure reported success.
            Me.DialogResult = DialogResult.OK
            AP.Func.AP_ShowStatusText("Đã xóa dữ liệu thành công.")
        Else
            AP.Func.AP_ShowStatusText("Xóa dữ liệu gặp lỗi.")
        End If
    End Sub
End Class
