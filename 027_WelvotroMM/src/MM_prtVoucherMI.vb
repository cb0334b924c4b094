' Prints a voucher: on Print, the form runs a stored procedure picked by the radio group's value.
' Only when that procedure succeeds does it set the dialog result to OK and open the report whose
' ID is that same value, with footer and custom-sign options.
Option Compare Text

Public Class MM_prtVoucherMI
    Inherits Libs.JS_Form
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A failed procedure leaves the dialog open and shows no report.
        If Not RunSP() Then Exit Sub
        Me.DialogResult = DialogResult.OK
        With Me.ParaFR
            .ReportID = CStr(JS_RadioGroup1.EditValue)
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True

        End With


        FR.MenuFR.ReportShow(Me.ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure


            ' Clears parameters left from any earlier command before adding this one's.
            .SqlParaClear()
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"

                    .SqlParaAdd("@OffsetID", "")
                Case Else
                    .SqlText = "IM_prtMove"
            End Select

            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function

End Class
