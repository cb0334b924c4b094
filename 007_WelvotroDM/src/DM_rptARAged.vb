' Builds an aged-debt report from filter pickers for branch, account, object group and object, a
' period date and an aging interval, and shows it in one of three ways chosen by the print bar.
' Me_Load sets up the pickers and defaults, then routes the bar's print, grid and pivot clicks to
' Print with codes 1, 2 and 3. Print copies the filters into ParaFR, RunSP runs DM_rptDebtAged
' into DataDetail, and the result goes to a report viewer, the banded grid or a pivot. In grid
' mode, double-clicking a row opens a ledger report, and overdue due dates are shaded.
Option Compare Text
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs

Public Class DM_rptARAged : Inherits JS_Form
    ''' <summary>
    ''' Replaced on every run: Print resets it, and RunSP swaps in the procedure's table, which grid
    ''' mode binds directly.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Shared between Print, RunSP and the row-click drill-down. Drill-down overwrites ObjectID,
    ''' AccountID, EntryID and iReturn, so the next Print refills every filter before running.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' Loads the saved band layout keyed by the menu ID, then nests bands grdBand3-5 and grdBand6-8
    ''' under two new header bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _objLayout As JS_BandLayout = New JS_BandLayout
        With _objLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the bound table only when the saved layout defined none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        Dim grpBand1 As JS_HeaderBand = New JS_HeaderBand
        With grpBand1
            .Caption = "Tiền hạch toán"
        End With
        Dim grpBand2 As JS_HeaderBand = New JS_HeaderBand
        With grpBand2
            .Caption = "Tiền nguyên tệ"
        End With
        With dgbGrid
            .Bands.Add(grpBand1)
            .Bands.Add(grpBand2)
            ' Moves the two header bands to positions 3 and 4, ahead of nesting the existing bands
            ' as their children.
            .Bands.MoveTo(3, grpBand1)
            .Bands.MoveTo(4, grpBand2)
        End With
        With grpBand1
            .Children.Insert(0, dgbGrid.Bands("grdBand3"))
            .Children.Insert(1, dgbGrid.Bands("grdBand4"))
            .Children.Insert(2, dgbGrid.Bands("grdBand5"))
        End With
        With grpBand2
            .Children.Insert(0, dgbGrid.Bands("grdBand6"))
            .Children.Insert(1, dgbGrid.Bands("grdBand7"))
            .Children.Insert(2, dgbGrid.Bands("grdBand8"))
        End With
    End Sub
    ''' <summary>
    ''' _iReturn chooses the output: 2 shows the grid, 3 shows the pivot, and any other value (1
    ''' from the print button) opens the report viewer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save its selection. If any save fails, Print stops before ParaFR is
        ' touched.
        If Not AP_Branch1.DataSave() Then
            Exit Sub
        End If
        If Not AP_AcctListed1.DataSave() Then
            Exit Sub
        End If
        If Not AP_ObjectListed1.DataSave() Then
            Exit Sub
        End If

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, which reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            ' Aging interval in days, defaulting to 30 from Me_Load.
            .iReport = Convert.ToInt32(nudAged.Value)
            .iData = AP_iData1.Value
            ' Joins the selected texts with no separator. The object-group picker is not included.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_ObjectListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' RunSP returns False on any exception or a Nothing table, and then no report is shown.
        If Not RunSP() Then : Exit Sub : End If

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter panel auto-hides to make room. An empty result
                ' keeps it visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim _objPivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With _objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name is built from JS_OutputName, the same value RunSP
                    ' passes as @OutputName. It runs only after RunSP succeeded.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_DM_tmpDebtAged2]"
                End With
                FR.FR_MenuFR.PivotShow(_objPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Only Date2 of the period is sent, so the aging is measured as of the end date. Date1 travels
    ''' only in ParaFR and the pivot.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtAged"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iAged", ParaFR.iReport)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", "1%")
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then : RunSP = True : End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Each picker gets the session, menu and its list code. The account picker is further limited
    ''' by an Except filter to unlocked, non-parent accounts with iAccount 3 whose first character
    ''' sorts at or below '2'.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        ' Assigned after DataLoad so that today replaces whatever end date DataLoad set.
        AP_PeriodDate1.Date2 = Today
        nudAged.Value = 30
        ' The layout is built before the print handlers are wired, so the grid is ready for any
        ' click.
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Acts only on double-clicks of data rows, since negative handles are group or special rows.
    ''' Account or object cells open the AR ledger for that row's pair. A RefID cell opens the debt
    ''' ledger for that entry with "%" for account and object.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks <= 1 Then : Exit Sub : End If
        If e.RowHandle < 0 Then : Exit Sub : End If
        Select Case e.Column.FieldName
            Case "AccountID", "ObjectID"
                ParaFR.iReturn = 2
                ParaFR.EntryID = ""
                ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                DM_Print.DM_ARLedger(ParaFR)
            Case "RefID"
                ParaFR.iReturn = 2
                ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                ParaFR.ObjectID = "%"
                ParaFR.AccountID = "%"
                DM_Print.DM_ARDebtLedger(ParaFR)
            Case Else
        End Select
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then : Exit Sub : End If
        If e.RowHandle < 0 Then : Exit Sub : End If
        Select Case e.Column.Name
            Case "DueDate"
                Dim drRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' DateDiff counts days from today to DueDate. A due date of yesterday gives -1 and
                ' is shaded Tomato on both gradient colours, while a due date of today gives 0 and
                ' is left plain. The match is on the column's Name, not its FieldName.
                If DateDiff(DateInterval.Day, Today, drRow("DueDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case Else
        End Select
    End Sub

End Class
