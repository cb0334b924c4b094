' Builds a cash budget for a chosen branch selection and period range, shown as a report, a grid
' or a pivot window. On load the form sets up the branch picker, loads the period list and applies
' the pivot layout stored under the menu ID. Each print button calls Print with a mode. Print
' saves the branch selection, fills the shared ParaFR from the pickers, and runs the stored
' procedure into DataList through RunSP. It then shows the result in the chosen form.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AD

Public Class BM_rptCashBudget
    Inherits JS_Form
    ''' <summary>
    ''' Holds the last stored procedure result; the grid mode binds it directly.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the report viewer; its SessionID also goes to the branch picker
    ''' at load.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
#Region "Me"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodList1.DataLoad()

        Dim _clsPivotLayout As New AP_PivotLayout
        With _clsPivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With
    End Sub
#End Region
#Region "Print"
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    ''' <summary>
    ''' Modes are 1 for the report, 2 for binding the grid and 3 for the pivot window; any other
    ''' value falls through to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If the branch selection cannot be saved, nothing is queried or shown.
        If AP_Branch1.DataSave = False Then GoTo Exit_
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets this flag, and RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected
            ' Counts months inclusively: dates in January and March give 2 + 1 = 3.
            .iFilter = DateDiff(DateInterval.Month, .Date1, .Date2) + 1
        End With

        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList

            Case 3
                Dim _clsPivot As New FR_clsPivot
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Reads the table named after the output name that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_CB_tmpCashBudget2]"
                End With
                PivotShow(_clsPivot)

            Case Else
                ReportShow(ParaFR)
        End Select
Exit_:
    End Sub

    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptCashBudget"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' A Nothing result or any exception leaves this False, so Print stops without showing
            ' the report. An exception shows its message first.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
End Class
