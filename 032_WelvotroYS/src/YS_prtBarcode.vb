' The template list reloads from the option whenever the option changes. Print checks a template
' only when the list has any. It then sets ReportID from the option and ReportRowID from the
' template's MRowID, and YS_prtBarcode runs with ParaFR's SessionID, MenuID and ReportID. The
' caller must supply MenuID, because this form never sets it.
Imports Welvotro.SVR

''' <summary>
''' Print dialog of the barcodes that the screen put in the selected list (CZ_clsSelectedList) under
''' ParaFR.SessionID: YS_prtBarcode fills the output tables for the chosen template, then the preview opens.
''' </summary>
Public Class YS_prtBarcode
    Inherits JS_Form
    Public Property ParaFR As New JS_ParaFR

    Private Sub RptLoad()
        ' Fills the combo with the templates of the chosen option. Clearing Text leaves no
        ' template chosen after a switch.
        With New CL.FR_cmbReportList()
            .Combo = cmbReportID
            .ReportID = optReport.EditValue
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_prtBarcode"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@MenuID", ParaFR.MenuID)
            .SqlParaAdd("@ReportID", ParaFR.ReportID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call RptLoad()
    End Sub

    Private Sub optReport_EditValueChanged(sender As Object, e As EventArgs) Handles optReport.EditValueChanged
        Call RptLoad()
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' With an empty template list, printing goes on without a template check.
        If cmbReportID.ItemCount > 0 AndAlso JS_Funs.JS_ErrorValidate(cmbReportID, "") Then Exit Sub
        With ParaFR
            .ReportID = optReport.EditValue
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .IsFooterPrt = JS_Common.JS_SetupAP.IsFooterPrt
        End With
        ' A failed procedure leaves the dialog open and shows no preview.
        If RunSP() Then
            DialogResult = DialogResult.OK
            FR.FR_MenuFR.ReportShow(ParaFR)
        End If
    End Sub
End Class
