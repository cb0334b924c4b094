' Print-options form that fills ParaFR from the chosen report and prepares the report data on the
' server through CL_prtItemList. It then opens the report viewer and closes itself with OK. The
' viewer opens only when the preparation procedure succeeds.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.FR

Public Class CL_prtItemList
    Inherits JS_Form

    Public Property ParaFR As New JS_ParaFR
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "CL_prtItemList"

            '@Where 
            .SqlParaAdd("@Where", ParaFR.OptionText)
            '@ReportID 
            .SqlParaAdd("@ReportID", ParaFR.ReportID)
            '@OutputName 
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        'Khoi tao tham so in
        With ParaFR
            .ReportID = optReport.EditValue.ToString
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
        End With

        'Kiem tra so dong ghi hop le
        If ParaFR.ReportID.Equals("CLI1") = False AndAlso ParaFR.iFilter > 5000 Then
            JS_Funs.JS_MsgBox("Danh sách mặt hàng in không được quá nhiều (<=5K dòng)", MsgBoxStyle.Critical, JS_MsgImage.Error, JS_MsgButton.OK)
            Return
        End If

        If RunSP() = False Then Return

        DialogResult = Windows.Forms.DialogResult.OK

        'Goi hien thi in
        FR_MenuFR.ReportShow(ParaFR)
    End Sub
End Class
