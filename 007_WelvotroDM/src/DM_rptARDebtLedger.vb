' Runs a receivable debt-ledger report. On load it sets up the filter pickers and lays out two
' banded grids. Each print-bar button calls Print with a mode code: 1 prints a report, 2 shows a
' grid, 3 opens a pivot. Print copies the filter values into ParaFR, then RunSP executes
' DM_rptDebtLedger into DataDetail, and the result is bound to a grid, pivoted, or handed to
' ReportShow. Drill-down works both ways: Activated replays Print when ParaFR arrives flagged
' IsThrilldown, and double-clicked grid cells send ParaFR on to another ledger or open a source
' document.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class DM_rptARDebtLedger
    ''' <summary>
    ''' Holds the latest result set and is replaced on every Print, so a bound grid keeps showing
    ''' the last successful run.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Print fills it, RunSP reads it, and the drill-down handlers overwrite parts of it before
    ''' passing it on. SessionID is only read in this class, so it must already be set when the form
    ''' loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Applies the saved layout keyed by MenuID &amp; "1". Column auto-population is turned on only
    ''' when that layout produced no columns. Otherwise the layout's columns are regrouped into four
    ''' extra header bands after the two existing ones.
    ''' </summary>
    Private Sub Grid1()
        dgcGrid1.Dock = DockStyle.Fill
        Dim objBandLayout As New JS_BandLayout 'Layout cột
        With objBandLayout
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbGrid1
            .Layout()
        End With
        objBandLayout = Nothing
        With dgbGrid1
            ' IIf returns Object here, and the result equals Columns.Count <= 0.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With zero columns there is nothing to group yet, so all band setup is skipped.
        If dgbGrid1.Columns.Count <= 0 Then Exit Sub
        'Gộp bang theo loại
        'Gộp nhóm
        Dim JS_bandDoc As New JS_HeaderBand
        With JS_bandDoc
            .Caption = "Chứng từ hạch toán"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid1.Columns("DocumentDate"))
            .Columns.Add(dgbGrid1.Columns("DocumentID"))
            .Columns.Add(dgbGrid1.Columns("TransID"))
            .Columns.Add(dgbGrid1.Columns("Memo1"))
        End With
        Dim JS_BandAmount As New JS_HeaderBand
        With JS_BandAmount
            .Caption = "Tiền hạch toán"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid1.Columns("Debit"))
            .Columns.Add(dgbGrid1.Columns("Credit"))
        End With
        Dim JS_bandAmount2 As New JS_HeaderBand
        With JS_bandAmount2
            .Caption = "Tiền nguyên tệ"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid1.Columns("OrglID"))
            .Columns.Add(dgbGrid1.Columns("OrglDeb"))
            .Columns.Add(dgbGrid1.Columns("OrglCrd"))
        End With
        Dim JS_bandInfor As New JS_HeaderBand
        With JS_bandInfor
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid1.Columns("Remark1"))
            .Columns.Add(dgbGrid1.Columns("ObjectName1"))
            .Columns.Add(dgbGrid1.Columns("InvRemark"))
        End With

        ' Bands 0 and 1 must already exist from the saved layout. Both get the same caption, and
        ' the new bands are appended after them.
        With dgbGrid1
            .Bands(0).Caption = "Chứng từ công nợ"
            .Bands(1).Caption = "Chứng từ công nợ"

            .Bands.Add(JS_bandDoc)
            .Bands.Add(JS_BandAmount)
            .Bands.Add(JS_bandAmount2)
            .Bands.Add(JS_bandInfor)

        End With

    End Sub
    ''' <summary>
    ''' Same layout handling as Grid1 but keyed with suffix "2", and no custom bands are built.
    ''' </summary>
    Private Sub Grid2()
        dgcGrid2.Dock = DockStyle.Fill
        Dim objBandLayout As New JS_BandLayout 'Layout cột
        With objBandLayout
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbGrid2
            .Layout()
        End With
        objBandLayout = Nothing

        With dgbGrid2
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
    ''' <summary>
    ''' _iReturn is the output mode: 2 binds a grid, 3 opens a pivot, and any other value goes to
    ''' ReportShow. Nothing runs unless all four pickers accept their current input through
    ''' DataSave.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjGrpList.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            ' The report option becomes a suffix, for example MenuID & ".2" when AP_Option21 is 2.
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString()
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .EntryID = txtRefID.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and is passed to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value
            .ListID = "1%"
            .OptionText = AP_Branch1.TextSelected &
                            AP_AcctListed1.TextSelected &
                            AP_ObjGrpList.TextSelected &
                            AP_ObjectListed1.TextSelected
        End With

        ' Reset first; if RunSP fails, Print exits without touching either grid's DataSource.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        ' In grid mode AP_Option21 picks the grid: value 1 uses the banded Grid1, any other value
        ' uses Grid2. Only the chosen tab stays visible.
        Select Case _iReturn
            Case 2
                If AP_Option21.Value = 1 Then
                    dgcGrid1.DataSource = DataDetail
                    dgbGrid1.ExpandAllGroups()
                    pageGrid1.PageVisible = True
                    pageGrid2.PageVisible = False
                    tabGrid.SelectedTabPage = pageGrid1
                Else
                    dgcGrid2.DataSource = DataDetail
                    dgbGrid2.ExpandAllGroups()
                    pageGrid1.PageVisible = False
                    pageGrid2.PageVisible = True
                    tabGrid.SelectedTabPage = pageGrid2
                End If
                ' Auto-hides the filter dock so the grid gets the space.
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            ' The pivot does not use DataDetail. It queries the table named from JS_OutputName,
            ' the same name sent to the procedure as @OutputName. PivotFile swaps "_frm" for
            ' "_rpt" in the form name, so "DM_frmX" becomes "DM_rptX".
            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDebtLedger2]"
                End With
                PivotShow(clsPivot)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True whenever a table comes back, even one with no rows. Any exception is shown in a
    ''' message box and leaves the result False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try

            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtLedger"
                .SqlParaClear()
                ' Every value is read from ParaFR, so Print (or a drill-down) must have filled it
                ' before this call. Note that @RefID carries EntryID.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RefID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Fires on every activation but acts only for an incoming drill-down. It copies ParaFR into
    ''' the controls and forces report option 1, so grid mode lands on Grid1. "&lt;Listed&gt;"
    ''' markers in the filters become "%". The flag is cleared before Print, so a later activation,
    ''' such as after a message box closes, does not repeat the run.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown Then
            txtRefID.Text = ParaFR.EntryID
            AP_iData1.Value = ParaFR.iData
            AP_Option21.Value = 1
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch

            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
            AP_ObjGrpList.Text = Replace(ParaFR.ObjGrpID, "<Listed>", "%")
            AP_ObjectListed1.Text = Replace(ParaFR.ObjectID, "<Listed>", "%")
            ParaFR.IsThrilldown = False
            Print(ParaFR.iReturn)
        End If
    End Sub

    ''' <summary>
    ''' Configures each picker's list source with the session and menu. It then lays out both grids,
    ''' showing only the Grid1 tab, before wiring the print-bar buttons to the three Print modes.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            ' This condition is handed to the account picker's Except; how it is applied is
            ' decided inside Listed.
            .Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount=3))"
        End With
        With AP_ObjGrpList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLOG"
            .FilterID = "CLOG"
        End With

        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
        End With

        AP_PeriodDate1.DataLoad()
        txtRefID.Text = ""

        Grid1()
        Grid2()
        pageGrid1.PageVisible = True
        pageGrid2.PageVisible = False

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' The period picker stays usable only while the reference filter is blank, "%" or "*". Any
    ''' specific reference, such as "PT001", disables it.
    ''' </summary>
    Private Sub txtRefID_TextChanged(sender As Object, e As EventArgs) Handles txtRefID.TextChanged
        If {"", "%", "*"}.Contains(txtRefID.Text) Then
            AP_PeriodDate1.Enabled = True
        Else
            AP_PeriodDate1.Enabled = False
        End If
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

    ''' <summary>
    ''' Reacts only to double-clicks on data rows; negative row handles, such as group rows, are
    ''' ignored. Account or object cells reopen the AR ledger in grid mode for that row's pair, with
    ''' the entry filter cleared. Document cells open the source entry under the menu stored in
    ''' TransID.
    ''' </summary>
    Private Sub dgbGrid1_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid1.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "DebtAcctID", "DebtObjID"
                ParaFR.iReturn = 2
                ParaFR.EntryID = ""
                ' GetRowCellValue returns Object, which is assigned here without an explicit
                ' conversion.
                ParaFR.ObjectID = dgbGrid1.GetRowCellValue(e.RowHandle, "DebtObjID")
                ParaFR.AccountID = dgbGrid1.GetRowCellValue(e.RowHandle, "DebtAcctID")
                DM_Print.DM_ARLedger(ParaFR)
            Case "DocumentID", "DocumentDate"
                Dim clsMnu2 As New JS_MenuAllow
                With clsMnu2
                    .MenuID = dgbGrid1.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid1.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                MenuMdi(clsMnu2)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Same drill-down as Grid1, but Grid2 exposes the account and object under AcctID and
    ''' ObjectID.
    ''' </summary>
    Private Sub dgbGrid2_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid2.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "AcctID", "ObjectID"
                ParaFR.iReturn = 2
                ParaFR.EntryID = ""
                ParaFR.ObjectID = dgbGrid2.GetRowCellValue(e.RowHandle, "ObjectID")
                ParaFR.AccountID = dgbGrid2.GetRowCellValue(e.RowHandle, "AcctID")
                DM_Print.DM_ARLedger(ParaFR)
            Case "DocumentID", "DocumentDate"
                Dim clsMnu2 As New JS_MenuAllow
                With clsMnu2
                    .MenuID = dgbGrid2.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid2.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                MenuMdi(clsMnu2)
        End Select
    End Sub

End Class
