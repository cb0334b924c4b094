' The chosen layout picks ReportID and the report number. MM_prtRequire then fills the output for
' ParaFR.SessionID and that number. Only when the procedure succeeds does the form set OK and open
' the preview. A failed run leaves the dialog open for another try.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class MM_prtVoucherMR
    Inherits JS_Form
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#Region "<< LOADS >>"
    ''' <summary>
    ''' Only printing is offered, so the grid and pivot buttons are hidden.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub
#End Region

#Region "<< JS_PrintBar1 >>"
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint

        With ParaFR
            .ReportID = optPrint.EditValue
            .IsFooterPrt = Libs.JS_Common.SetupAP.IsFooterPrt
            .IsCustomSign = True

            ' Maps the layout code to the procedure's report number, e.g. MR3 gives 3. MR1 and any
            ' unknown code fall back to 1.
            Select Case .ReportID
                Case "MR2"
                    .iReport = 2
                Case "MR3"
                    .iReport = 3
                Case Else
                    .iReport = 1
            End Select
        End With

        If RunSP() = False Then
            Exit Sub
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        ReportShow(ParaFR)

    End Sub
    ''' <summary>
    ''' A False from ExecNonQuery stops the print before DialogResult or the preview is touched.
    ''' </summary>
    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtRequire"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@iReport", ParaFR.iReport)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            If .ExecNonQuery = False Then
                Return False
            End If
        End With
        Return True
    End Function
#End Region

End Class
