' Builds an accounts-payable schedule from the chosen filters and shows it as a printed report, a
' grid or a pivot view. Print checks the end date, saves each filter control, fills ParaFR and
' calls RunSP, which runs a stored procedure into DataDetail. Grid mode then calls DateCol, which
' adds one column per day from yesterday to the end date and stores the first column's name in
' OverDueCol so that CustomDrawCell can tint it. Option Compare Text makes the string Select Case
' matches below case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP.Func

Public Class DM_rptAPschd
#Region "Variable"
    ''' <summary>
    ''' Set by DateCol on each grid run; CustomDrawCell compares column names against it.
    ''' </summary>
    Private Property OverDueCol As String = ""
    ''' <summary>
    ''' Replaced before each run and then by RunSP's returned table, which becomes the grid's data
    ''' source.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region
#Region "Grid"
    'Ini grid.
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BGLayout As JS_BandLayout = New JS_BandLayout
        With BGLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '.................................................
        With dgbGrid
            ' Columns are generated from the data only when the saved band layout produced none,
            ' so a stored layout takes precedence.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub DateCol()
        Dim BGLayout As JS_BandLayout = New JS_BandLayout
        With BGLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
        End With
        ' The first day column is yesterday; for example, with today the 10th, the 9th becomes the
        ' column captioned as overdue.
        Dim OverDueDate As Date = DateAdd(DateInterval.Day, -1, Today)
        OverDueCol = JS_Funs.JS_Date2Col(OverDueDate)
        ' Adds unbound decimal columns from OverDueDate through the chosen end date, matching the
        ' day range that Print sends in ParaFR.Date1 and Date2.
        BGLayout.DateColAdd(OverDueDate, AP_PeriodDate1.Date2, False, UnboundColumnType.Decimal, "Q")
        dgbGrid.HideBand()
        dgbGrid.Columns(OverDueCol).Caption = "Quá hẹn"
    End Sub
#End Region
#Region "Run"
    Private Function BefRun() As Boolean
        ' A negative difference means the end date is before today, so today itself passes; with
        ' today the 10th and an end date of the 9th, the difference is -1 and the run stops.
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) < 0 Then
            AP_ShowAlertPanel("Lịch in đến ngày phải sau ngày hiện tại.")
            Return False
        End If
        Return True
    End Function
    'Print or show grid.
    'iReturn: 1 - Print;
    '         2 - Grid;
    '         3 - Pivot;
    Private Sub Print(iReturn As Byte)
        ' Each check must succeed in this order, and the first failure stops the run before any
        ' parameters are filled.
        If Not BefRun() Then Exit Sub
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_ObjGrpList.DataSave() Then Exit Sub
        If Not AP_ObjectListed1.DataSave() Then Exit Sub
        If Not AP_StaffList1.DataSave() Then Exit Sub
        '.................................................
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' The start date is fixed to yesterday rather than read from the form, so it lines up
            ' with the first column added by DateCol.
            .Date1 = DateAdd(DateInterval.Day, -1, Today)
            .Date2 = AP_PeriodDate1.Date2
            ' No branch ID is sent; branch scope travels through IsBranch.
            .BranchID = ""
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .StaffID = AP_StaffList1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP passes it to the procedure as @IsReturn.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optAP.Value
            .iReport = 0
            ' Joins the selected text of every filter, in a fixed order, into one string for the
            ' report.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_ObjGrpList.TextSelected + AP_ObjectListed1.TextSelected + AP_StaffList1.TextSelected
        End With
        '.................................................
        DataDetail = New DataTable
        '.................................................
        If Not RunSP() Then Exit Sub
        '.................................................
        Select Case iReturn
            Case 2
                DateCol()
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim PivotClass As FR_clsPivot = New FR_clsPivot
                With PivotClass
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form's Name with "_frm" replaced by "_rpt"
                    ' regardless of case; a Name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt", 1, -1, CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName, so RunSP must run first.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpAPschd2]"
                End With
                '...........................................
                FR_MenuFR.PivotShow(PivotClass)
            Case Else
                '.................................................
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Returns False when the call throws or yields no table. Any exception is shown in an alert
    ''' panel, and Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bResult As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptAPschd"
                ' JS_SVR is shared, so earlier parameters are cleared before this call's
                ' parameters are added.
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
                .SqlParaAdd("@OutputName", JS_OutputName)
                '................................................
                DataDetail = .ReturnDataTable
            End With
            '................................................
            If Not DataDetail Is Nothing Then bResult = True
        Catch ex As Exception
            AP_ShowAlertPanel(ex.Message)
        End Try
        Return bResult
    End Function
#Region "Form Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' Each filter control is bound to this session and menu, with a list ID and filter ID
            ' choosing its source.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '..................Filter....................
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Offers only unlocked leaf accounts whose ID starts with "3" or higher and whose
            ' iAccount is 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount=3))"
        End With
        '.................................................
        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With
        '.................................................
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' The object list is limited to vendors; the staff list below is limited to employees.
            .Listed.Except = "(IsVendor=1)"
        End With
        '.................................................
        With AP_StaffList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOS"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
        End With
        '...................Date....................
        AP_PeriodDate1.DataLoad()
        '...................Grid....................
        IniGrid()
        ' When iSPC is 2, the staff filter is locked to the logged-in user, so the run covers only
        ' that user.
        If Me.MenuAllow.iSPC = 2 Then
            AP_StaffList1.Enabled = False
            AP_StaffList1.Text = JS_LoginID
        End If
        '...................PrintBar................
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
#End Region

#Region "Event"
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double clicks act, and only on data rows, since group rows have negative handles.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        '.................................................
        Dim Row As DataRow
        ' Matches the column's FieldName; only the promise-date column opens the dialog.
        Select Case e.Column.FieldName
            Case "PrmDate"
                Row = dgbGrid.GetDataRow(e.RowHandle)
                '.................................................
                Dim DebtForm As DM_frmDebtPrm = New DM_frmDebtPrm
                With DebtForm
                    .MenuAllow = MenuAllow.Clone
                    .DebtType = "AP"
                    .DebtID = Row("DebtID") 'Debt ID.
                    .RefID = Row("RefID")
                    .DebtObjName = Row("ObjectName1")
                    .InvRemark = Row("InvRemark")
                    .RefDate = Row("RefDate")
                    .DebtDate = Row("DebtDate")
                    .DueDate = Row("DueDate")
                    .PrmDate = Row("PrmDate")
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        '.................................................
        If e.RowHandle < 0 Then Exit Sub
        '.................................................
        Dim Row As DataRow
        ' Matches the column's Name, not its FieldName as the click handler does.
        Select Case e.Column.Name
            Case "DueDate"
                Row = dgbGrid.GetDataRow(e.RowHandle)
                '.................................................
                If DateDiff(DateInterval.Day, Row("DueDate"), Row("PrmDate")) > 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case "PrmDate"
                Row = dgbGrid.GetDataRow(e.RowHandle)
                '.................................................
                If DateDiff(DateInterval.Day, Today, Row("PrmDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            ' Every cell in yesterday's column, the one captioned as overdue, is tinted without a
            ' row check.
            Case OverDueCol
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub
#End Region

End Class
