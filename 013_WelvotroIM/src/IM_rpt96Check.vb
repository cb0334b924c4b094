' Serves as a filter-and-output screen for an inventory check report. On load it points each
' filter picker at its list, loads the period and sets up the grid. Every print-bar button then
' calls Print, which saves the filters, copies them into ParaFR, runs the stored procedure through
' RunSP and shows the result as a grid, a pivot or a report. ParaFR and DataDetail are the state
' these methods share, and RunSP depends on ParaFR being filled first.
Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common


Public Class IM_rpt96Check
    Inherits JS_Form

    ''' <summary>
    ''' Replaced by each RunSP call; only the grid output binds to it, while the pivot and report
    ''' outputs read their data elsewhere.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Its SessionID is never assigned in this class, yet Me_Load and RunSP both read it, so it
    ''' must already be set when the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#Region "Grid"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim layout As New JS_BandLayout
        With layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated automatically only when the band layout added none, so a
            ' layout stored for this menu is not replaced.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "Print"
    Private Sub Print(ByVal iReturn As Byte)
        ' The first filter whose DataSave fails ends the whole print before ParaFR is changed or
        ' the procedure runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_TransListed.DataSave() Then Exit Sub
        If Not AP_Store.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_Color.DataSave() Then Exit Sub
        If Not AP_Size.DataSave() Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .StoreID = AP_Store.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_Color.Text
            .SizeID = AP_Size.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only an option value of exactly 1 counts as checked; RunSP sends this flag as
            ' @IsRemain.
            .IsChecked = IIf(AP_Option21.Value = 1, True, False)
            ' True only for the grid button, so ClickPivot (3) and ClickPrint (1) both send
            ' @IsReturn as False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 3
            .iFilter = 1 'Static in ra
            ' Joins the selected-text of the seven pickers in a fixed order without adding
            ' separators.
            .OptionText = AP_Branch1.TextSelected & AP_TransListed.TextSelected & AP_Store.TextSelected & AP_ItemGrpListed1.TextSelected _
                & AP_ItemListed1.TextSelected & AP_Color.TextSelected & AP_Size.TextSelected
        End With

        ' A failed or exception-raising run stops all three output modes; an empty table still
        ' counts as success.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides itself only when rows came back, so an empty result
                ' leaves the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide

            Case 3 'Pivot
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The file name comes from the form name, e.g. a form named X_frmY yields
                    ' X_rptY.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table named after JS_OutputName, the same value RunSP
                    ' sends as @OutputName, so it shows whatever that procedure run left there.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp96Check2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)

            Case Else 'Report
                FR.FR_MenuFR.ReportShow(ParaFR)

        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a non-Nothing table; any exception is shown in
    ''' a message box and yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt96Check"
                ' Clearing first keeps parameters from a previous command on the shared JS_SVR
                ' object out of this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@IsRemain", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return bRunSP
    End Function
#End Region

#Region "Control: Me"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' Limits the transaction list to entries flagged IsInventory=1.
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_Store
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            ' Limits the store list to entries flagged IsConfirm=1.
            .Listed.Except = "(IsConfirm=1)"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_Color
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
        End With

        With AP_Size
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
        End With

        ' Loads the period before any button can be clicked, since Print reads PeriodID and both
        ' dates from it.
        AP_PeriodDate1.DataLoad()

        'Grid
        IniGrid()

        'PrintBar
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

    ''' <summary>
    ''' Codes go 1 report, 2 grid, 3 pivot; Print sends any value other than 2 or 3 to the report
    ''' viewer.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
#End Region

End Class
