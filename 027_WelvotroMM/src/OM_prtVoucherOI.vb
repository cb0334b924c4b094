' When Print is clicked, this dialog runs a stored procedure chosen by the radio group's selection
' to prepare report data for the session held in ParaFR. Only if that call succeeds does it set
' the dialog result to OK and show the report under the selected report ID. The caller is expected
' to set ParaFR.SessionID before printing, because that is what links the procedure's output to
' the report.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class OM_prtVoucherOI
    Inherits JS_Form
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#Region "<< LOADS >>"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub
#End Region

#Region "<< JS_PrintBar1 >>"
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint

        If RunSP() = False Then
            Exit Sub
        End If

        ' This is reached only after a successful procedure call, so a failed run leaves the
        ' result unset and shows no report.
        DialogResult = Windows.Forms.DialogResult.OK
        With ParaFR
            .ReportID = JS_RadioGroup1.EditValue
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With
        ReportShow(ParaFR)
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            ' Under Option Compare Text this match ignores case. "GJ1" runs GA_prtEntry1 with an
            ' empty @OffsetID, and every other choice runs IM_prtMove without that parameter.
            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case Else
                    .SqlText = "IM_prtMove"
            End Select
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            If .ExecNonQuery = False Then
                Return False
            End If
        End With
        Return True
    End Function
#End Region

End Class
