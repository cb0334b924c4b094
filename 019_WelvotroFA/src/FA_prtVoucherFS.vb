' Print-options form for FS vouchers: pressing print runs a stored procedure chosen by the radio
' group's value, then hands that same value to the report viewer as the report ID. RunSP must
' succeed before the dialog result is set and the report is shown. The third radio option is
' usable only when the InvVat setup flag is zero.
Option Compare Text
Imports Welvotro.Libs

Public Class FA_prtVoucherFS
    ''' <summary>
    ''' Biểu mẫu In
    ''' </summary>
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR
    ''' <summary>
    '''Hàm khởi tạo
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Tải form
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False

        ' Item index 2 is enabled only when iInvVatE is zero; any other value disables it.
        JS_RadioGroup1.Properties.Items(2).Enabled = JS_Common.SetupAP.iInvVatE = 0
    End Sub
    ''' <summary>
    ''' Sự kiện Click In
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On failure the form keeps no OK result and no report opens.
        If RunSP() = False Then Return
        DialogResult = DialogResult.OK
        With ParaFR
            .ReportID = CStr(JS_RadioGroup1.EditValue)
            .IsFooterPrt = JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With
        Welvotro.FR.MenuFR.ReportShow(ParaFR)
    End Sub
    ''' <summary>
    ''' Thực hiện SP
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            .SqlParaClear()
            ' Option Compare Text makes these matches case-insensitive; any other value runs
            ' FA_prtLiquidation.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "InvVat"
                    .SqlText = "GA_prtInvoice"
                    .SqlParaAdd("@TransID", "FS")
                Case Else
                    .SqlText = "FA_prtLiquidation"
            End Select
            ' Added after the Select so every branch passes both, following the clear above.
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Return .ExecNonQuery()
        End With
    End Function

End Class
