' Builds a cash-flow style report from period, branch, data-source and method choices, and shows
' it in one of three ways. The three print-bar handlers call Print with code 1, 2 or 3. Print
' first copies the form's options into ParaFR and then calls RunSP, which reads ParaFR to build
' the GA_rptFReportCF procedure call, so that order matters. The result either fills the banded
' grid, opens a pivot over a table named from JS_OutputName, or goes to the report viewer along
' with ParaFR. Double-clicking a grid row opens a drill-down dialog for that row's code, and rows
' flagged IsGroup are drawn bold.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class GA_rptFReportCF
    Inherits JS_Form
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    ''' <summary>
    ''' Applies the stored layout first, then allows columns to be generated from the data only when
    ''' that layout produced no columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim J_Layout = New JS_BandedLayout
        With J_Layout
            .GridID = MenuAllow.MenuID
            .BandedGrid = Me.dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        dgbGrid.BandFixed.Caption = ""
        dgbGrid.BandScroll.Caption = ""

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' A code of 2 fills the grid and 3 opens the pivot; 1 and any other value go to the report
    ''' viewer. Nothing runs if the branch control's DataSave returns False.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        With ParaFR
            .iReport = optMethod.Value 'Trực tiếp / Gián tiếp
            .MenuID = MenuAllow.MenuID
            ' Joins the menu and the method, so menu "X" with method 2 gives "X.2".
            .ReportID = MenuAllow.MenuID & "." & optMethod.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets this, and RunSP sends it to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optSource.Value
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With
        '-------------------------------------------------------------------------
        DataDetail = New DataTable
        ' DataDetail was just reset, so a failed run leaves no earlier result behind, and Print
        ' stops here.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present the options panel auto-hides to give the grid room. With no
                ' rows it stays visible so the options can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim J_Pivot As New FR_clsPivot
                With J_Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file comes from the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name depends on the output name: with JS_OutputName "A" this reads
                    ' [zA_GA_tmpFReportCF].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_GA_tmpFReportCF]"
                End With
                MenuFR.PivotShow(J_Pivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table comes back. Any exception is shown and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptFReportCF"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The names differ between ParaFR and the procedure: iReport is sent as @iMethod
                ' and iFilter as @iSource.
                .SqlParaAdd("@iMethod", ParaFR.iReport)
                .SqlParaAdd("@iSource", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With
            If (DataDetail Is Nothing) = False Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        '----------------------------------------------------------------------------
        With AP_Branch1
            ' Ties the branch picker's list to this session and menu, using "ADB" as both the list
            ' ID and the filter ID.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        '----------------------------------------------------------------------------
        AP_PeriodDate1.DataLoad()

        '----------------------------------------------------------------------------
        Grid()

        ' The handlers are attached only after the period data is loaded and the grid is laid out.
        AddHandler JS_PrintBar1.ClickPrint, New JS_PrintBar.OnClickPrint(AddressOf ClickPrint)
        AddHandler JS_PrintBar1.ClickGrid, New JS_PrintBar.OnClickGrid(AddressOf ClickGrid)
        AddHandler JS_PrintBar1.ClickPivot, New JS_PrintBar.OnClickPivot(AddressOf ClickPivot)
    End Sub

    Private Sub ClickPrint(sender As Object, e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Drill-down works only when optSource is 1 or less, and only on a double click on a data
        ' row.
        If optSource.Value > 1 Then Exit Sub
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim nRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
            If (nRow Is Nothing) = False Then
                ' Group rows and rows whose Amount is zero open nothing.
                If nRow("IsGroup") Then Exit Sub
                If nRow("Amount") = 0 Then Exit Sub

                Dim J_Fr = New GA_rptFReportCF_Chk
                With J_Fr
                    ' Method 1 opens check form "CF1", and any other method opens "CF2". The modal
                    ' dialog is disposed once it closes.
                    .FormID = IIf(optMethod.Value = 1, "CF1", "CF2")
                    .CodeID = nRow("CodeID")
                    .CodeName = nRow("Content1")
                    .ShowDialog(Me)
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub dgbGrid_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles dgbGrid.RowStyle
        If e.RowHandle >= 0 Then
            If CBool(dgbGrid.GetRowCellValue(e.RowHandle, "IsGroup")) Then
                e.Appearance.FontStyleDelta = FontStyle.Bold
            End If
        End If
    End Sub
End Class
