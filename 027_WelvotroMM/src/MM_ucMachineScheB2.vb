' User control that lists the machines for one plan in a banded grid, lets the user tick machines,
' and saves the ticked machine IDs under a session. IniGrid builds the fixed bands and must run
' first, because it adds grdBandDate to the grid. Each DataLoad then refills that band with one
' column per date from Date1 to Date2, fetches rows from a stored procedure and binds them. The
' draw handler shades the date columns that fall on a Sunday.
Imports Welvotro.Libs

Public Class MM_ucMachineScheB2
    Public Property MPMRowID As String
    Public Property PlanRow As DataRow
    Public Property Date1 As DateTime
    Public Property Date2 As DateTime
    Public Property SessionID As String

    Private Property MacData As DataTable

    ''' <summary>
    ''' Shared between IniGrid, which adds it to the grid, and ReGrid, which fills its columns.
    ''' </summary>
    Private Property grdBandDate As JS_HeaderBand = New JS_HeaderBand
    ''' <summary>
    ''' Number of rows currently ticked in the grid's checkbox selection, the same rows DataSave
    ''' writes.
    ''' </summary>
    Public ReadOnly Property SelectedCount As Integer
        Get
            With Me
                Return .dgvStep2.CheckSelection.SelectedCount
            End With
        End Get
    End Property
    Public Sub IniGrid()
        With Me
            .dgcStep2.Dock = DockStyle.Fill
            Dim cls As JS_BandedLayout = New JS_BandedLayout
            With cls
                .GridID = "MSB1"
                .BandedGrid = Me.dgvStep2
                .Layout()
            End With

            Dim grbSup As JS_HeaderBand = New JS_HeaderBand
            With grbSup
                .Caption = "Thời gian SX ước tính"
                .VisibleIndex = 2
                .Columns.Add(Me.dgvStep2.Columns("EstiHour"))
                .Columns.Add(Me.dgvStep2.Columns("EstiDay"))
            End With

            With grdBandDate
                .Caption = "Lịch khác đã xếp"
                .VisibleIndex = 3
            End With

            Dim grbSum As JS_HeaderBand = New JS_HeaderBand
            With grbSum
                .Caption = "Tổng cộng"
                .VisibleIndex = 4
                .Columns.Add(Me.dgvStep2.Columns("PlannedQty"))
            End With

            With .dgvStep2
                .IsCustomSelection = True

                ' Puts the selection checkbox column first in the fixed band.
                .BandFixed.Columns.Item("ColumnSelection").ColVIndex = 0
                .BandFixed.Caption = "Máy sản xuất"
                .BandScroll.Caption = "Năng lực máy"

                .Bands.Add(grbSup)
                .Bands.Add(Me.grdBandDate)
                .Bands.Add(grbSum)
                .BestFitColumns()
            End With
        End With
    End Sub
    Private Sub ReGrid()
        ' Cleared first so that calling DataLoad again with a new date range does not add columns
        ' on top of the old ones.
        Me.grdBandDate.Columns.Clear()
        Dim cls As JS_BandedLayout = New JS_BandedLayout
        With cls
            .GridID = "MSB1"
            .BandedGrid = Me.dgvStep2
            .BandDate = Me.grdBandDate
            .DateColAdd(Date1, Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True)
        End With
    End Sub
    Public Sub DataLoad()
        ReGrid()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheB_Get1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", "")
            .SqlParaAdd("@MPMRowID", MPMRowID)
            .SqlParaAdd("@ViewI3ID", PlanRow("ViewI3ID"))
            .SqlParaAdd("@PlanDate1", Date1)
            .SqlParaAdd("@PlanDate2", Date2)
            .SqlParaAdd("@MasterQty", Me.PlanRow("MasterQty"))
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The result is kept in MacData and becomes the grid's data source below.
            MacData = .ReturnDataTable()
        End With
        Me.dgcStep2.DataSource = Me.MacData
        Me.dgvStep2.BestFitColumns()
        ' Rebinding replaces the rows, so earlier ticks are cleared rather than carried over to
        ' the new data.
        Me.dgvStep2.CheckSelection.ClearSelection()
    End Sub
    Public Function DataSave() As Boolean
        With New AP.CZ_clsSelectedList
            .MenuID = "MS"
            .SessionID = Me.SessionID
            ' Runs once before the loop, which then adds one entry for each ticked row.
            .DataDel()
            For Each dr As DataRow In Me.dgvStep2.CheckSelection.SelectedRows
                ' Reset on every pass so that each added entry starts with an empty MRowID.
                .MRowID = ""
                .EntryID = CStr(dr("MachineID"))
                .DataAdd()
            Next
            ' The method returns whatever Boolean the list's own save returns.
            Return .DataSave
        End With
    End Function

    Private Sub dgvStep2_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvStep2.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Only columns whose name is eight characters long and starts with four digits are treated
        ' as date columns and converted by JS_Col2Date.
        If e.Column.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
        Dim dd As DateTime = Libs.JS_Funs.JS_Col2Date(e.Column.Name)
        ' With the default first day of week, DatePart returns 1 for Sunday, and DayOfWeek.Sunday
        ' is 0, so 0 + 1 matches only Sunday.
        If DatePart(DateInterval.Weekday, dd) = DayOfWeek.Sunday + 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub
End Class
