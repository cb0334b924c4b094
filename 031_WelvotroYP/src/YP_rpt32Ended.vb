' Runs a production-report query and shows the result as a printed report, an in-form grid or a
' pivot view. On load, the form sets up each filter picker and the period, lays out the grid, and
' wires the print bar's three buttons to Print with modes 1, 2 and 3. Print first checks every
' filter, then copies the filters into ParaFR. RunSP passes those values to the stored procedure
' and fills DataRpt, and the mode then picks how DataRpt is shown.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs

Public Class YP_rpt32Ended

    Private Property DataRpt As New DataTable
    Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim ojbLayout As New JS_BandLayout
        With ojbLayout
            ' The grid layout is keyed by the menu ID, so each menu keeps its own saved band
            ' layout.
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are created from the data source only when the layout step left the grid
            ' with no columns, so a saved layout is not overwritten.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#Region "Print"
    ''' <summary>
    ''' iReturn selects the output. 2 binds the grid, 3 opens the pivot, and any other value, such
    ''' as 1 from ClickPrint, shows the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Any filter whose DataSave returns False stops Print before ParaFR or the query is
        ' touched, and the checks run in this order.
        If Not Me.AP_DepartListed1.DataSave Then Exit Sub
        If Not Me.AP_CateListed1.DataSave Then Exit Sub
        If Not Me.AP_Model1.DataSave Then Exit Sub
        If Not Me.AP_ProdLine1.DataSave Then Exit Sub
        If Not Me.AP_MacListed1.DataSave Then Exit Sub
        If Not Me.AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = Me.AP_DepartListed1.Text
            .ObjGrpID = Me.AP_CateListed1.Text
            ' Generic ParaFR fields carry report-specific filters. AccountID holds the model,
            ' ItemGrpID the production line, ObjectID the machine and EntryID the shift, as RunSP
            ' maps them to @ModelID, @ProdLineID, @MachineID and @ShiftCode.
            .AccountID = Me.AP_Model1.Text
            .ItemGrpID = Me.AP_ProdLine1.Text
            .ObjectID = Me.AP_MacListed1.Text
            .EntryID = CStr(optShift.EditValue)
            .ItemID = Me.AP_ItemListed1.Text
            ' IsReturn is True only in grid mode, and it is sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .OptionText = Me.AP_DepartListed1.TextSelected + Me.AP_CateListed1.TextSelected + Me.AP_Model1.TextSelected + Me.AP_ProdLine1.TextSelected _
            + Me.AP_MacListed1.TextSelected + Me.AP_ItemListed1.TextSelected
        End With
        ' The table is reset so a failed run cannot leave the previous result bound.
        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                Me.dgcGrid.DataSource = DataRpt
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If Me.dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim ojbPivot As New Welvotro.FR.FR_clsPivot
                With ojbPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Replace starts at position 1 and swaps every "_frm" in the form name; for
                    ' example, "YP_frm32" becomes "YP_rpt32", and a name without "_frm" stays
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", 1)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp32Ended1]"
                End With
                Welvotro.FR.FR_MenuFR.PivotShow(ojbPivot)
            Case Else
                Welvotro.FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt32Ended"
                ' JS_SVR is shared, so earlier parameters are cleared before this call adds its
                ' own.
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
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            ' Any table that is not Nothing counts as success, even with no rows. An exception
            ' leaves the result False, shows its message, and Print stops.
            If Not DataRpt Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        With Me.AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            ' Each picker uses one code for both its list and its filter, and Except limits the
            ' choices shown.
            .Listed.ListID = "ADD" : .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With Me.AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMC" : .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With

        With Me.AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EML" : .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With Me.AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMG" : .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        With Me.AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EEL" : .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With Me.AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI" : .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        Me.AP_PeriodDate1.DataLoad()
        ' Date2 is set after DataLoad, so the period always ends today, whatever DataLoad loaded.
        Me.AP_PeriodDate1.Date2 = Today
        IniGrid()
        ' The handlers are attached once here and not through Handles, so the buttons only reach
        ' Print after Load has set up the filters.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#Region "clickPrint"
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are non-data rows, such as group rows, and are left with their
        ' default look.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
                ' BackColor2 matches BackColor so any gradient fill stays one solid colour.
                e.Appearance.BackColor2 = System.Drawing.Color.LightGoldenrodYellow
        End Select
    End Sub

End Class
