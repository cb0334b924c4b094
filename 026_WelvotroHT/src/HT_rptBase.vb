' Runs one stored procedure per report screen and shows its result as a grid, a pivot or a printed
' report. Print first checks the branch, department and employee pickers and copies the filters
' into ParaFR. RunSP then calls the procedure named after the concrete class and keeps the
' returned table in DataFR. iReturn picks the output: 2 binds DataFR to the banded grid, 3 opens a
' pivot over the session's temp table, and any other value hands ParaFR to the report viewer. Load
' sets up the pickers and then attaches the three print-bar buttons, which differ only in the
' iReturn they pass.
Imports Welvotro.Libs
Imports Welvotro.AP
''' <summary>
''' Shared body of the HT report screens that only differ by title: a filter panel (period, branch,
''' department, employee), JS_PrintBar and a grid. Each report calls the procedure named after its
''' class (e.g. HT_rptTimeOverT), which fills [z&lt;OutputName&gt;_HT_tmp&lt;Name&gt;].
''' </summary>
Public Class HT_rptBase
    Public Property ParaFR As New JS_ParaFR
    Private Property DataFR As DataTable = New DataTable

    Public Sub New()
        InitializeComponent()
        ' Name takes the runtime type's name, so each subclass gets its own Name, which Print also
        ' passes as the pivot file.
        Name = Me.GetType().Name
    End Sub

    ''' <summary>The part of the class name after "HT_rpt", used for the temp table.</summary>
    Private ReadOnly Property RptName As String
        Get
            ' Mid is 1-based, so starting at 7 skips the six characters of "HT_rpt":
            ' HT_rptTimeOverT gives "TimeOverT".
            Return Mid(Me.GetType().Name, 7)
        End Get
    End Property

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are created from the data only when the saved layout defines none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        AP_BranchList.IsBranch = True
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker's DataSave must succeed; the first False stops the print before ParaFR is
        ' touched.
        If AP_BranchList.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is True only for the grid output (2).
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 1
            .iReturn = iReturn
            ' The three pickers' selected texts are joined with no separator.
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected
        End With

        DataFR = New DataTable()
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2  'Grid
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3  'PivotGrid
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the temp table the procedure filled, not DataFR, so RunSP
                    ' must have succeeded first.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HT_tmp" & RptName & "]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the call throws (after showing its message) or returns Nothing; an empty
    ''' table still counts as success.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = Me.GetType().Name
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                ' The pivot's temp-table name is built from the same JS_OutputName, so both refer
                ' to one table.
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataFR = .ReturnDataTable()
            End With
            If DataFR IsNot Nothing Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return bReturn
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_BranchList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Print(1) reaches the Case Else branch and opens the report viewer.
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
End Class
