' Lets a user choose a period, branches and report options, then runs the GA_rptFReportBS stored
' procedure and shows the result as a banded grid, a pivot or a printed report. Each print-bar
' button calls Print with a mode, and Print fills ParaFR before RunSP reads it. RunSP stores the
' returned table in DataDetail, which only grid mode binds. Grid events then bold group rows, open
' a detail dialog on double-click and colour overdue rows.
Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class GA_rptFReportBS
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Applies the saved banded layout for this menu first, so the column check below sees any
    ''' columns that layout created.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim grd As Libs.JS_BandedLayout = New Libs.JS_BandedLayout()
        With grd
            .GridID = Me.MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        dgbGrid.BandFixed.Caption = "Chỉ tiêu"
        dgbGrid.BandScroll.Caption = "Giá trị"
        dgbGrid.BestFitColumns()

    End Sub

#Region "Properties"
    Private Property DataDetail As New DataTable

    Public Property ParaFR As New Libs.JS_ParaFR
#End Region

    ''' <summary>
    ''' _iReturn selects the output: 1 print, 2 grid, 3 pivot, and any other value falls to
    ''' printing.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Stops before building parameters if the branch selection cannot be saved.
        If Not AP_Branch1.DataSave() Then Return
        With ParaFR
            .iReport = AP_Option21.Value
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            ' The start date sent is one day before the period's first day.
            .Date1 = AP_PeriodDate1.Date1.AddDays(-1)
            .Date2 = AP_PeriodDate1.Date2
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and is passed to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With
        ' Nothing is shown if the procedure failed or returned no table.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2  'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows to show, the filter panel auto-hides to give the grid room; an empty
                ' result keeps it visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3  'Pivot
                Dim piv As New FR_clsPivot
                With piv
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table whose name is built from the same JS_OutputName
                    ' that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpFReportBS]"
                End With
                MenuFR.PivotShow(piv)
            Case Else   'Print
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

#Region "Access Data"
    ''' <summary>
    ''' Returns True only when the call returns a table; any exception is shown to the user and
    ''' yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptFReportBS"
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
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then
                bReturn = True
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function
#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The branch picker is set up before the period control loads and before the grid layout
        ' is applied.
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()

        ' Handlers are attached after loading, so the buttons can only run a report once the form
        ' is ready.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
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

    Private Sub dgbGrid_RowStyle(sender As Object, e As RowStyleEventArgs) Handles dgbGrid.RowStyle
        ' Negative handles are not data rows, so only real rows are checked for IsGroup.
        If e.RowHandle >= 0 Then
            If dgbGrid.GetRowCellValue(e.RowHandle, "IsGroup") Then
                e.Appearance.FontStyleDelta = FontStyle.Bold
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on a detail row with a non-zero Amount2 opens a dialog for that row's CodeID
    ''' and Content1, and only when AP_Option21 is 1.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If AP_Option21.Value = 1 Then
            If e.Clicks > 1 Then
                If e.RowHandle >= 0 Then
                    Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                    If Not dr Is Nothing Then
                        If dr("IsGroup") Then Exit Sub
                        If dr("Amount2") = 0 Then Exit Sub
                        Dim frm As New GA_rptFReportBS_Chk
                        With frm
                            .FormID = IIf(AP_Option21.Value = 1, "BS20", "BS15")
                            .CodeID = dr("CodeID")
                            .CodeName = dr("Content1")
                            .ShowDialog(Me)
                        End With
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            ' For these columns, a row whose ProgPer is below 99 and whose DevDate is earlier than
            ' today gets a tomato background; for example, ProgPer 50 with DevDate yesterday gives
            ' DateDiff -1 and is coloured.
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim rDel As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If rDel("ProgPer") >= 99 Then Exit Sub
                If DateDiff(DateInterval.Day, Today, rDel("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select

    End Sub

End Class
