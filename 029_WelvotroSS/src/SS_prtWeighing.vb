' Print dialog for a weighing entry. It requires a template choice, then passes the menu, entry
' and template to SS_clsWeighting.ListPrint and closes with OK. On load, four of the template
' options are enabled or disabled by the IsChecked flag.
Imports Welvotro.Libs
Public Class SS_prtWeighing
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        JS_Common.JS_ErrorPro.Clear()

        ' An empty selection shows an error on the option control and stops.
        If optPrint.EditValue.Equals("") Then
            JS_Common.JS_ErrorPro.SetError(optPrint, "Anh/Chị chưa chọn Mẫu in")
            Exit Sub
        End If

        Dim cls As New SS_clsWeighting
        Dim dr As New JS_ParaFR
        With dr
            .MenuID = MenuAllow.ParaFR.MenuID
            .EntryID = MenuAllow.ParaFR.EntryID
            .ReportID = optPrint.EditValue
            ' iReport 0 makes ListPrint open the report viewer, not print directly. iReturn goes
            ' to the procedure as @iPaper.
            .iReport = 0
            .iReturn = 1
        End With
        cls.ListPrint(dr)

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Item 3 is left out, so it keeps its designer state.
        optPrint.Properties.Items(0).Enabled = MenuAllow.ParaFR.IsChecked
        optPrint.Properties.Items(1).Enabled = MenuAllow.ParaFR.IsChecked
        optPrint.Properties.Items(2).Enabled = MenuAllow.ParaFR.IsChecked
        optPrint.Properties.Items(4).Enabled = MenuAllow.ParaFR.IsChecked
    End Sub
End Class
