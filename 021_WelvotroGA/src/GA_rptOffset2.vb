' Runs the GA_rptOffset2 procedure over a date period for chosen branches and non-parent accounts,
' and shows the result in a banded grid, a printed report or a pivot window. Me_Load sets up the
' pickers, the period control and the banded layout, and wires the print bar to Print with 1, 2
' and 3. Print has both pickers save their selections, fills the shared ParaFR, and calls RunSP to
' replace DataDetail. A double-click on a grid row reuses ParaFR to open GA_Print.GA_Ledger for an
' account taken from that row.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR

Public Class GA_rptOffset2
    ''' <summary>
    ''' Replaced by each Print and RunSP, and bound to the banded grid in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        ' The banded layout saved for this menu is restored before the band captions are set.
        Dim _bandedLayout As New JS_BandedLayout
        With _bandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        dgbGrid.BandFixed.Caption = "Tài khoản"
        dgbGrid.BandScroll.Caption = "Số phát sinh"

        ' Column widths are fitted once here and again each time grid mode shows new data.
        dgbGrid.BestFitColumns()
    End Sub
    Private Sub Print(_iReturn As Byte)
        Dim _enable As Boolean = False

        ' A False from either picker's DataSave stops Print before the procedure runs.
        _enable = AP_Branch1.DataSave
        If _enable = False Then Return
        _enable = AP_AcctListed1.DataSave
        If _enable = False Then Return

        With ParaFR
            .ModuleID = "GA"
            .MenuID = MenuAllow.MenuID
            ' The option drives both the report id and the procedure's @iAccount parameter; with
            ' menu "M" and option 1 the id is "M.1".
            .iReport = CInt(AP_Option21.Value)
            .ReportID = MenuAllow.MenuID & "." & .iReport.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            .iData = AP_iData1.Value
            .IsReturn = (_iReturn = 2)
            ' Print sets iReturn and AccountID again each time, so values left by a row
            ' double-click do not carry into the next report.
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        ' A fresh table is assigned here, and a successful RunSP then replaces it with the
        ' procedure's result.
        DataDetail = New DataTable
        _enable = RunSP()
        If _enable = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible when the
                ' result is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim _pivot As New FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' With this form's name, which has no "_frm", the file name stays
                    ' "GA_rptOffset2".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "U1" this reads the table zU1_GA_tmpOffset22.
                    .PivotStr = "SELECT * FROM [" & "z" & JS_OutputName & "_GA_tmpOffset22" & "]"
                End With

                Call MenuFR.PivotShow(_pivot)
            Case Else
                Call MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptOffset2"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@iAccount", ParaFR.iReport)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Returns False on any exception (after showing its message) or a Nothing table, and
            ' Print then shows no report.
            If Not (DataDetail Is Nothing) Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "(IsParent=0)"
        End With

        AP_PeriodDate1.DataLoad()
        Call Grid()


        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' The ledger is always asked for in grid form.
                ParaFR.iReturn = 2
                ' Select Case on strings follows Option Compare Text, so the column names match
                ' regardless of case. A click on an account column opens that row's account, and a
                ' click on any other column opens the row's OffAcctID.
                Select Case e.Column.Name
                    Case "AccountID", "AccountName1", "AccountName2"
                        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                    Case Else
                        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "OffAcctID")
                End Select
                ' ParaFR still holds the dates, branch choice and iData from the last Print, so
                ' the ledger covers the same period as this report.
                Call GA_Print.GA_Ledger(ParaFR)
            End If
        End If
    End Sub
End Class
