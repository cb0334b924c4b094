' A report form that takes a date period and a user selection, runs the YY_rptAction stored
' procedure and shows the result in one of three ways. The three print-bar buttons call Print with
' a mode: 1 for the report, 2 for the grid, 3 for the pivot. Print fills the shared ParaFR, RunSP
' runs the procedure with those values into DataList, and Print then sends the output to the
' chosen view. Me_Load sets up the user list and the grid layout first.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class YY_rptAction
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Replaced on each RunSP call and bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_UserList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim oGridLayout As New JS_GridLayout
        With oGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are generated automatically only when the restored layout supplied none;
            ' otherwise the saved layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub


    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' If the user list cannot save its selection, Print stops before any parameter is set or
        ' the procedure runs.
        If AP_UserList1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_UserList1.Text
            ' Only grid mode sets IsReturn, which goes to @IsReturn; modes 1 and 3 pass False.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = True
            .iReport = 0
            .OptionText = AP_UserList1.TextSelected
        End With

        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table named after JS_OutputName, not DataList; RunSP has
                    ' just passed that same name as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YY_tmpAction]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            ' Mode 1 and any other value open the report viewer with ParaFR.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        RunSP = False

        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YY_rptAction"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                ' AccountID holds the user list's Text, so that text becomes @UserID.
                .SqlParaAdd("@UserID", ParaFR.AccountID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With

            ' Any exception leaves the result False, so Print stops after showing the error.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

End Class
