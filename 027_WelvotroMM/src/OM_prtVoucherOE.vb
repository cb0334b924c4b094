' Prints a voucher by first running the stored procedure that matches the radio group's value,
' passing the session and output name. Only on success does it close with OK and show the report
' that uses that value as its ID.
Option Compare Text

Public Class OM_prtVoucherOE
    Inherits Libs.JS_Form
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not RunSP() Then Exit Sub
        Me.DialogResult = DialogResult.OK
        With Me.ParaFR
            ' The report ID reuses the radio value, so the report and the procedure follow the
            ' same choice.
            .ReportID = CStr(JS_RadioGroup1.EditValue)
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With

        FR.MenuFR.ReportShow(Me.ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            .SqlParaClear()
            ' Text comparison makes the codes case-insensitive, and any value that is neither code
            ' falls through to IM_prtMove.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"

                    .SqlParaAdd("@OffsetID", "")
                Case "InvIT" 'Hoa don VCNB
                    .SqlText = "IM_prtInvoice"
                Case Else 'Phieu Xuat kho      
                    .SqlText = "IM_prtMove"
            End Select

            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function

End Class
