' Runs a filtered item report whose output is chosen by a mode byte. Me_Load must run first,
' because it points each filter picker at its list, sets each picker's restriction and wires the
' three print bar buttons. Each button calls Print with its mode, and Print checks every picker,
' fills the shared ParaFR and calls RunSP. The stored procedure's table then goes to the grid
' (mode 2); mode 3 opens a pivot, and any other mode, including 1, goes to the report viewer.
' Double-clicking a grid row opens either the item card or the row's source document.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR
Public Class MZ_rptItemF
    Inherits JS_Form
    ''' <summary>
    ''' Replaced on every Print and filled by RunSP; only grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the row double-click, which overwrites iReturn and ItemID;
    ''' SessionID is read here but never set in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Load dataGrid
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill
        Dim bandLayout As New Welvotro.Libs.JS_BandLayout
        With bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Layout runs first, so columns are generated from the data only when no saved band
            ' layout supplied any, leaving a saved layout intact.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' The first picker whose DataSave fails stops the print before ParaFR changes or any query
        ' runs; hidden color and size pickers are still checked.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_JobListed.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_ColorListed1.DataSave() Then Exit Sub
        If Not AP_SizeListed1.DataSave() Then Exit Sub
        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' Joins menu and report option with a dot, so report option 2 gives the menu ID
            ' followed by ".2".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .BranchID = AP_Branch1.Text
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .JobID = AP_JobListed.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The procedure receives IsReturn as true only in grid mode; print and pivot both send
            ' false.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            ' Selected texts are concatenated in picker order with no separator added.
            .OptionText = AP_Branch1.TextSelected & AP_JobListed.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so nothing is displayed.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows returned the filter panel is hidden so the grid has the screen; an
                ' empty result keeps it open for changing filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.Hidden
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table named from the same JS_OutputName that RunSP
                    ' passes as @OutputName, not DataDetail; an output name "A" gives
                    ' [zA_MZ_tmpItemF2].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MZ_tmpItemF2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Returns True only when the procedure yields a non-Nothing table; any exception is shown in a
    ''' message box and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Ok As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptItemF"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
                If DataDetail IsNot Nothing Then _Ok = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Ok
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_JobListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            ' Item groups are limited to unlocked entries with iItem 7, 8 or 9; the item picker
            ' below uses the same condition.
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8,9)))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem IN (7,8,9))"
        End With
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size pickers show only when setup enables those dimensions.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on double clicks over data rows; negative row handles are skipped.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Select Case e.Column.Name
                Case "ItemID", "ItemName1", "UM1Name"
                    ' These values stay on the shared ParaFR until the next Print overwrites them.
                    ParaFR.iReturn = 2
                    ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
                    MZ_Print.MZ_RealCard(ParaFR)
                Case Else
                    Dim menuAllowed As New JS_MenuAllow
                    With menuAllowed
                        ' Any other column opens the source document, using the row's TransID as
                        ' the menu and DocumentID as the entry.
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                    End With
                    AP.AP_Menu.MenuMdi(menuAllowed)
            End Select

        End If
    End Sub
End Class
