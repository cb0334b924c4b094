' Prints the report picked on the radio group: a print click first runs a matching stored
' procedure for the session, then, only on success, fills ParaFR and shows the report.
Option Compare Text
Option Strict Off
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraEditors 
Imports Welvotro.Libs.JS_Class

Public Class FA_prtVoucherFN
    Inherits Welvotro.Libs.JS_Form

    Public Property ParaFR As Libs.JS_ParaFR
    Public Sub New()
        ' Created before InitializeComponent, so ParaFR is set even if a caller never assigns it.
        ParaFR = New Libs.JS_ParaFR
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On failure the form neither closes nor shows a report.
        If RunSP = False Then Exit Sub
        Me.DialogResult = DialogResult.OK
        With ParaFR
            .ReportID = JS_RadioGroup1.EditValue
            .IsFooterPrt = SetupAP.IsFooterPrt
        End With
        FR.MenuFR.ReportShow(ParaFR)

    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' Text comparison means "gj1" also selects GA_prtEntry1, while any other value runs
            ' FA_prtPurchase.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case Else
                    .SqlText = "FA_prtPurchase"
            End Select

            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery

        End With


    End Function
End Class
