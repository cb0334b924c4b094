' Collects report filters (department, category, model, production line, machine, shift, item and
' a period), runs one stored procedure with them, and shows the result as a printed report, a grid
' or a pivot. The three print bar buttons call Print with mode 1, 2 or 3. Print checks each filter
' control, fills ParaFR and calls RunSP, which puts the procedure's table in DataRpt. Me_Load must
' run first: it sets up the lookup lists, the period and the grid layout, and wires the button
' handlers.
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class YP_rpt31Ended
    Inherits JS_Form
    ''' <summary>
    ''' Replaced with a fresh table on every Print and then by RunSP's result; the grid binds to it
    ''' only in mode 2.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Carries the filters into RunSP and the report viewer; its SessionID is read by Me_Load and
    ''' RunSP but is not set in this class.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the stored band layout produced none, so a
            ' saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' iReturn picks the output: 2 is the grid, 3 is the pivot, and any other value (1 from
    ''' ClickPrint) is the printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The first filter control whose DataSave fails ends Print before ParaFR is touched or the
        ' procedure runs.
        If Not AP_DepartListed1.DataSave Then Exit Sub
        If Not AP_CateListed1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_MacListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Only Date2 reaches the procedure, as @WorkDate; Date1 is used only by the report
            ' viewer and the pivot.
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
            ' True only in grid mode; it is sent to the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The six filter captions are joined in this order with no separator.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' DataRpt is cleared before the run; if RunSP fails, Print stops on the next line.
        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2 ' Grid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 ' Pivot
                Dim Pivot As New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt"; a name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp31Ended]"
                End With
                FR_MenuFR.PivotShow(Pivot)
            Case Else ' Print
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Function RunSP() As Boolean
        ' The result becomes True only when ReturnDataTable gives back a table that is not
        ' Nothing.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Ended"
                ' Earlier parameters are cleared so the call carries exactly these eleven.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' Several ParaFR fields carry other meanings here: ObjGrpID holds the category,
                ' AccountID the model, ItemGrpID the production line, ObjectID the machine and
                ' EntryID the shift.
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
            ' Any exception is shown and leaves the result False, so Print stops without showing the
            ' report, grid or pivot.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Each lookup uses one list code as both ListID and FilterID, and an Except expression
        ' that limits it to unlocked rows. Machines must also have IsCap=1, and items are limited
        ' to iItem 7 or 8.
        With AP_DepartListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADD"
                .FilterID = "ADD"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_CateListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EMC"
                .FilterID = "EMC"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_Model1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EML"
                .FilterID = "EML"
                ' Here IsLocked is qualified with the alias M.
                .Except = "(M.IsLocked=0)"
            End With
        End With
        With AP_ProdLine1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EMG"
                .FilterID = "EMG"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_MacListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EEL"
                .FilterID = "EEL"
                .Except = "((IsLocked=0) AND (IsCap=1))"
            End With
        End With
        With AP_ItemListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLI"
                .FilterID = "CLI"
                .Except = "(iItem IN (7,8))"
            End With
        End With
        AP_PeriodDate1.DataLoad()
        ' The period end is set to today after DataLoad, replacing whatever DataLoad set.
        AP_PeriodDate1.Date2 = Today
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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
        ' Cells without a column and rows with a negative handle, such as group rows, keep their
        ' default look.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case "DevDate"
                ' A DevDate earlier than today gives a negative day difference and turns the cell
                ' tomato. For example, yesterday gives -1, while today gives 0 and stays plain.
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select

    End Sub
End Class
