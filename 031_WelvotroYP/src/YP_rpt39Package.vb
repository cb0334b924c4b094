' Report form that gathers a period, branch, department and employee selection and runs the
' YP_rpt39Package stored procedure with them. The print bar's three buttons all funnel into Print:
' 1 for the report, 2 for the grid, 3 for the pivot. Print checks the pickers, copies their values
' into ParaFR, and reloads DataRpt through RunSP. It then shows the result in the chosen mode.
' Me_Load must configure the pickers and wire the buttons before any of this can run.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports Welvotro.FR.FR_MenuFR

Public Class YP_rpt39Package
    Inherits JS_Form

    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill

        Dim cIniBand As New JS_BandLayout
        With cIniBand
            ' The saved layout keyed by this grid ID is applied to dgbGrid before the options
            ' below are set.
            .GridID = "YP39P"
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        With Me.dgbGrid
            ' Columns are auto-created from the data only when the layout defined none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker must save its selection; the first failure stops Print before ParaFR is
        ' changed.
        If Not Me.AP_Branch1.DataSave() Then Return
        If Not Me.AP_Depart1.DataSave() Then Return
        If Not Me.AP_EmpList1.DataSave() Then Return

        With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = Me.AP_Branch1.Text
            .DepartID = Me.AP_Depart1.Text
            .StaffID = Me.AP_EmpList1.Text
            ' IsReturn is True only for the grid button: Print(2) gives True, while Print(1) and
            ' Print(3) give False.
            .IsReturn = (iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .OptionText = Me.AP_Branch1.TextSelected + Me.AP_Depart1.TextSelected + Me.AP_EmpList1.TextSelected
        End With

        ' DataRpt is reset before the run, so a failed RunSP never leaves earlier rows behind.
        Me.DataRpt = New DataTable

        If Not RunSP() Then Return

        Select Case iReturn
            Case 2
                Me.dgcGrid.DataSource = Me.DataRpt
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel is auto-hidden only when rows came back, so an empty result
                ' keeps the filters in view.
                If Me.dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim clsFR As New FR.FR_clsPivot
                With clsFR
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt", for
                    ' example "A_frm1" becomes "A_rpt1".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp39Weave]"
                End With
                PivotShow(clsFR)
            Case Else
                ReportShow(Me.ParaFR)
        End Select

    End Sub

    Public Function RunSP() As Boolean
        RunSP = False

        ' Any exception is shown to the user and RunSP returns False, so Print stops.
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt39Package"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
                .SqlParaAdd("@Date1", Me.ParaFR.Date1)
                .SqlParaAdd("@Date2", Me.ParaFR.Date2)
                .SqlParaAdd("@DepartID", Me.ParaFR.DepartID)
                .SqlParaAdd("@EmpID", Me.ParaFR.StaffID)
                ' Only the first three characters of MenuID are sent; a shorter MenuID throws, and
                ' the Catch below reports it.
                .SqlParaAdd("@TransID", Me.MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@IsReturn", Me.ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                Me.DataRpt = .ReturnDataTable()
            End With
            ' A Nothing result from ReturnDataTable leaves RunSP False.
            If Not Me.DataRpt Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.AP_Branch1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With Me.AP_Depart1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With Me.AP_EmpList1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' The employee list also receives the filter text "(IsQuited=0)", while the department
            ' list gets an empty one.
            .Listed.Except = "(IsQuited=0)"
        End With

        Me.AP_PeriodDate1.DataLoad()
        Me.IniGrid()
        ' Handlers are attached only after the pickers and the grid are set up, so a click always
        ' finds them ready.
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        ' Negative row handles are skipped so that only data rows are shaded.
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            ' Both gradient colours are set to the same value, so these two columns get a flat
            ' highlight.
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
#Region "Property"

    Private Property DataRpt As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region

End Class
