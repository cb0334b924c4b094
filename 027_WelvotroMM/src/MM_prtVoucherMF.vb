' Prints a voucher or product report from a radio choice: clicking Print first runs a stored
' procedure for that choice, then shows the report with the same choice as its report ID. Option
' Compare Text makes the "GJ1" match case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class MM_prtVoucherMF
    Public Property ParaFR As New JS_ParaFR()

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' If the procedure fails, the dialog result stays unset and no report opens.
        If RunSP() = False Then Return
        Me.DialogResult = DialogResult.OK

        With ParaFR
            .ReportID = CStr(JS_RadioGroup1.EditValue)
            .IsFooterPrt = JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With

        MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                ' Any choice other than "GJ1", including an empty one, runs MM_prtProduct.
                Case Else
                    .SqlText = "MM_prtProduct"
            End Select

            ' Both procedures get the same session ID that ReportShow later receives through
            ' ParaFR.
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Return .ExecNonQuery()
        End With
    End Function

End Class
