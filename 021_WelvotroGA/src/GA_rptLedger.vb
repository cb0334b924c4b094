' Shows a general-ledger report: the user picks branch, accounts, period and options, then prints
' it, views it in a banded grid or opens it as a pivot. Print copies the control values into
' ParaFR, and RunSP passes them to the stored procedure GA_rptLedger, whose table goes to the
' chosen output. Grid rebuilds the band layout only when the layout option changes. When another
' caller presets ParaFR and sets IsThrilldown, activating the form loads those values into the
' controls and prints at once. Double-clicking a grid row opens the entry that row points to.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class GA_rptLedger
    ''' <summary>
    ''' Replaced on every Print and filled by RunSP. It is bound to the grid only in grid mode (2).
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Zero means no layout has been built yet. Me_Load resets it so that the first Grid call
    ''' builds the bands.
    ''' </summary>
    Private _GridReport As Integer = 0
    ''' <summary>
    ''' Shared parameter object. Print fills it, RunSP reads it and ReportShow receives it. A
    ''' calling form may preset it and set IsThrilldown for drill-down.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    '============
    '== Thiết kế lưới cố định
    '============
    Private Sub Grid()
        ' _GridReport records the layout the bands were last built for; the grid is rebuilt
        ' only when the layout option differs from it.
        If _GridReport = AP_Option21.Value Then Exit Sub
        _GridReport = AP_Option21.Value
        dgcGrid.Dock = DockStyle.Fill

        ' GridID is the menu ID followed by the layout number, so layouts 1 and 2 keep separate
        ' saved layouts.
        Dim _Band As New JS_BandedLayout
        With _Band
            .GridID = MenuAllow.MenuID & _GridReport.ToString
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created only when the saved layout gave none. The bands below are
            ' built only from saved columns, which must hold BaseDeb and OrglID for layout 1,
            ' DebBase and OffAcctID otherwise.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns there is nothing to put in bands, so no bands are added.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' Layout 1 groups base amounts, foreign currency and other details. Any other value groups
        ' accounts, amounts and posting details.
        If _GridReport = 1 Then
            Dim _B1 As New JS_HeaderBand
            With _B1
                .Caption = "Tiền hạch toán"
                .VisibleIndex = 2
                .Columns.Add(dgbGrid.Columns("BaseDeb"))
                .Columns.Add(dgbGrid.Columns("BaseCrd"))
            End With

            Dim _B2 As New JS_HeaderBand
            With _B2
                .Caption = "Tiền ngoại tệ"
                .VisibleIndex = 3
                .Columns.Add(dgbGrid.Columns("OrglID"))
                .Columns.Add(dgbGrid.Columns("OrglRate"))
                .Columns.Add(dgbGrid.Columns("OrglDeb"))
                .Columns.Add(dgbGrid.Columns("OrglCrd"))
            End With

            Dim _B3 As New JS_HeaderBand
            With _B3
                .Caption = "Thông tin khác"
                .VisibleIndex = 4
                .Columns.Add(dgbGrid.Columns("DebtObjID"))
                .Columns.Add(dgbGrid.Columns("ObjectName1"))
                .Columns.Add(dgbGrid.Columns("ProjID"))
                .Columns.Add(dgbGrid.Columns("JobID"))
                .Columns.Add(dgbGrid.Columns("CostID"))
            End With
            dgbGrid.BandFixed.Caption = "Tài khoản - Chứng từ"
            dgbGrid.BandScroll.Caption = "Nội dung"
            dgbGrid.Bands.Add(_B1)
            dgbGrid.Bands.Add(_B2)
            dgbGrid.Bands.Add(_B3)

            ' Fitting runs after the bands are added, so the widths match the banded layout.
            dgbGrid.BestFitColumns()

        Else
            Dim _B1 As New JS_HeaderBand
            With _B1
                .Caption = "Tài khoản"
                .VisibleIndex = 2
                .Columns.Add(dgbGrid.Columns("AccountID"))
                .Columns.Add(dgbGrid.Columns("OffAcctID"))
            End With
            Dim _B2 As New JS_HeaderBand
            With _B2
                .Caption = "Số tiền"
                .VisibleIndex = 3
                .Columns.Add(dgbGrid.Columns("DebBase"))
                .Columns.Add(dgbGrid.Columns("CrdBase"))
            End With

            Dim _B3 As New JS_HeaderBand
            With _B3
                .Caption = "Chi tiết hạch toán"
                .VisibleIndex = 4
                .Columns.Add(dgbGrid.Columns("ObjectID"))
                .Columns.Add(dgbGrid.Columns("ObjectName1"))
                .Columns.Add(dgbGrid.Columns("ProjID"))
                .Columns.Add(dgbGrid.Columns("JobID"))
                .Columns.Add(dgbGrid.Columns("CostID"))
            End With
            dgbGrid.BandFixed.Caption = "Tài khoản - Chứng từ"
            dgbGrid.BandScroll.Caption = "Nội dung"
            dgbGrid.Bands.Add(_B1)
            dgbGrid.Bands.Add(_B2)
            dgbGrid.Bands.Add(_B3)

            dgbGrid.BestFitColumns()

        End If
    End Sub

    '============
    '== Xử lý in
    '============
    Private Sub Print(ByVal _iReturn As Byte)
        ' If either control returns False, Print stops before ParaFR is filled or any query runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            ' The two option values are appended after a dot. For example, menu "M" with options 1
            ' and 2 gives "M.12".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString & AP_Option22.Value.ToString

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value
            .iFilter = AP_Option22.Value

            .iReturn = _iReturn
            ' True only for grid mode. It reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        ' Reset so that a failed run does not leave the previous result in place.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        ' 2 binds the grid and 3 opens a pivot. Any other value, such as the 1 from ClickPrint,
        ' passes ParaFR to ReportShow.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the options panel auto-hides to give the grid room. With none, it
                ' stays visible so the options can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim _clsPivot As New FR_clsPivot()
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName. For example, "ABC" gives [zABC_GA_tmpLedger2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpLedger2]"
                End With
                PivotShow(_clsPivot)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub

    '============
    '== Kết nối SQL
    '============
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            ' Parameters are cleared before new ones are added, so values from an earlier call on
            ' the shared JS_SVR do not carry over.
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptLedger"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@AccountID", ParaFR.AccountID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                ' The filter option is sent under the name @iAccount.
                .SqlParaAdd("@iAccount", ParaFR.iFilter)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception, or a Nothing result, leaves this False, and Print then stops; an
            ' exception's message is shown first.
            If Not DataDetail Is Nothing Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
        Return _Return
    End Function

    '============
    '== Tùy chọn mã ban đầu
    '============
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, but does work only while a caller has set IsThrilldown.
        If ParaFR.IsThrilldown Then
            With ParaFR
                AP_iData1.Value = .iData
                AP_Option21.Value = .iReport
                ' The filter option is set to 1 whatever value ParaFR.iFilter holds.
                AP_Option22.Value = 1

                AP_Branch1.Text = .BranchID
                AP_Branch1.IsBranch = .IsBranch

                AP_PeriodDate1.PeriodID = .PeriodID
                AP_PeriodDate1.Date1 = .Date1
                AP_PeriodDate1.Date2 = .Date2

                ' "<Listed>" in the passed account is turned into "%" before it reaches the
                ' account control.
                AP_AcctListed1.Text = Replace(.AccountID, "<Listed>", "%")
                ' Cleared before Print, so later activations of the form do not repeat the
                ' drill-down.
                .IsThrilldown = False
                ' The caller's iReturn chooses report, grid or pivot, as in Print.
                Print(CByte(.iReturn))
            End With
        End If
    End Sub

    '============
    '== Tùy chọn ban đầu
    '============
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
            ' The account list is given "(IsParent=0)" as its Except value.
            .Listed.Except = "(IsParent=0)"
        End With

        AP_PeriodDate1.DataLoad()
        ' Grid builds only when the layout option differs from this value.
        _GridReport = 0

        Grid()
        ' Attached in Load, so each print-bar button is wired once for the form's life.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        ' Grid runs first, so the bands match the current layout option before the new data is
        ' bound.
        Grid() : Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    '============
    '== Xử lý nếu click đúup 2 nháy thì mở Nhật ký tương ứng
    '============

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double (or more) click. Row handles below zero, such as group rows, are
        ' skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim _Para As New JS_MenuAllow
                With _Para
                    ' The row's TransID becomes the menu to open, and its DocumentID becomes the
                    ' entry passed to that menu.
                    .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                    .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
                End With
                AP_Menu.MenuMdi(_Para)
            End If
        End If
    End Sub
End Class
