' Collects filter choices for a report, runs the stored procedure YP_rpt31Split with them, and
' shows the result as a grid, a pivot or a printed report. Me_Load sets up the list pickers and
' the grid, then routes the three print-bar buttons to Print with modes 1, 2 and 3. Print checks
' every picker, copies the choices into ParaFR and then calls RunSP, which reads ParaFR, so ParaFR
' must be filled first. The pivot query reads a table whose name holds the same JS_OutputName that
' RunSP passes as @OutputName.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports Libs = Welvotro.Libs
Public Class YP_rpt31Split
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Replaced on each Print run and bound to the grid in mode 2.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Filled by Print and read by RunSP; its SessionID is not set in this class but is read on
    ''' load and for each run.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '=====Load Layout Grid=====
        Dim zBand As New Libs.JS_BandLayout With {.GridID = MenuAllow.MenuID,
                                                         .BandGrid = dgbGrid}
        zBand.Layout()
        ' Columns are generated only when the saved band layout brought none, so a stored layout
        ' is not replaced.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
        '=====Load Report=====
        With AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub
    '========================================================
    Private Sub Print(iReturn As Byte)
        ' The first picker whose DataSave fails stops the run before ParaFR changes, so the values
        ' from the last run are kept.
        If AP_DepartListed1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        '=====Ghi du lieu=====
        With ParaFR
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
            .EntryID = CStr(optShift.EditValue)
            .ItemID = AP_ItemListed1.Text
            ' Only grid mode (2) sends True; print (1) and pivot (3) send False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .ReportRowID = AP_ucReportList1.RptMRowID
            ' The six picker summaries are joined in this order with no separator added here.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With
        '=====Get data=====
        DataRpt = New DataTable
        ' RunSP returns False on any exception or a Nothing table. An exception is shown as a
        ' message, and the grid keeps the rows from the previous run.
        If Not RunSP() Then Exit Sub
        ' Mode 2 shows the grid, 3 the pivot, and any other value, such as 1 from ClickPrint, the
        ' report.
        Select Case iReturn
            Case 2 'Return Grid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
            Case 3 'Return Pivot
                Dim zPivot As New FR.FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text                                                                      'Tựa đề báo cáo
                    ' Replacing "_frm" with "_rpt" turns "YP_frm31Split" into "YP_rpt31Split"; a
                    ' Name with no "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "A" this becomes SELECT * FROM [zA_YP_tmp31Split].
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_YP_tmp31Split]"
                End With
                FR.FR_MenuFR.PivotShow(zPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' Stays False unless a table object comes back.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Split"
                ' Clears parameters left on the shared command object before this call's eleven
                ' are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only the end date goes to the procedure; Date1 reaches only the pivot and the
                ' report through ParaFR.
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The ParaFR fields are reused under other names: ObjGrpID is the machine
                ' category, AccountID the model, ItemGrpID the production line, ObjectID the
                ' machine and EntryID the shift.
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            ' The error is shown to the user and RunSP returns False.
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Each picker gets the session, the menu, a list code and an Except filter before it is used.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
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
            ' The machine list keeps only unlocked rows that also have IsCap=1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad, so today's date is the end date the form opens with.
        AP_PeriodDate1.Date2 = Today
        IniGrid()
        ' The handlers are added only after the grid is set up, so a click cannot reach Print
        ' before then.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Cells with no column or a negative row handle, such as group rows, keep the default
        ' look.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        '================================================================
        Select Case e.Column.FieldName
            Case "QtyUM1"
                ' Both colours are the same, so QtyUM1 cells get a flat background with no
                ' gradient.
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
End Class
