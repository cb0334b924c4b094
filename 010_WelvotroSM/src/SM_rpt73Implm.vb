' Shows a date-bounded report as a grid, a pivot or a printed report. Each of the three print-bar
' buttons leads to one Print call. Print checks the period, saves the list pickers and copies
' their values into ParaFR, then runs the SM_rpt73Implm stored procedure through JS_SVR. Grid
' output builds date and stage columns from a temp table named with JS_OutputName and binds
' RptData. Option Compare Text makes string comparisons here, such as the column-name Select Case,
' case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.WM
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Public Class SM_rpt73Implm
    Inherits JS_Form
    ''' <summary>
    ''' Holds the stored procedure's result; Print replaces it before each run and binds it to the
    ''' grid in grid mode.
    ''' </summary>
    Private Property RptData As DataTable = New DataTable
    ''' <summary>
    ''' Public, so callers can read or preset the parameters; Print overwrites most fields on each
    ''' run, while SessionID is only read.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    Private Sub DynCol()
        Dim dtStage As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DISTINCT StageID, StageName1 FROM [tempdb]..[z" + JS_OutputName + "_SM_tmp73Implm5] ORDER BY StageID"
            .SqlParaClear()
            dtStage = .ReturnDataTable()
        End With

        ' Two captions passed to DynColAdd with each stage returned by the query above.
        Dim strHead As String() = {"Nhu cầu", "Thực hiện"}
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            ' Adds columns over the ParaFR period, which BefPrint limits to a span of at most 31
            ' days.
            .DateColAdd(ParaFR.Date1, ParaFR.Date2, False, UnboundColumnType.Decimal, "Q", -1, -1, True, 3)
            .DynColAdd(dtStage, "StageID", "StageName1", UnboundColumnType.Decimal, "Q", True, 0, strHead)
        End With
        dgbGrid.HideBand()
    End Sub
    ''' <summary>
    ''' Called once from Me_Load, after the period control is loaded.
    ''' </summary>
    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill
        '------------------------------------------------
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '------------------------------------------------
        With Me.dgbGrid
            .ViewCaption = "KẾ HOẠCH GIAO HÀNG"
            ' Columns are generated from the data source only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        '---------------------------------------------------------
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            ' The chosen value becomes ParaFR.iReport and is passed as @iObject.
            .Value = 1
        End With
        '---------------------------------------------------------
        With optSM
            .ItemClear()
            .ItemAdd(1, "Tất cả", "In tất cả KHGH trong kỳ")
            .ItemAdd(2, "Chưa đóng", "Chỉ in KHGH trong kỳ, còn đang mở")
            ' The default is 2, and the chosen value becomes ParaFR.iFilter, passed as @iSM.
            .Value = 2
        End With
    End Sub
    Private Function BefPrint() As Boolean
        ' Counts days from Date1 to Date2: 1 to 31 of a month gives 30, which passes; 1 January to
        ' 2 February gives 32, which is rejected.
        If DateDiff(DateInterval.Day, Me.AP_PeriodDate1.Date1, Me.AP_PeriodDate1.Date2) > 31 Then
            JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch nhận hàng trong vòng 30 ngày.", "Thông báo . . .")
            Return False
        End If
        Return True
    End Function
    Private Sub Print(ByVal iReturn As Byte)
        ' Each check stops the run before ParaFR or RptData is touched. The pickers are saved in
        ' order, so a failure in an earlier one skips the later saves.
        If Not Me.BefPrint() Then Exit Sub
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_SMListed1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_StageListed1.DataSave() Then Exit Sub
        '------------------------------------------------
        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .EntryID = AP_SMListed1.Text
            .SOID = AP_SOListed1.Text
            .StageID = AP_StageListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid output, and sent to the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .iFilter = Me.optSM.Value
            .iReport = Me.optObj.Value
            ' Joins the selected texts of four pickers; the stage picker is not included.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SMListed1.TextSelected + AP_SOListed1.TextSelected
        End With

        ' Cleared first so an earlier result is not bound if this run fails.
        RptData = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                Call DynCol()
                dgcGrid.DataSource = RptData
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when the result has rows, leaving it open for
                ' changing criteria on an empty result.
                If Me.dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file name from the form name. Strings.Replace compares in
                    ' binary mode by default, so "_frm" must match exactly.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the procedure's output table named with JS_OutputName, so it needs
                    ' RunSP to have run first.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_SM_tmp73Implm2]"
                End With
                Call FR_MenuFR.PivotShow(pivot)
            ' Covers Print(1) from the print button.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the call ends without an exception and the returned table is not
    ''' Nothing; an empty table still counts as success. Exceptions are shown in a message box and
    ''' yield False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt73Implm"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@SMID", ParaFR.EntryID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@iSM", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                RptData = .ReturnDataTable()
            End With
            If RptData IsNot Nothing Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Configures the five pickers with the session, the menu and the list codes. The Except
    ''' filters limit the object list to rows with IsCustomer=1 and the stage list to rows with
    ''' IsLocked=0.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '----------------------------
        With Me.AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
        End With
        '----------------------------
        With Me.AP_SMListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SM"
            .Listed.FilterID = "SM"
        End With
        '----------------------------
        With Me.AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
        End With
        '----------------------------
        With Me.AP_StageListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad, so the start date always opens as today, whatever DataLoad restored.
        AP_PeriodDate1.Date1 = Today()
        Call IniGrid()

        ' Handlers are attached once per form load and pass 1, 2 or 3 to Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow below is used only for real rows.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                With Me.dgbGrid
                    '-----------------------------------
                    Dim drI As DataRow = .GetDataRow(e.RowHandle)
                    ' Rows with a quantity of zero or less are never highlighted.
                    If drI("QtyUM1SR") <= 0 Then Exit Sub
                    '-----------------------------------
                    Dim gtPeriodic = DateDiff(DateInterval.Day, Today(), drI("DevDate"))
                    If gtPeriodic < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End With
        End Select
    End Sub
End Class
