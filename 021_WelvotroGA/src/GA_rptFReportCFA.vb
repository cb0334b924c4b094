' Produces an analysis report from a stored procedure named by the form's Name, shown either as a
' printed report, a grid with a pivot, or a separate pivot window. Me_Load prepares the branch
' picker, the period list and the saved layouts, and wires the print bar's Print, Grid and Pivot
' buttons to Print with 1, 2 and 3. Print validates the period and branch choices, fills ParaFR
' and calls RunSP, which sends those values as parameters and keeps the returned table in
' DataList. The mode number then decides whether DataList goes to the grid and pivot, a pivot
' window is opened, or ParaFR goes to the report viewer.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports DevExpress.XtraCharts

''' <summary>
''' Analysis report (GA98) over the procedure named after the screen. GA_rptFReportIX1 and GA_rptFReportIX2 are this
''' screen under their own name, caption and pivot table.
''' </summary>
Public Class GA_rptFReportCFA
    Inherits JS_Form

    ''' <summary>
    ''' Replaced by each RunSP and bound to both the pivot and the grid in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable                  'Luu tru report chinh
    ''' <summary>
    ''' Its SessionID is handed to the branch picker in Me_Load and to the procedure, and Print
    ''' refills its other fields on every call.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR                   'Luu tru report truyen vao Fast report
    ''' <summary>The table the procedure fills for the pivot, after z&lt;OutputName&gt;_.</summary>
    Protected Property PivotTable As String = "GA_tmpFReportACF2"

    ''' <summary>
    ''' Pivot and grid layouts are restored by MenuAllow.MenuID. Columns are generated from the data
    ''' only when the restored layout defined none.
    ''' </summary>
    Private Sub Grid()
        '-Format Chart
        Dim oPivot As New AP_PivotLayout
        With oPivot
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With
        With PivotGridControl1.OptionsView
            .ShowColumnGrandTotals = False
            .ShowRowGrandTotals = False
        End With
        '-Format Grid
        dgcGrid.Dock = DockStyle.Fill
        Dim oGrid As New JS_GridLayout
        With oGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .GridLayout()
        End With
        With dgvGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' An invalid period or a False from the branch picker's DataSave stops Print before the
        ' procedure runs.
        If AP_PeriodList1.IsErrorValidate() Then Return
        If Not AP_Branch1.DataSave Then Return
        '-
        With ParaFR
            .iReport = optForm.Value
            .iFilter = optPeriod.Value
            .MenuID = MenuAllow.MenuID
            ' The report id joins the menu id and the period option, so menu "M" with optPeriod 2
            ' gives "M2".
            .ReportID = MenuAllow.MenuID & .iFilter.ToString
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .IsBranch = AP_Branch1.IsBranch
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With
        '-
        If Not RunSP() Then Return
        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList
                dgcGrid.DataSource = DataList
                dgvGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible when the
                ' result is empty.
                If dgvGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim oci As New FR_clsPivot
                With oci
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "U1" and the default PivotTable this reads "SELECT * FROM
                    ' [zU1_GA_tmpFReportACF2]"; RunSP sends the same output name to the procedure.
                    .PivotStr = "SELECT * FROM [" & "z" & JS_OutputName & "_" & PivotTable & "]"
                End With
                MenuFR.PivotShow(oci)
            Case Else
                ' Mode 1 and any other value open the report viewer with ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        RunSP = False
        ' Any error is shown to the user and returns False, so Print stops.
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' The procedure name is the form's Name, so each subclass runs its own procedure
                ' through this same code.
                .SqlText = Name
                ' Clears parameters left on JS_SVR by any earlier command before adding this one's
                ' nine.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iPeriod", ParaFR.iFilter)
                .SqlParaAdd("@iForm", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            '-Dropdown
            If Not DataList Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '-Danh mục Đơn vị
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodList1.DataLoad()
        Grid()
        ' The handlers are attached in Load rather than with Handles, and Print receives the mode
        ' number from each one.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
End Class
