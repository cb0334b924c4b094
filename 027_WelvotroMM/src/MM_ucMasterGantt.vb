' Shows a Gantt-style grid for the master record in MRowID, with one column per day. IniGrid
' builds the fixed bands and adds the shared date band to the view. DataLoad runs a stored
' procedure, takes the date range from the first row, calls ReGrid to rebuild the day columns in
' that band, and then binds the data. Day cells are coloured by their value and weekday. A left
' double-click on an editable row opens a date dialog, saves the new DevDate2 and reloads the
' whole grid.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class MM_ucMasterGantt

#Region " Properties "
    Public Property MenuAllow As JS_MenuAllow
    Public Property MRowID As String
    ''' <summary>
    ''' Both dates start at today and change only when a load returns rows, so an empty result keeps
    ''' the previous range.
    ''' </summary>
    Private Property Date1 As Date = Today()
    Private Property Date2 As Date = Today()
    Private Property ItemData As DataTable
    ''' <summary>
    ''' This one band instance is shared: IniGrid adds it to the view once, and ReGrid clears and
    ''' refills its columns on every load.
    ''' </summary>
    Private Property grdBandDate As New JS_HeaderBand
#End Region
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Gantt1"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With

        ' The range is read from the first row only; every other row is assumed to share it.
        If ItemData.Rows.Count > 0 Then
            Date1 = ItemData.Rows.Item(0).Item("Date1")
            Date2 = ItemData.Rows.Item(0).Item("Date2")
        End If

        ' The day columns are rebuilt before the data is rebound, so BestFitColumns sizes the new
        ' columns as well.
        ReGrid()

        dgcItem.DataSource = ItemData
        dgvItem.BestFitColumns()
    End Sub

    Private Function DevSave(_Row As DataRow) As Boolean
        ' The row's edited DevDate2 is committed locally before the server call is made.
        _Row.AcceptChanges()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Gantt2"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@SOMRowID", _Row.Item("SOMRowID"))
            .SqlParaAdd("@ViewI3ID", _Row.Item("ViewI3ID"))
            .SqlParaAdd("@DevDate", _Row.Item("DevDate2"))
            ' The click handler reloads the grid only when this returns True.
            Return .ExecNonQuery
        End With
    End Function

#Region "Grid"
    Public Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill

        'Ma trận danh sách trường hiểu thị
        Dim _BandedLayout = New JS_BandedLayout
        With _BandedLayout
            .GridID = "MPG"
            .BandedGrid = dgvItem
            .Layout()
        End With

        'Band thời gian thực hiện
        Dim grdBand As New JS_HeaderBand
        With grdBand
            .Caption = "Thời gian thực hiện"
            .VisibleIndex = 2
            .Columns.Add(dgvItem.Columns("DevDate1"))
            .Columns.Add(dgvItem.Columns("DevDate2"))
            .Columns.Add(dgvItem.Columns("QtyUM1"))
            .Columns.Add(dgvItem.Columns("WorkDay"))
        End With

        Dim _grdBandDate = grdBandDate
        With _grdBandDate
            .Caption = "Chi tiết lịch"
            .VisibleIndex = 3
        End With

        With dgvItem
            .BandFixed.Caption = "Đơn hàng, nhóm hàng"
            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(grdBand)
            .Bands.Add(_grdBandDate)
        End With
    End Sub

    Private Sub ReGrid()
        grdBandDate.Columns.Clear()

        Dim _BandedLayout = New JS_BandedLayout
        With _BandedLayout
            .GridID = "MPG"
            .BandedGrid = dgvItem
            .BandDate = grdBandDate
            .DateColAdd(Date1, Date2)
        End With
    End Sub
#End Region

#Region "Event Grid"
    Private Sub dgvItem_CustomDrawCell(sender As Object,
        e As RowCellCustomDrawEventArgs) Handles dgvItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Only day columns are painted: their names are eight characters long and start with four
        ' digits, which is the form JS_Col2Date turns into a date.
        If e.Column.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub

        Dim _Date As Date = JS_Col2Date(e.Column.Name)
        ' On Sundays, cells with a value are green and empty ones are dark gray. On other days,
        ' only cells with a value greater than zero get a colour.
        If DatePart(DateInterval.Weekday, _Date) = vbSunday Then
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.Green
                e.Appearance.BackColor2 = Color.Green
            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Appearance.BackColor2 = Color.DarkGray
            End If
        Else
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.Green
                e.Appearance.BackColor2 = Color.Green
            End If
        End If

    End Sub

    Private Sub dgvItem_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvItem.RowCellClick
        If e.Clicks <> 2 Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        ' Both add and edit rights are required, not just one of them.
        If Not MenuAllow.IsAdd OrElse Not MenuAllow.IsEdit Then Exit Sub

        Dim _Row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        ' Rows flagged IsMacSche cannot be rescheduled from this grid.
        If _Row.Item("IsMacSche") Then Exit Sub

        Dim frm = New AP.AP_frmDevDate
        With frm
            .MenuAllow = MenuAllow
            .DevDate = _Row.Item("DevDate2")
            If .ShowDialog = DialogResult.OK Then
                _Row.Item("DevDate2") = .DevDate
                ' A full reload, rather than a single-row refresh, picks up a date range that may
                ' have changed and rebuilds the day columns.
                If DevSave(_Row) Then DataLoad()
            End If
        End With
    End Sub
#End Region

End Class
