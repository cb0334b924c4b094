' Gathers branch, period, option and data filters into ParaFR, runs the GA_rptFReportPL stored
' procedure and shows the result in one of three ways, chosen by the print-bar button: a report, a
' banded grid on this form, or a pivot. Load must run first, because it sets up the branch list,
' loads the period control, lays out the grid and connects the three buttons to Print. Grid events
' draw group rows in bold and colour late cells. A double-click on a grid row opens a detail
' dialog for that row.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class GA_rptFReportPL
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim ojbLayout As New JS_BandedLayout
        With ojbLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns come from the data source only when the layout added none, so any laid-out
            ' columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        dgbGrid.BandFixed.Caption = "Chỉ tiêu"
        dgbGrid.BandScroll.Caption = "Giá trị"
        dgbGrid.BestFitColumns()
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' If the branch selection cannot be saved, no parameters are set and the procedure does
        ' not run.
        If Not AP_Branch1.DataSave() Then Return
        With ParaFR
            .iReport = AP_Option21.Value
            .MenuID = MenuAllow.MenuID
            ' Joins menu and option with a dot, so menu "X" with option 1 gives "X.1".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid path (2) sends True; the report (1) and pivot (3) paths send False.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With

        ' Cleared before each run; RunSP assigns the procedure's result to it again.
        DataDetail = New DataTable
        ' RunSP shows its own errors and returns False. The screen then does nothing more.
        If Not RunSP() Then Return
        ' 2 binds the grid, 3 opens the pivot, and any other value, such as 1 from ClickPrint,
        ' opens the report with ParaFR.
        Select Case _iReturn
            Case 2
                With dgcGrid
                    .DataSource = DataDetail
                    dgbGrid.ExpandAllGroups()
                    dgbGrid.BestFitColumns()
                    tabGrid.SelectedTabPage = pageGrid
                    ' The filter panel auto-hides when rows came back and stays open when the grid
                    ' is empty.
                    If dgbGrid.RowCount > 0 Then
                        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                    Else
                        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                    End If
                End With
            Case 3
                Dim obj As New FR_clsPivot
                With obj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Builds the file name from the form name, so "GA_frmX" becomes "GA_rptX".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes to
                    ' the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpFReportPL2]"
                End With
                FR.MenuFR.PivotShow(obj)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Sends every ParaFR value plus JS_OutputName, so Print must fill ParaFR first. An exception
    ''' is shown in a message box and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim Flag As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptFReportPL"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing result counts as failure, and Print then stops.
            If DataDetail IsNot Nothing Then Flag = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Flag
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows pass, because group and header rows have negative
        ' handles.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            If Not AP_Option21.Value = 1 Then Return
            If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If row Is Nothing Then Return
                ' Group rows and rows with a zero Amount open no detail.
                If row.Item("IsGroup") Then Return
                If row.Item("Amount") = 0 Then Return
                ' Opens modally over this form with the row's CodeID and Content1.
                Dim Chk As New GA_rptFReportPL_Chk
                With Chk
                    .FormID = IIf(AP_Option21.Value = 1, "PL20", "PL15")
                    .CodeID = row.Item("CodeID")
                    .CodeName = row.Item("Content1")
                    .ShowDialog(Me)
                End With
            End If
        End If
    End Sub

    Private Sub dgbGrid_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles dgbGrid.RowStyle
        If e.RowHandle < 0 Then Return
        ' Marks group rows by making their text bold.
        If CBool(dgbGrid.GetRowCellValue(e.RowHandle, "IsGroup")) Then
            e.Appearance.FontStyleDelta = Drawing.FontStyle.Bold
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProgPer at 99 or more are never coloured. For lower values, a DevDate
                ' of yesterday gives a DateDiff of -1, so the cell turns tomato; today or a later
                ' date gives 0 or more and leaves it as it is.
                If dr("ProgPer") >= 99 Then Return
                If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
