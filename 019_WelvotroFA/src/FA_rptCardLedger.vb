' Collects filter choices for a fixed-asset card ledger, runs the FA_rptCardLedger stored
' procedure with them, and shows the result as a printed report, a banded grid or a pivot. Print
' fills the shared ParaFR from the picker controls before calling RunSP, which reads its
' parameters only from ParaFR. The print-bar buttons choose the output mode. Activated replays a
' drill-down request already loaded into ParaFR. Double-clicking a grid row opens the source
' document's menu.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.BandedGrid

Public Class FA_rptCardLedger : Inherits JS_Form
#Region " Member "
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region " Chuẩn bị "
    ''' <summary>
    ''' Builds the banded layout, then groups value and time columns under extra header bands.
    ''' </summary>
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill
        Dim _Band1 As JS_HeaderBand, _Band2 As JS_HeaderBand
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without layout columns, the lookups such as Columns("FaAmt") below have nothing to add,
        ' so band setup is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        _Band1 = New JS_HeaderBand
        With _Band1
            .Caption = "Giá trị"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("FaAmt"))
            .Columns.Add(dgbGrid.Columns("DepAmt"))
            .Columns.Add(dgbGrid.Columns("DepCost"))
        End With

        _Band2 = New JS_HeaderBand
        With _Band2
            .Caption = "Thời gian"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("FaLife"))
            .Columns.Add(dgbGrid.Columns("DepLife"))
        End With

        dgbGrid.BandFixed.Caption = "Tài sản"
        dgbGrid.BandScroll.Caption = "Chứng từ"

        dgbGrid.Bands.Add(_Band1)
        dgbGrid.Bands.Add(_Band2)
        dgbGrid.BestFitColumns()
    End Sub
#End Region

#Region " Event to report "
    Private Sub Print(ByVal _iReturn As Byte)
        ' Any picker whose DataSave returns False stops the run before ParaFR is touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_AssetListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .EntryID = AP_AssetListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode 2. Modes 1 and 3 pass False to the procedure.
            .IsReturn = If(_iReturn = 2, True, False)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            ' OptionText joins the branch and account selection texts with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        ' The table is reset before the run. A failed run then cannot leave the previous result
        ' bound or shown.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.dgbGrid.BestFitColumns()
                Me.tabGrid.SelectedTabPage = pageGrid
                ' With rows to show, the filter panel auto-hides to give the grid room. With none,
                ' it stays visible so the filters can be changed.
                If Me.dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The form name with "_frm" replaced by "_rpt" names the pivot file. For
                    ' example, FA_frmCardLedger becomes FA_rptCardLedger, and a name without
                    ' "_frm" passes unchanged.
                    .PivotFile = Replace(MyBase.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP passes as @OutputName. It does not use DataDetail.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_FA_tmpCardLedger2]"
                End With
                FR.MenuFR.PivotShow(_Pivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure call completes and yields a non-Nothing table, which is
    ''' stored in DataDetail.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_rptCardLedger"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@AssetID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Any exception leaves _Return False, and Print then stops without showing a report.
            If DataDetail Is Nothing = False Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return _Return
    End Function
#End Region

#Region " Event "
    ''' <summary>
    ''' Activated fires whenever the form regains focus. The flag is cleared before Print so a
    ''' drill-down request runs once.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Exit Sub
        AP_iData1.Value = ParaFR.iData
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodList1.PeriodID1 = ParaFR.PeriodID1
        AP_PeriodList1.PeriodID2 = ParaFR.PeriodID2
        ' The "<Listed>" marker in a drill-down value is turned into the "%" wildcard before it
        ' goes back into the picker.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_AssetListed1.Text = Replace(ParaFR.EntryID, "<Listed>", "%")
        ParaFR.IsThrilldown = False
        ' The drill-down replays the same output mode (print, grid or pivot) that the caller
        ' stored in iReturn.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            .Listed.FilterID = "CLA4"
            ' Restricts the account picker to unlocked leaf accounts whose IDs start with 21 but
            ' not 214. For example, 2112 is offered and 2141 is not.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%'))"
        End With

        With AP_AssetListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "FL"
            .Listed.FilterID = "FL"
        End With

        AP_PeriodList1.DataLoad()
        Grid()
        ' The print-bar handlers are attached only after the pickers, periods and grid are
        ' prepared.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Modes 1, 2 and 3 select the branches of Print's Select Case. Mode 1 falls to Case Else and
    ''' shows the report.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row opens anything, because negative handles, such as
        ' group rows, are skipped. The row's TransID becomes the menu and its DocumentID the entry
        ' passed to AP_Menu.MenuMdi.
        If (e.Clicks > 1) AndAlso (e.RowHandle >= 0) Then
            Dim _AllowMenu As New JS_MenuAllow
            With _AllowMenu
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(_AllowMenu)
        End If
    End Sub
#End Region

End Class
