' Each of the three print bar buttons calls Print with a mode: 1 prints, 2 shows the grid and 3
' opens a pivot. Print first stores the category and machine choices under ParaFR.SessionID, then
' fills ParaFR and runs ReportProc, which returns the rows. ReportProc is overridable, so a
' derived screen reuses all of this with another procedure. The pivot then reads the table
' z<OutputName>_<ReportProc>.
Option Compare Text
Imports Welvotro.FR
Imports Welvotro.Libs

''' <summary>
''' Capacity of the machine categories day by day over a period (menu MM56): capacity, load already
''' scheduled and capacity left, from MM_rptMacCateCap. Grid, pivot or printed report.
''' </summary>
Public Class MM_rptMacCateCap
    ''' <summary>
    ''' A new empty table is made before each run. If RunSP fails, the grid keeps whatever it was
    ''' last bound to.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Built in code and added in Me_Load.
    ''' </summary>
    Private Property AP_PeriodDate1 As New AP.AP_PeriodDate With {.Dock = DockStyle.Top}

    ''' <summary>The report's procedure; it also names the pivot's output table.</summary>
    Protected Overridable ReadOnly Property ReportProc As String
        Get
            Return "MM_rptMacCateCap"
        End Get
    End Property

    ''' <summary>
    ''' The layout is keyed on MenuID, so each menu that opens this screen keeps its own layout.
    ''' Columns are filled in automatically only when no saved layout gave any.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = .Columns.Count <= 0
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(_iReturn As Byte)
        If Not AP_MacCate.DataSave Then Exit Sub
        If Not AP_Machine.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .BranchID = JS_BranchID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .OptionText = AP_MacCate.TextSelected & AP_Machine.TextSelected
        End With
        DataList = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataList
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when rows came back, so an empty result leaves
                ' the filters open to change.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                MenuFR.PivotShow(New FR_clsPivot With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Text,
                    .PivotFile = Name,
                    .Date1 = ParaFR.Date1,
                    .Date2 = ParaFR.Date2,
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_" & ReportProc & "]"})
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = ReportProc
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            Return DataList IsNot Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SendToBack makes WinForms dock it first, so it sits above the other top-docked controls.
        DockPanel1_Container.Controls.Add(AP_PeriodDate1)
        AP_PeriodDate1.SendToBack()
        ' The chosen categories and machines are kept under the report's session.
        With AP_MacCate.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EMC"
            .FilterID = "EMC"
            .Except = "(IsLocked=0)"
        End With
        With AP_Machine.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EMM"
            .FilterID = "EMM"
            .Except = "(IsLocked=0)"
        End With
        Grid()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
End Class
