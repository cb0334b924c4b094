' Runs an aged payables report and shows its result as a grid, a pivot or a printed report. On
' load the form points its branch, account, object-group and object pickers at their lists, builds
' the grid layout, and wires the print bar's three buttons to Print with modes 1 (report), 2
' (grid) and 3 (pivot). Print copies the picker values into ParaFR, and RunSP passes them to the
' DM_rptDebtAged stored procedure, filling DataDetail. ParaFR is shared state: a double-click on a
' grid cell overwrites some of its fields to open ledger drill-downs. Cells in the DueDate column
' are drawn in red once the date has passed.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Docking

Public Class DM_rptAPAged

#Region "Khai báo biến cục bộ"
    ''' <summary>
    ''' Holds the table from the last RunSP; Print replaces it with an empty table before each run.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Load reads SessionID from it, Print refills it, and RunSP reads it; grid double-clicks
    ''' overwrite iReturn, EntryID, ObjectID and AccountID until the next Print sets them again.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Khai báo thủ tục"

    ''' <summary>
    ''' Loads the saved band layout for this menu; columns are auto-populated only when that layout
    ''' supplied none.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim clsLayout As New JS_BandLayout
        With clsLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        ' Two parent bands are inserted at band positions 3 and 4, and the existing bands
        ' grdBand3–5 and grdBand6–8 are nested under them, so those named bands must exist in the
        ' loaded layout.
        Dim grdBand1 As New JS_HeaderBand
        grdBand1.Caption = "Tiền hạch toán"
        Dim grdBand2 As New JS_HeaderBand
        grdBand2.Caption = "Tiền nguyên tệ"

        dgbGrid.Bands.Add(grdBand1)
        dgbGrid.Bands.Add(grdBand2)
        dgbGrid.Bands.MoveTo(3, grdBand1)
        dgbGrid.Bands.MoveTo(4, grdBand2)

        With grdBand1
            .Children.Insert(0, dgbGrid.Bands.Item("grdBand3"))
            .Children.Insert(1, dgbGrid.Bands.Item("grdBand4"))
            .Children.Insert(2, dgbGrid.Bands.Item("grdBand5"))
        End With

        With grdBand2
            .Children.Insert(0, dgbGrid.Bands.Item("grdBand6"))
            .Children.Insert(1, dgbGrid.Bands.Item("grdBand7"))
            .Children.Insert(2, dgbGrid.Bands.Item("grdBand8"))
        End With
    End Sub
    ''' <summary>
    ''' The branch, account and object pickers must each pass DataSave, or nothing is run.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub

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
            ' Only grid mode (2) sends IsReturn as True to the procedure.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            ' The aging value from nudAged (30 by default) goes to the procedure as @iAged.
            .iReport = nudAged.Value
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjectListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' RunSP shows the error message of any exception and returns False. The run then stops, and the
        ' grid keeps its previous data source.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present the filter panel auto-hides to give the grid room; on an empty
                ' result it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' If the form name has no "_frm", the pivot file name is the form name
                    ' unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table whose name is built from the same JS_OutputName
                    ' that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDebtAged2]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure call succeeds and yields a table; any exception is
    ''' shown and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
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
                ' This list filter is fixed and does not follow any picker.
                .SqlParaAdd("@ListID", "3%")
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Sự kiện"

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
            ' Only unlocked, non-parent accounts with iAccount 3 whose ID starts with '3' or a
            ' higher character are offered.
            .Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount=3))"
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
        ' Only Date2 is sent to the procedure; Date1 reaches the pivot and the printed report
        ' alone.
        AP_PeriodDate1.Date2 = Today
        nudAged.Value = 30

        Grid()

        ' Handlers are added on each load, so every button press maps to one Print mode.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks do nothing; negative row handles (group rows) are skipped as well.
        If e.Clicks <= 1 Then Exit Sub
        If e.Clicks > 1 And e.RowHandle >= 0 Then
            ' Option Compare Text makes these field-name matches case-insensitive.
            Select Case e.Column.FieldName
                Case "AccountID", "ObjectID"
                    ParaFR.iReturn = 2
                    ParaFR.EntryID = ""
                    ' AccountID or ObjectID opens the ledger for that row's object and account;
                    ' RefID opens the debt ledger for that entry with "%" for object and account.
                    ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                    ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                    DM_Print.DM_APLedger(ParaFR)
                Case "RefID"
                    ParaFR.iReturn = 2
                    ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                    ParaFR.ObjectID = "%"
                    ParaFR.AccountID = "%"
                    DM_Print.DM_APDebtLedger(ParaFR)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Matches on the column's Name, not its FieldName. A due date of yesterday gives DateDiff −1
    ''' and is drawn in Tomato; today gives 0 and stays plain.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DueDate"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If DateDiff(DateInterval.Day, Today, dr("DueDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region

End Class
