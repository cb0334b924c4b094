' Builds a filter form that sends the chosen period and picker selections to the YP_rpt37Other
' stored procedure and shows the result in one of three ways: a printed report, a read-only grid
' or a pivot view. Me_Load configures the pickers, loads the period and lays out the grid, then
' wires the print bar buttons. Each button calls Print with a mode, Print fills the shared ParaFR,
' RunSP fills DataRpt from ParaFR, and Print then shows DataRpt or hands ParaFR to the report or
' pivot viewer.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class YP_rpt37Other
    Inherits JS_Form
    Private Property DataRpt As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' Applies the saved band layout, then lets the grid build its own columns from the data only
    ''' when the layout added none.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '***************************************************************
        Dim ly As New JS_BandLayout
        With ly
            .GridID = "YP37O"
            .BandGrid = dgbGrid
            .Layout()
        End With
        '***************************************************************
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' iReturn selects the output: 1 is the report, 2 is the grid, 3 is the pivot. Any other value
    ''' also goes to the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker must accept its current value. The first one that fails stops the run before
        ' ParaFR or the grid is changed.
        If Not AP_Branch1.DataSave Then Return
        If Not AP_Depart1.DataSave Then Return
        If Not AP_EmpList1.DataSave Then Return
        If Not AP_SeriesListed1.DataSave Then Return
        If Not AP_ProductListed1.DataSave Then Return
        If Not AP_StepListed1.DataSave Then Return
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .ItemGrpID = AP_SeriesListed1.Text
            .ItemID = AP_ProductListed1.Text
            .StageID = AP_StepListed1.Text
            ' The procedure gets IsReturn True only for grid mode.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins the shown selection text of the six pickers in picker order, with no separator
            ' added here.
            .OptionText = AP_Branch1.TextSelected + AP_Depart1.TextSelected + AP_EmpList1.TextSelected +
                          AP_SeriesListed1.TextSelected + AP_ProductListed1.TextSelected + AP_StepListed1.TextSelected
        End With
        ' Clears the previous result before the new run.
        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when rows came back. With an empty result
                ' it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim ly As New FR_clsPivot
                With ly
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name, so "YP_frm37Other" gives
                    ' "YP_rpt37Other". A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_YP_tmp37Other]"
                End With
                FR_MenuFR.PivotShow(ly)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ' Thực hiện stored
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt37Other"
                ' Clears the parameters from any earlier command before adding this run's set.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@SeriesID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ProductID", ParaFR.ItemID)
                .SqlParaAdd("@StepID", ParaFR.StageID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                ' Takes the first three characters of the menu ID, so "ABCD" gives "ABC". An ID
                ' shorter than three characters throws, and the catch below reports it.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            ' Returns True only when a table came back. Any exception leaves RunSP False, and
            ' Print then shows no report; the error message is shown to the user.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ' Main ***********************************************************
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '**************************************************************
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '**************************************************************
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        '**************************************************************
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With
        '**************************************************************
        With AP_SeriesListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLID"
            .Listed.FilterID = "CLID"
            .Listed.Except = "(IsLocked=0)"
        End With
        '**************************************************************
        With AP_ProductListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8)))"
        End With
        '**************************************************************
        With AP_StepListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMJ"
            .Listed.FilterID = "CLXMJ"
            .Listed.Except = "(IsLocked=0)"
        End With
        '**************************************************************
        AP_PeriodDate1.DataLoad()
        ' The grid layout is applied before any button can run Print and bind data to the grid.
        IniGrid()
        ' The handlers are attached here at load rather than with Handles, so the buttons only
        ' reach Print after the pickers are set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub
    ''' <summary>
    ''' The three handlers differ only in the mode passed to Print.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
End Class
