' Text comparison makes the report ID checks case-insensitive, so "gj1" still matches "GJ1".
Option Compare Text

Public Class GA_prtEntry1
    Property ParaFR As New Libs.JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    ''' <summary>
    ''' ParaFR must be filled before RunSP, because RunSP chooses the procedure from ReportID; if
    ''' RunSP returns False, the form stays open and no report is shown.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint

        With ParaFR
            .ReportID = optGJ.EditValue.ToString
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True                                        ' Gắn chữ ký riêng
        End With

        If Not RunSP() Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK
        FR.MenuFR.ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            ' GJ1 and GJ2 also send an empty @OffsetID; GJ3 sends only the shared session and
            ' output parameters.
            Select Case ParaFR.ReportID
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")

                Case "GJ2"
                    .SqlText = "GA_prtEntry2"
                    .SqlParaAdd("@OffsetID", "")

                Case "GJ3"
                    .SqlText = "GA_prtEntry3"

            End Select

            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)

            ' The Boolean from ExecNonQuery decides whether printing goes on.
            Return .ExecNonQuery
        End With
    End Function

End Class
