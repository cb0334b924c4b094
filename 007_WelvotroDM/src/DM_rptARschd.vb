' Runs an accounts-receivable schedule report from a set of filter pickers and shows the result as
' a printed report, a bound grid or a pivot view. Me_Load configures the pickers and grid and
' wires the print-bar buttons, each of which calls Print with a mode number. Print validates and
' saves the pickers, copies their values into ParaFR, and calls RunSP, which sends ParaFR to the
' stored procedure and fills DataDetail. Grid cells are then highlighted by date rules, and
' double-clicking a PrmDate cell opens a dialog for that row.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data

Public Class DM_rptARschd
    ''' <summary>
    ''' Replaced with a new empty table before each run, then overwritten by RunSP. It is the grid's
    ''' data source in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Filled by Print and read by RunSP and the report viewer. Its SessionID must already be set
    ''' before Me_Load, because every picker copies it.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#Region "Shared"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved band layout supplied none.
            ' Otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub DateCol()
        Dim iLayout As New Libs.JS_BandLayout
        With iLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
        End With
        ' Passes today, the chosen end date and a decimal unbound column type to the layout
        ' helper, then hides the band. It runs on each grid refresh, before the new table is
        ' bound.
        iLayout.DateColAdd(Today, AP_PeriodDate1.Date2, False, UnboundColumnType.Decimal, "Q", -1, -1, True, 4)
        dgbGrid.HideBand()
    End Sub
    Private Function BefRun() As Boolean
        ' Rejects an end date earlier than today. For example, if today is the 10th and the end
        ' date is the 9th, DateDiff gives -1 and the run stops. An end date equal to today gives 0
        ' and passes.
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) < 0 Then
            AP.Func.AP_ShowAlertPanel("Lịch in đến ngày phải sau ngày hiện tại.")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' iReturn selects the output: 2 is the grid, 3 is the pivot, and any other value (the print
    ''' button passes 1) is the printed report.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' The checks run in order and stop at the first failure, so later pickers are not saved
        ' once an earlier one fails.
        If Not BefRun() Then Exit Sub
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_ObjGrpList.DataSave() Then Exit Sub
        If Not AP_ObjectListed1.DataSave() Then Exit Sub
        If Not AP_StaffList1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Date1 is always yesterday. It is not sent to the stored procedure and is only passed
            ' on to the report and pivot.
            .Date1 = DateAdd(DateInterval.Day, -1, Today)
            .Date2 = AP_PeriodDate1.Date2

            ' BranchID is sent empty; the branch choice travels only through IsBranch.
            .BranchID = ""
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .StaffID = AP_StaffList1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode, so the stored procedure is told whether rows are being
            ' returned for the grid.
            .IsReturn = iReturn = 2

            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optAP.Value
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_ObjGrpList.TextSelected + AP_ObjectListed1.TextSelected + AP_StaffList1.TextSelected

        End With
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                DateCol()
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim iPivot As New FR.FR_clsPivot
                With iPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot layout file from the form name, so for example a name
                    ' "X_frmY" becomes "X_rptY".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same output name that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_DM_tmpARschd2]"
                End With
                FR.FR_MenuFR.PivotShow(iPivot)
            Case Else : FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region
#Region "Run SP"

    ''' <summary>
    ''' Any exception is shown to the user and reported as False. True only means a table came back, and
    ''' that table may have no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False if the call throws or returns Nothing.
        Dim iBoolean As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptARschd"
                ' The server object is shared through Libs.JS_Common, so parameters from a
                ' previous command are cleared before new ones are added.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then iBoolean = True
        Catch ex As Exception
            AP.Func.AP_ShowAlertPanel(ex.Message)
        End Try

        Return iBoolean
    End Function

#End Region
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
        End With

        With AP_AcctListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLA"
                .FilterID = "CLA"
                ' Limits accounts to unlocked, non-parent accounts whose ID starts with a
                ' character up to '2' and whose iAccount is 3.
                .Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount=3))"
            End With
        End With

        With AP_ObjGrpList
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLOG"
                .FilterID = "CLOG"
            End With
        End With

        With AP_ObjectListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO"
                .FilterID = "CLO"
                ' Limits the object picker to customers.
                .Except = "(IsCustomer=1)"
            End With
        End With

        With AP_StaffList1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLOS"
                ' The staff picker uses its own list ID but the object filter ID, restricted to
                ' employees.
                .FilterID = "CLO"
                .Except = "(IsEmployee=1)"
            End With
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' When iSPC is 2, the user cannot pick staff and the report is fixed to the logged-in
        ' user's ID.
        If MenuAllow.iSPC = 2 Then
            AP_StaffList1.Enabled = False
            AP_StaffList1.Text = Libs.JS_Common.JS_LoginID
        End If

        ' The handlers are attached only after the pickers and grid are set up, so a click cannot
        ' run Print before loading has finished.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click over a data row; group rows have negative handles and are
        ' skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' Option Compare Text makes this field-name match case-insensitive.
                Select Case e.Column.FieldName
                    Case "PrmDate"
                        Dim iDtr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                        With New DM_frmDebtPrm
                            .MenuAllow = MenuAllow.Clone
                            .DebtType = "AR"
                            .DebtID = iDtr.Item("DebtID")
                            .RefID = iDtr.Item("RefID")
                            .DebtObjName = iDtr.Item("ObjectName1")
                            .InvRemark = iDtr.Item("InvRemark")
                            .RefDate = iDtr.Item("RefDate")
                            .DebtDate = iDtr.Item("DebtDate")
                            .DueDate = iDtr.Item("DueDate")
                            .PrmDate = iDtr.Item("PrmDate")
                            ' The dialog is modal, so Dispose runs only after the user closes it.
                            .ShowDialog()
                            .Dispose()
                        End With
                End Select
            End If
        End If
    End Sub
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Matches on the column's Name rather than its FieldName, so these rules depend on the
        ' layout keeping those column names.
        Select Case e.Column.Name
            Case "DueDate"
                Dim drData As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' The due date is shown red when the PrmDate is later than the due date. For
                ' example, a due date of the 5th and a PrmDate of the 8th give 3, which is above
                ' 0.
                If DateDiff(DateInterval.Day, CDate(drData.Item("DueDate")), CDate(drData.Item("PrmDate"))) > 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case "PrmDate"
                Dim drData As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' The PrmDate is shown red once it is earlier than today.
                If DateDiff(DateInterval.Day, Today, CDate(drData.Item("PrmDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case "OverDue"
                Dim drData As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Any positive OverDue value is shown red.
                If e.CellValue > 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

End Class
