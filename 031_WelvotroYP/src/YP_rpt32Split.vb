' Collects report filters, runs the stored procedure YP_rpt32Split through JS_SVR, and shows the
' result in one of three ways. Me_Load sets up each filter list with the session, menu, list code
' and condition, prepares the grid, and wires the print bar's three buttons to Print with 1, 2 or
' 3. Print checks the lists, fills ParaFR, and calls RunSP, which reads ParaFR and stores the
' table in DataRpt. Mode 2 binds DataRpt to the band grid, mode 3 opens a pivot over a table named
' from JS_OutputName, and mode 1 passes ParaFR to the report viewer.
Imports System.Windows.Forms

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class YP_rpt32Split
    ''' <summary>
    ''' Holds the table from the latest RunSP. Print resets it to an empty table before each run,
    ''' and only grid mode binds it.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Property ParaFR As New Libs.JS_ParaFR
    ''' <summary>
    ''' Applies the band layout saved for this menu ID. It also loads the report list for the same
    ''' ID.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oGrid As New Libs.JS_BandLayout
        With oGrid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        oGrid = Nothing
        With dgbGrid
            ' Columns are generated from the data only when the layout added none. For example, a
            ' layout with 0 columns gives True, and one with 5 columns gives False, so saved
            ' columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        With AP_ucReportList1
            .ReportID = Me.MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' The checks run in order, and the first list whose DataSave returns False ends the print
        ' before any parameter is set.
        If AP_DepartListed1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        ' Gathers the filter values that RunSP and the viewers read. BranchID is left empty and
        ' iData is zero.
        Dim oPara As Libs.JS_ParaFR = ParaFR
        With oPara
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' True only in grid mode, and also sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2) '// Show in Grid, not Report FR
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .ReportRowID = AP_ucReportList1.RptMRowID
            ' Joins each list's selected text in a fixed order to describe the chosen filters.
            .OptionText = AP_DepartListed1.TextSelected _
                        & AP_CateListed1.TextSelected _
                        & AP_Model1.TextSelected _
                        & AP_ProdLine1.TextSelected _
                        & AP_MacListed1.TextSelected _
                        & AP_ItemListed1.TextSelected
        End With
        oPara = Nothing
        DataRpt = New DataTable
        ' RunSP shows any exception in a message and returns False, so a failed call ends here
        ' after that message.
        If RunSP() = False Then Exit Sub
        ' Grid mode also switches to the grid tab. The filter dock panel auto-hides only when at
        ' least one row came back.
        If iReturn = 2 Then
            dgcGrid.DataSource = DataRpt
            dgbGrid.ExpandAllGroups()
            tabGrid.SelectedTabPage = pageGrid
            If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
            Exit Sub
        End If
        ' Pivot mode reads the table whose name is built from JS_OutputName, the same value sent
        ' to the procedure as @OutputName. For a form named YP_rpt32Split, the Replace finds no
        ' "_frm" and leaves the name unchanged.
        If iReturn = 3 Then
            Dim oPivot As New FR.FR_clsPivot
            With oPivot
                .MenuID = Me.MenuAllow.MenuID
                .PivotTitle = Me.Text
                .PivotFile = Replace(Name, "_frm", "_rpt")
                .Date1 = ParaFR.Date1
                .Date2 = ParaFR.Date2
                .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp32Split1]"
            End With
            FR.FR_MenuFR.PivotShow(oPivot)
            Exit Sub
        End If
        ' Report mode stops when the report list reports a validation error.
        If AP_ucReportList1.IsErrorValidated = True Then Exit Sub
        FR.FR_MenuFR.ReportShow(ParaFR)
    End Sub

    ''' <summary>
    ''' Returns True whenever ReturnDataTable gives a table, even one with no rows. A Nothing result
    ''' gives False, and an exception gives False after its message is shown.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim Res As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt32Split"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            If DataRpt Is Nothing Then
                Return Res
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return Res
    End Function

    ''' <summary>
    ''' Each list's Except condition narrows its entries. Most lists show only unlocked rows,
    ''' machines must also have IsCap=1, and items are limited to iItem 7 or 8.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With Me.AP_PeriodDate1
            .DataLoad()
            ' Overrides the end date after DataLoad, so the period always ends today when the form
            ' opens.
            .Date2 = Today
        End With
        IniGrid()
        ' The print bar events are routed to Print only after the lists and grid are set up.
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
    ''' <summary>
    ''' Only data cells of the two quantity columns are tinted. Group rows with negative handles and
    ''' all other columns keep the default look.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case Else
        End Select
    End Sub
End Class
