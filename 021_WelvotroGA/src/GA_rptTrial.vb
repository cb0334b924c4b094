' Builds a report from a branch, an account list, a period and a data option, and shows it in one
' of three ways. Print copies the pickers' values into the shared ParaFR, and RunSP sends them to
' the GA_rptTrial stored procedure, storing the returned table in DataDetail. The toolbar buttons
' wired in Me_Load choose the output: a banded grid, a pivot view or a printed report.
' Double-clicking a grid row reuses ParaFR to open a ledger for that row's account.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class GA_rptTrial
    Inherits JS_Form

    ''' <summary>
    ''' Applies the saved banded layout keyed by the menu ID, then groups six named columns into
    ''' three header bands when the layout supplied columns.
    ''' </summary>
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill
        Dim oBandedLayout As JS_BandedLayout = New JS_BandedLayout
        With oBandedLayout
            .GridID = MyBase.MenuAllow.MenuID
            .BandedGrid = Me.dgbGrid
            .Layout()
        End With
        With Me.dgbGrid
            ' Auto-populate is on only when the layout produced no columns, so binding DataDetail
            ' later creates them.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band setup below looks columns up by name, so it needs them to exist already.
        If Me.dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Bands take visible indexes 2, 3 and 4, each holding one pair of columns with the suffix
        ' A, B or C.
        Dim objBand1 As JS_HeaderBand = New JS_HeaderBand
        With objBand1
            .Caption = "Số dư đầu kỳ"
            .VisibleIndex = 2
            .Columns.Add(Me.dgbGrid.Columns("BaseDebA"))
            .Columns.Add(Me.dgbGrid.Columns("BaseCrdA"))
        End With

        Dim objBand2 As JS_HeaderBand = New JS_HeaderBand
        With objBand2
            .Caption = "Phát sinh trong kỳ"
            .VisibleIndex = 3
            .Columns.Add(Me.dgbGrid.Columns("BaseDebB"))
            .Columns.Add(Me.dgbGrid.Columns("BaseCrdB"))
        End With

        Dim objBand3 As JS_HeaderBand = New JS_HeaderBand
        With objBand3
            .Caption = "Số dư cuối kỳ"
            .VisibleIndex = 4
            .Columns.Add(Me.dgbGrid.Columns("BaseDebC"))
            .Columns.Add(Me.dgbGrid.Columns("BaseCrdC"))
        End With

        Me.dgbGrid.BandFixed.Caption = "Tài khoản"
        Me.dgbGrid.BandScroll.Caption = "Tài khoản"
        Me.dgbGrid.Bands.Add(objBand1)
        Me.dgbGrid.Bands.Add(objBand2)
        Me.dgbGrid.Bands.Add(objBand3)
        Me.dgbGrid.BestFitColumns()
    End Sub

    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot, as the click handlers
    ''' pass; any other value goes to the report branch.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If either picker's DataSave returns False, ParaFR is left untouched and nothing runs.
        If Me.AP_Branch1.DataSave() = False Then Exit Sub
        If Me.AP_AcctListed1.DataSave() = False Then Exit Sub

        With Me.ParaFR
            .ModuleID = "GA"
            .MenuID = MyBase.MenuAllow.MenuID
            .ReportID = MyBase.MenuAllow.MenuID
            .PeriodID = Me.AP_PeriodDate1.PeriodID
            .BranchID = Me.AP_Branch1.Text
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .AccountID = Me.AP_AcctListed1.Text
            .IsBranch = Me.AP_Branch1.IsBranch
            .CanPrt = MyBase.MenuAllow.IsPrt
            .iData = Me.AP_iData1.Value
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .iReport = 1
            .OptionText = Me.AP_Branch1.TextSelected & Me.AP_AcctListed1.TextSelected
        End With

        Me.DataDetail = New DataTable
        ' RunSP returns False on any exception (after showing its message) or a Nothing result,
        ' so the screen simply stops here.
        If RunSP() = False Then
            Exit Sub
        End If

        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.dgbGrid.BestFitColumns()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The criteria panel auto-hides only when rows came back, so an empty result keeps
                ' it open.
                If Me.dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DockVisibility.AutoHide
                Else : Me.DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                Dim oClass As FR.FR_clsPivot = New FR.FR_clsPivot
                With oClass
                    .MenuID = MyBase.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(MyBase.Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpTrial1]"
                End With
                FR.MenuFR.PivotShow(oClass)

            Case Else
                FR.MenuFR.ReportShow(Me.ParaFR)
        End Select
    End Sub

    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table; an exception or a Nothing result
    ''' leaves bResult False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bResult As Boolean = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptTrial"
                ' Clears any parameters left on JS_SVR so that only the eight below are sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
                .SqlParaAdd("@Date1", Me.ParaFR.Date1)
                .SqlParaAdd("@Date2", Me.ParaFR.Date2)
                .SqlParaAdd("@AccountID", Me.ParaFR.AccountID)
                .SqlParaAdd("@iData", Me.ParaFR.iData)
                .SqlParaAdd("@IsBranch", Me.ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", Me.ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                Me.DataDetail = .ReturnDataTable()
            End With

            If Not (Me.DataDetail Is Nothing) Then bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Configures both pickers and the grid before the toolbar handlers are attached, so no click
    ''' can run before setup.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.AP_Branch1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With Me.AP_AcctListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Restricts the account list to rows with IsParent=0.
            .Listed.Except = "(IsParent=0)"
        End With

        Me.AP_PeriodDate1.DataLoad()
        Me.Grid()

        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on double clicks; a RowHandle below zero is not a data row, so it is skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' Keeps the period, branch and data option from the last Print, but changes
                ' iReturn and AccountID in the shared ParaFR before opening the ledger.
                Me.ParaFR.iReturn = 2
                Me.ParaFR.AccountID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "AccountID"))
                GA_Print.GA_Ledger(Me.ParaFR)
            End If
        End If
    End Sub
End Class
