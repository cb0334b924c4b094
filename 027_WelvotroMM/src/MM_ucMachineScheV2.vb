' Shows a master-detail schedule grid, with one row per machine carrying per-day quantity columns
' and that machine's item rows beneath it, all fetched for the MacCateID, Date1 and Date2 filters.
' IniGrid must run first to apply the saved layouts and attach the date and total bands. DataLoad
' then rebuilds the day columns, loads both tables through one stored procedure, relates them on
' MachineID and binds them. Cell painting colours each day against the machine's DayMax, and
' DataSave writes the checked machines to a selected list.
Option Compare Text
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class MM_ucMachineScheV2
    ''' <summary> Filter </summary>
    Public Property MacCateID As String
    ''' <summary> Filter </summary>
    Public Property Date1 As Date
    ''' <summary> Filter </summary>
    Public Property Date2 As Date
    ''' <summary> Filter </summary>
    Public Property WorkDay As Decimal
    ''' <summary> Filter </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Rebuilt on each DataLoad: table 0 holds machine rows and table 1 holds item rows, linked by
    ''' the relation named MacCateID.
    ''' </summary>
    Private Property PlanSet As DataSet
    Private Property MacData As DataTable
    Private Property ItemData As DataTable
    ''' <summary>
    ''' Band filled with one column per day by ReGrid1; IniGrid sets its caption and adds it to
    ''' dgvPlan1, so IniGrid must run before the first DataLoad.
    ''' </summary>
    Private Property grdBandDate As New JS_HeaderBand
    Public ReadOnly Property CheckedCount() As Integer
        Get
            Return dgvPlan1.CheckSelection.SelectedCount
        End Get
    End Property
    ''' <summary>
    ''' Date of the focused day column, or Date1 when no column is focused or the focused column's
    ''' name fails the same eight-character, numeric-prefix test the draw handlers use.
    ''' </summary>
    Public ReadOnly Property MoveDate As Date
        Get
            If dgvPlan1.FocusedColumn Is Nothing Then Return Date1
            If dgvPlan1.FocusedColumn.Name.Length <> 8 Then Return Date1
            If Not IsNumeric(dgvPlan1.FocusedColumn.Name.Substring(0, 4)) Then Return Date1
            Return JS_Col2Date(dgvPlan1.FocusedColumn.Name)
        End Get
    End Property
    Public Sub IniGrid()
        dgcPlan.Dock = DockStyle.Fill
        '-----------------------
        With New JS_BandedLayout
            .GridID = "MSV3"
            .BandedGrid = dgvPlan1
            .Layout()
        End With
        '-----------------
        With grdBandDate
            .Caption = "Lịch khác đã xếp"
            .VisibleIndex = 2
        End With
        Dim grdBand2 As New JS_HeaderBand
        With grdBand2
            .Caption = "Tổng lịch"
            .VisibleIndex = 3
            .Columns.Add(dgvPlan1.Columns("PlanQty"))
        End With
        '-----------------------
        With dgvPlan1
            .IsCustomSelection = True
            .BandFixed.Columns("ColumnSelection").ColVIndex = 0
            .BandFixed.Caption = "Máy sản xuất"
            .BandScroll.Caption = "Năng lực"

            .Bands.Add(grdBandDate)
            .Bands.Add(grdBand2)
        End With
        '-----------------------
        With New JS_GridLayout
            .GridID = "MSV4"
            .GridView = dgvPlan2
            .GridLayout()
        End With
    End Sub
    Private Sub ReGrid1()
        ' Clears the previous day columns so that a new Date1 to Date2 range replaces the old
        ' columns instead of adding to them.
        grdBandDate.Columns.Clear()
        With New JS_BandedLayout
            .GridID = "MSV3"
            .BandedGrid = dgvPlan1
            '-------------------------
            .BandDate = grdBandDate
            .DateColAdd(Date1, Date2, False, UnboundColumnType.Decimal, "Q", 0, -1, True)
        End With
    End Sub
    Private Sub ReGrid2()
        With New JS_GridLayout
            .GridID = "MSV4"
            .GridView = dgvPlan2
            '-------------------------
            .DateColAdd(Date1, Date2, False, UnboundColumnType.Decimal, "Q", 0, -1, True)
        End With

    End Sub
    Public Sub DataLoad()
        ReGrid1()
        ReGrid2()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheV_Get2"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            ' The same procedure is called twice: @IsItem 0 returns the machine rows and @IsItem 1
            ' returns the item rows.
            .SqlParaAdd("@IsItem", 0)
            .SqlParaAdd("@OutputName", JS_OutputName)
            MacData = .ReturnDataTable()
        End With
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheV_Get2"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@IsItem", 1)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With
        '''''''''''''''''''''''''''
        JS_FixNull(MacData)
        JS_FixNull(ItemData)
        PlanSet = New DataSet
        PlanSet.Tables.Clear()
        PlanSet.Tables.Add(MacData)
        PlanSet.Tables.Add(ItemData)
        PlanSet.Relations.Clear()
        Dim col1 As DataColumn = PlanSet.Tables(0).Columns("MachineID")
        Dim col2 As DataColumn = PlanSet.Tables(1).Columns("MachineID")
        ' The relation name must match the LevelTree node key below so that dgvPlan2 shows each
        ' machine's item rows as its detail.
        PlanSet.Relations.Add("MacCateID", col1, col2)

        dgcPlan.DataSource = PlanSet.Tables(0)
        dgcPlan.ForceInitialize()
        ' The node is added only when missing, so repeated DataLoad calls do not register the
        ' detail view twice.
        If dgcPlan.LevelTree.Nodes("MacCateID") Is Nothing Then dgcPlan.LevelTree.Nodes.Add("MacCateID", dgvPlan2)
        dgvPlan2.ViewCaption = "Chi tiết mặt hàng"
        dgvPlan1.BestFitColumns()
        dgvPlan2.BestFitColumns()
        '--- FIX ---------
        For Each MyRow As DataRow In MacData.Rows
            ' Example: DayMax 200 and WorkDay 5 give MacCap 1000; with PlanQty 800, EmptyCap is
            ' 200.
            MyRow("MacCap") = MyRow("DayMax") * WorkDay
            MyRow("EmptyCap") = MyRow("MacCap") - MyRow("PlanQty")
        Next
    End Sub
    Public Function DataSave() As Boolean
        With New CZ_clsSelectedList
            .MenuID = "MS"
            .SessionID = SessionID
            ' DataDel runs once before the loop. Each checked machine is then added with an empty
            ' MRowID and its MachineID as EntryID, and the result of DataSave is returned.
            .DataDel()
            For Each Row As DataRow In dgvPlan1.CheckSelection.SelectedRows
                .MRowID = ""
                .EntryID = Row("MachineID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
    Private Sub HightLight(_Row As DataRow, e As RowCellCustomDrawEventArgs)
        Dim _Date As Date = JS_Col2Date(e.Column.Name)
        ' With VB's default first day of the week, weekday 1 is Sunday, and only on that day do
        ' cells with zero or negative values turn dark gray.
        If DatePart(DateInterval.Weekday, _Date) = 1 Then
            If e.CellValue > 0 Then
                ' A value more than 5% above the machine's daily maximum turns red: with DayMax
                ' 100, a value of 106 is red and 105 is green. With no row passed, every positive
                ' value is green.
                If (_Row IsNot Nothing AndAlso e.CellValue > (_Row("DayMax") * 1.05)) Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                Else
                    e.Appearance.BackColor = Color.Green
                    e.Appearance.BackColor2 = Color.Green
                End If
            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Appearance.BackColor2 = Color.DarkGray
            End If
        Else
            If e.CellValue > 0 Then
                If (_Row IsNot Nothing AndAlso e.CellValue > (_Row("DayMax") * 1.05)) Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                Else
                    e.Appearance.BackColor = Color.Green
                    e.Appearance.BackColor2 = Color.Green
                End If
            End If
        End If
    End Sub
    Private Sub dgvPlan1_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvPlan1.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        ' Only columns whose names have eight characters and a numeric first four are treated as
        ' day columns; all other columns keep the default painting.
        If e.Column.Name.Length <> 8 Then Return
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Return
        Dim _Row As DataRow = dgvPlan1.GetDataRow(e.RowHandle)
        HightLight(_Row, e)
    End Sub

    Private Sub dgvPlan2_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvPlan2.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        If e.Column.Name.Length <> 8 Then Return
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Return
        Dim _Row As DataRow = dgvPlan2.GetDataRow(e.RowHandle)
        ' Detail rows pass no DataRow, so their cells get no capacity check.
        HightLight(Nothing, e)
    End Sub

    Private Sub dgvPlan2_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgvPlan2.PopupMenuShowing
        ' Hands the event to the view's MenuShowing to build the right-click menu.
        dgvPlan2.MenuShowing(e)
    End Sub
End Class
