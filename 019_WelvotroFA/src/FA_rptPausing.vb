' A report form filters by branch, account, asset and period, then runs the stored procedure
' FA_rptPausing through JS_SVR. Depending on the print-bar button, the result is bound to a banded
' grid, opened as a pivot over a server table, or sent to the report viewer. ParaFR carries the
' chosen filters from Print to RunSP and on to the viewers. Load must run first: it sets up the
' pickers and builds the grid layout. Double-clicking a grid row opens that row's source document.
Option Compare Text
Option Explicit On

#Region "Libs"
#End Region

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class FA_rptPausing
    Inherits JS_Form

#Region "Designer"
#End Region

#Region "Region"
    ''' <summary>
    ''' Holds the last table returned by RunSP. Only the grid mode binds it to the control.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Filled by Print and read by RunSP and the viewers. Its SessionID is only read in this form,
    ''' including in Me_Load before any Print.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region

#Region "Sub"
    ''' <summary>
    ''' Restores the saved layout keyed by MenuID, then groups saved columns under two extra header
    ''' bands.
    ''' </summary>
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill
        '
        '*** Bands
        Dim _xLay As JS_BandedLayout = New JS_BandedLayout
        With _xLay
            .GridID = MenuAllow.MenuID
            .BandedGrid = Me.dgbGrid
            .Layout()
        End With
        With Me.dgbGrid
            ' Columns are generated from data only when the saved layout supplied none. In that
            ' case the exit below skips the bands, because PeriodID1, PeriodID2 and Remark1 do not
            ' exist yet.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If Me.dgbGrid.Columns.Count <= 0 Then Exit Sub
        '
        '***初始化列 PeriodID1, PeriodID2
        Dim _bndReport1 As JS_HeaderBand = New JS_HeaderBand
        With _bndReport1
            .Caption = "Ngưng khấu hao"
            .VisibleIndex = 2
            ' The band takes these columns from the saved layout, so PeriodID1, PeriodID2 and
            ' Remark1 must exist there.
            .Columns.Add(Me.dgbGrid.Columns("PeriodID1"))
            .Columns.Add(Me.dgbGrid.Columns("PeriodID2"))
        End With
        '
        '***初始化列 Remark1
        Dim _bndReport2 As JS_HeaderBand = New JS_HeaderBand
        With _bndReport2
            .Caption = ""
            .VisibleIndex = 3
            .Columns.Add(Me.dgbGrid.Columns("Remark1"))
        End With

        '
        '***初始化表头
        Me.dgbGrid.BandFixed.Caption = "Bộ phận"
        Me.dgbGrid.BandScroll.Caption = "Tài sản"

        '*** 添加到表中
        Me.dgbGrid.Bands.Add(_bndReport1)
        Me.dgbGrid.Bands.Add(_bndReport2)
        Me.dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 1 prints, 2 fills the grid, 3 opens a pivot, and any other
    ''' value falls to the report viewer. If either the branch or the account picker fails its
    ''' DataSave check, nothing is run.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .AccountID = AP_AcctListed1.Text
            .EntryID = AP_AssetListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Print(2) sends @IsReturn True. Print(1) and Print(3) send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            ' The three selection texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_AssetListed1.TextSelected
        End With

        ' Reset before each run so an exception inside RunSP leaves an empty table rather than the
        ' previous result.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.dgbGrid.BestFitColumns()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' With rows, the filter panel auto-hides to give the grid room. An empty result
                ' keeps it visible so the filters can be changed.
                If Me.dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _xReport As FR_clsPivot = New FR_clsPivot
                With _xReport
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name like "AB_frmX" becomes "AB_rptX". A name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "U1" this reads [zU1_FA_tmpPausing2]. RunSP passes the
                    ' same @OutputName just before, inside Print.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_FA_tmpPausing2]"
                End With
                MenuFR.PivotShow(_xReport)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when a table came back. Any exception also yields False, after its message
    ''' is shown here.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            ' Parameters are cleared first so values left on the shared JS_SVR by earlier calls
            ' are not sent again.
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_rptPausing"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@AssetID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing result leaves RunSP False, so Print stops before binding or showing
            ' anything.
            If DataDetail Is Nothing Then
                Exit Function
            Else
                RunSP = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With Me.AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA4"
            ' Keeps unlocked, non-parent accounts starting with 21 but not 214. For example, 2112
            ' passes while 2141 is excluded.
            .Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%'))"
        End With
        With Me.AP_AssetListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "FL"
            .FilterID = "FL"
        End With
        ' Periods are loaded before any print, since Print reads Date1, Date2 and PeriodID from
        ' this control.
        Me.AP_PeriodDate1.DataLoad()
        Me.Grid()
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Me.Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Me.Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Me.Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks count, and RowHandle >= 0 skips group and other non-data rows. The
        ' row's TransID picks the menu to open and its DocumentID the entry.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _xMenu As JS_MenuAllow = New JS_MenuAllow
            With _xMenu
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP.AP_Menu.MenuMdi(_xMenu)
        End If
    End Sub
#End Region

End Class
