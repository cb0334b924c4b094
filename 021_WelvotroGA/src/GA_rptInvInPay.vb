' Shows a report of incoming invoices and their payment status. The user picks a branch, an
' account and a period, and the form runs the stored procedure GA_rptInvInPay with them. Print
' then shows the rows in a banded grid, opens a pivot over the temporary table the procedure
' fills, or sends ParaFR to the report viewer. ParaFR and DataDetail carry the state between these
' steps. Load must set up the lookups and the grid layout before any Print. When Activated sees
' the drill-down flag on ParaFR, it copies the incoming filters into the controls and prints at
' once.
Option Compare Text
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views
Public Class GA_rptInvInPay : Inherits JS_Form

    ''' <summary>
    ''' Holds the table from the last RunSP call. Print replaces it with an empty table before each
    ''' run, so a failed run leaves no old rows behind.
    ''' </summary>
    Private _DataDetail As New DataTable
    Private Property DataDetail As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal _Data As DataTable)
            _DataDetail = _Data
        End Set
    End Property

    Private _ParaFR As New JS_ParaFR
    ''' <summary>
    ''' This is public, so it can be filled before the form is shown. Activated reads it when
    ''' IsThrilldown is set, and Print and RunSP both fill it and read it.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal _Para As JS_ParaFR)
            _ParaFR = _Para
        End Set
    End Property

    ''' <summary>
    ''' Applies the saved banded layout for this menu, then groups the amount columns and the
    ''' payment-status columns into two extra bands under Vietnamese captions.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-populate is on only when the layout supplied no columns, so that binding data
            ' later creates them.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, the name lookups below would find nothing, so banding is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim _bHeader1 As New JS_HeaderBand
        With _bHeader1
            .Caption = "Số tiền"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVat"))

        End With
        Dim _bHeader2 As New JS_HeaderBand
        With _bHeader2
            .Caption = "Tình trạng thanh toán"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("IsBP"))
            .Columns.Add(dgbGrid.Columns("IsCP"))
            .Columns.Add(dgbGrid.Columns("IsGJ"))
            .Columns.Add(dgbGrid.Columns("IsDebt"))
            .Columns.Add(dgbGrid.Columns("PayRefID"))
        End With
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Thông tin hóa đơn"
        dgbGrid.Bands.Add(_bHeader1)
        dgbGrid.Bands.Add(_bHeader2)
        'Auto Size cho từng Column
        dgbGrid.BestFitColumns()

    End Sub

    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot, matching the print-bar
    ''' handlers. Both filter controls must accept their input through DataSave before anything
    ''' runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID   'Khai báo tên báo cáo
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' RunSP never sends BranchID, so the branch choice reaches the procedure only through
            ' IsBranch, and reaches the report only through OptionText.
            .BranchID = ""
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and goes to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected

        End With
        DataDetail = New DataTable
        If Not RunSP() Then
            If _iReturn = 2 Then dgcGrid.DataSource = Nothing
            Exit Sub
        End If

        Select Case _iReturn
            Case 2  'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock panel auto-hides when rows come back and stays visible when none
                ' do.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3  'Pivot
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName; for example, U1 gives [zU1_GA_tmpInvInPay2]. RunSP must have
                    ' succeeded first for this table to hold the current data.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvInPay2]"
                End With
                FR.MenuFR.PivotShow(_Pivot)
            Case Else  'Xuất thẳng ra Report
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns False when the call throws or returns no table; the error is shown and Print
    ''' stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Every parameter comes from ParaFR except @OutputName. The result becomes True only when
        ' the call returns a table.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvInPay"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not (DataDetail Is Nothing) Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' In drill-down mode, "&lt;Listed&gt;" in the incoming account text becomes "%". The flag is
    ''' cleared before Print so that a later activation does not run the report again. CByte throws
    ''' if iReturn is outside 0 to 255.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = True Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
            ParaFR.IsThrilldown = False
            Print(CByte(ParaFR.iReturn))
        End If
    End Sub

    ''' <summary>
    ''' Sets the branch lookup to list ADB and the account lookup to list CLA, excluding rows where
    ''' iAccount=4. It then loads the period control and builds the grid layout.
    ''' </summary>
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
            .Listed.Except = "(iAccount=4)"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
    End Sub

    ''' <summary>
    ''' The grid, pivot and print buttons call Print with 2, 3 and 1.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub dgvGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then

        End If
    End Sub

    ''' <summary>
    ''' Negative row handles are group rows and are skipped.
    ''' </summary>
    Private Sub dgvGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If (e.Column Is Nothing) Then
            Return
        End If
        If (e.RowHandle < 0) Then
            Return
        End If

        ' Under Option Compare Text, these column names match without regard to case.
        Select Case e.Column.Name

            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim _Row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows whose ProgPer is 99 or more are never highlighted.
                If _Row("ProgPer") >= 99 Then Exit Sub
                ' A DevDate before today turns the cell tomato red. For example, with ProgPer at
                ' 50, a DevDate of yesterday gives a DateDiff of -1 and is painted, while a
                ' DevDate of today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today, CDate(_Row("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select

    End Sub
End Class
