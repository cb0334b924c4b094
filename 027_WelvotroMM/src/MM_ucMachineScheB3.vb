' Lets a planner spread a required quantity over machines and days, then save the result per
' machine per day. IniGrid builds the banded master grid and the detail grid once. DataLoad then
' adds one column per day from Date1 to Date2, loads the machine rows by stored procedure, keeps
' an unchanged copy of them as the detail table linked by MachineID, and derives Capacity and
' EmptyCap. PlanCalc fills each day's column from the machines' spare daily capacity, measured
' against that copy, until MasterQty is reached. BefSave recomputes totals and checks limits, and
' DataSaveA and DataSaveB2 write the header and the per-day rows.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP.Func

Public Class MM_ucMachineScheB3

#Region "Fields/Get/Set"

    Public Property MPMRowID As String
    ''' <summary>
    ''' Must carry ViewI3ID and MasterQty, both of which are sent to the stored procedures.
    ''' </summary>
    Public Property PlanRow As DataRow
    ''' <summary>
    ''' Date1 and Date2 bound an inclusive day range; every day loop here runs from Date1 through
    ''' Date2 and, being Do…Loop Until, runs once even if Date1 is after Date2.
    ''' </summary>
    Public Property Date1 As DateTime
    Public Property Date2 As DateTime
    Public Property SessionID As String
    Public Property MasterQty As Decimal
    Public Property Capacity As Decimal
    ''' <summary>
    ''' Set by DataLoad as Capacity less the summed PlannedQty of the loaded rows: with WorkDay 5
    ''' and a DayMax summary of 300, Capacity is 1500, and 400 already planned leaves 1100.
    ''' </summary>
    Public Property EmptyCap As Decimal
    Public Property WorkDay As Decimal
    Private Property PlanSet As DataSet
    Private Property PlanData As DataTable
    ''' <summary>
    ''' Copy of PlanData taken at load; planning never writes to it, so its day columns keep the
    ''' quantities already booked on each machine.
    ''' </summary>
    Private Property PlanClone As DataTable
    ''' <summary>
    ''' Created once here; IniGrid adds it to the grid and ReGrid refills its columns on each load.
    ''' </summary>
    Private Property grdBandDate As New JS_HeaderBand

    ''' <summary>
    ''' Reads the grid footer summary, which can lag behind the data, so callers run UpdateSummary
    ''' first.
    ''' </summary>
    Public ReadOnly Property PlanQty As Decimal
        Get
            Return dgvStep3.Columns("PlanQty").SummaryItem.SummaryValue
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Must run once before DataLoad, since it adds the band that ReGrid later fills with day
    ''' columns.
    ''' </summary>
    Public Sub IniGrid()
        dgcStep3.Dock = DockStyle.Fill

        'Bảng đã xếp lịch
        With New JS_BandedLayout
            .GridID = "MSB2"
            .BandedGrid = dgvStep3
            .Layout()
        End With

        Dim grdBand1 As New JS_HeaderBand With {.Caption = "Thời gian SX ước tính", .VisibleIndex = 2}
        grdBand1.Columns.Add(dgvStep3.Columns("EstiHour"))
        grdBand1.Columns.Add(dgvStep3.Columns("EstiDay"))

        Dim grdBand2 As New JS_HeaderBand With {.Caption = "Kế hoạch chạy máy", .VisibleIndex = 3}
        grdBand2.Columns.Add(dgvStep3.Columns("PlanDate1"))
        grdBand2.Columns.Add(dgvStep3.Columns("PlanDate2"))
        grdBand2.Columns.Add(dgvStep3.Columns("PlanDay"))
        grdBand2.Columns.Add(dgvStep3.Columns("PlanQty"))

        grdBandDate.Caption = "Chi tiết xếp lịch"
        grdBandDate.VisibleIndex = 4

        With dgvStep3
            .BandFixed.Caption = "Máy sản xuất"
            .BandScroll.Caption = "Năng lực máy"
            .Bands.Add(grdBand1)
            .Bands.Add(grdBand2)
            .Bands.Add(grdBandDate)
            .BestFitColumns()
        End With

        With dgvStep3
            .OptionsBehavior.ReadOnly = True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        'Bảng lịch khác đã xếp
        With New JS_GridLayout
            .GridID = "MSB3"
            .GridView = dgvPlanned
            .GridLayout()
        End With

        With dgvPlanned
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

    End Sub

    Private Sub ReGrid()
        ' Clearing first stops day columns from an earlier range piling up when the range changes.
        grdBandDate.Columns.Clear()

        'Bảng đã xếp lịch
        With New JS_BandedLayout
            .GridID = "MSB2"
            .BandedGrid = dgvStep3
            .BandDate = grdBandDate
            ' Adds one column per day from Date1 to Date2 under the date band; the detail grid
            ' gets the same days.
            .DateColAdd(Date1, Date2, True, DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True)
        End With

        'Bảng lịch khác đã xếp
        With New JS_GridLayout
            .GridID = "MSB3"
            .GridView = dgvPlanned
            .DateColAdd(Date1, Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True)
        End With

    End Sub

    Public Sub DataLoad()
        ' Day columns must exist before the data is bound so the loaded date fields appear.
        ReGrid()

        'Get Data
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheB_Get1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MPMRowID", MPMRowID)
            .SqlParaAdd("@ViewI3ID", PlanRow("ViewI3ID"))
            .SqlParaAdd("@PlanDate1", Date1)
            .SqlParaAdd("@PlanDate2", Date2)
            .SqlParaAdd("@MasterQty", PlanRow("MasterQty"))
            .SqlParaAdd("@OutputName", JS_OutputName)
            PlanData = .ReturnDataTable
        End With

        'Clone Data
        PlanClone = PlanData.Copy

        'Add Dataset
        PlanSet = New DataSet
        PlanSet.Tables.Clear()
        PlanSet.Tables.Add(PlanData)
        PlanSet.Tables.Add(PlanClone)

        'Add Relation
        PlanSet.Relations.Clear()
        Dim parentCol As DataColumn = PlanSet.Tables(0).Columns("MachineID")
        Dim childCol As DataColumn = PlanSet.Tables(1).Columns("MachineID")
        ' Adding the relation makes MachineID unique in PlanData by default, so a duplicate
        ' machine row makes this throw; each master row then shows its own copied row as detail.
        PlanSet.Relations.Add("Machine", parentCol, childCol)

        dgcStep3.DataSource = PlanSet.Tables(0)
        dgcStep3.ForceInitialize()
        ' Registering dgvPlanned under the relation name makes it the detail view for each machine
        ' row.
        dgcStep3.LevelTree.Nodes.Add("Machine", dgvPlanned)

        dgvStep3.ViewCaption = "Lịch khác đã xếp"
        dgvStep3.BestFitColumns()
        dgvPlanned.BestFitColumns()

        'Empty Capacity
        Capacity = WorkDay * dgvStep3.Columns("DayMax").SummaryItem.SummaryValue
        ' Sum over an empty table gives DBNull, which is taken as 0 below.
        Dim _PlannedSum As Object = PlanClone.Compute("Sum([" & dgvPlanned.Columns("PlannedQty").FieldName & "])", "")
        EmptyCap = Capacity - If(IsDBNull(_PlannedSum), 0D, CDec(_PlannedSum))

    End Sub

    Public Sub PlanCalc()

        Dim _Date As Date = Date1
        Dim _ColHeader As String = ""

        'Rest Data
        For Each dtrPlan As DataRow In PlanData.Rows
            ' PlanDay must start at 0 because PlanCalcCol sets PlanDate1 only when PlanDay reaches
            ' 1.
            dtrPlan("PlanDay") = 0
            dtrPlan("PlanQty") = 0
            _Date = Date1
            Do
                _ColHeader = JS_Date2Col(_Date)
                If PlanData.Columns.Contains(_ColHeader) Then dtrPlan(_ColHeader) = 0
                _Date = DateAdd(DateInterval.Day, 1, _Date)
            Loop Until DateDiff(DateInterval.Day, _Date, Date2) < 0
        Next

        'Plan Calc
        _Date = Date1
        _ColHeader = ""
        ' Days without a column, Sundays (weekday 1) and days before today are skipped but still
        ' advance the date.
        Do
            _ColHeader = JS_Date2Col(_Date)
            If Not PlanData.Columns.Contains(_ColHeader) Then GoTo 10
            If DatePart(DateInterval.Weekday, _Date) = 1 Then GoTo 10 ' Skip Sunday
            If DateDiff(DateInterval.Day, Today, _Date) < 0 Then GoTo 10 ' Skip Past Day

            ' The summary is refreshed each day so the remainder counts quantities placed on
            ' earlier days; once nothing remains the loop stops and later day columns keep the 0
            ' from the reset.
            dgvStep3.UpdateSummary()
            Dim _RemainQty As Decimal = MasterQty - dgvStep3.Columns("PlanQty").SummaryItem.SummaryValue
            If _RemainQty <= 0 Then Exit Do
            PlanCalcCol(_Date, _RemainQty)
10:
            _Date = DateAdd(DateInterval.Day, 1, _Date)
        Loop Until DateDiff(DateInterval.Day, _Date, Date2) < 0

        ' Unlocks the grid so the planner can adjust the computed quantities before BefSave.
        dgvStep3.OptionsBehavior.ReadOnly = False

    End Sub

    ''' <summary>
    ''' Fills one day's column row by row in table order, so earlier machines take their spare
    ''' capacity first. Example: 500 needed, DayMax 300 on three machines already holding 0, 100 and
    ''' 300; the first gets 300, the second its 200 free, the third has none free and stays 0.
    ''' </summary>
    Private Sub PlanCalcCol(_Date As String, _RemainQty As Decimal)
        'Chi tiết theo ngày

        Dim _MaxQty As Decimal = dgvStep3.Columns("DayMax").SummaryItem.SummaryValue
        Dim _OverQty As Decimal = 0
        Dim _PlanQty As Decimal = 0
        Dim _ColHeader As String = JS_Date2Col(_Date)

        For _Num1 = 0 To PlanData.Rows.Count - 1

            ' Reset even when the machine is full, so a full machine shows 0 for the day.
            PlanData.Rows(_Num1)(_ColHeader) = 0 'Reset Data Plan

            ' Rows are matched to PlanClone by index, so both tables must keep the same row order.
            If PlanClone.Rows(_Num1)(_ColHeader) < PlanData.Rows(_Num1)("DayMax") Then 'Neu pha con trong
                _OverQty = PlanData.Rows(_Num1)("DayMax") - PlanClone.Rows(_Num1)(_ColHeader) 'Cập nhật số lượng có thể làm
                ' Once the target is met, later rows get 0 and so do not count a planned day.
                If _RemainQty <= _PlanQty + _OverQty Then
                    _OverQty = _RemainQty - _PlanQty 'Nếu số lượng còn cần làm ít hơn số lượng có thể làm thì xếp lịch toàn bộ  lượng để đạt yêu vầu
                End If

                _PlanQty += _OverQty 'Cập nhật số lượng sẽ xếp
                PlanData.Rows(_Num1)(_ColHeader) = _OverQty 'Cập nhật số lượng/ngày/máy vào cột cho từng ngày
                PlanData.Rows(_Num1)("PlanQty") += _OverQty 'Cập nhật số lượng sẽ xếp vào cột tổng số lg đã xếp

                If _OverQty > 0 Then
                    PlanData.Rows(_Num1)("PlanDay") += 1 'Cập nhật số ngày đã xếp
                    If PlanData.Rows(_Num1)("PlanDay") = 1 Then PlanData.Rows(_Num1)("PlanDate1") = _Date 'Cập nhật ngày xếp đầu tiên
                    PlanData.Rows(_Num1)("PlanDate2") = _Date 'Cập nhật ngày xếp gần nhất
                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' Recomputes every row's PlanQty from its day cells, since edits after PlanCalc change only
    ''' those cells, then checks limits; failures are marked on the cells, and a wrong total is
    ''' reported in the status text.
    ''' </summary>
    Public Function BefSave() As Boolean
        BefSave = True

        'CheckQty
        Dim _Qty1 As Decimal = 0
        Dim _Date As Date = Date1
        Dim _ColHeader As String = ""

        'Kiem tra tung juar
        For _Row As Integer = 0 To PlanData.Rows.Count - 1
            _Qty1 = 0 'Reset Qty
            _Date = Date1 'Reset Date

            Do
                _ColHeader = JS_Date2Col(_Date)
                If Not PlanData.Columns.Contains(_ColHeader) Then GoTo 10

                ' The check below allows up to 5% over DayMax including quantity already booked in
                ' PlanClone: with DayMax 200 the limit is 210, so 150 planned on top of 70 booked
                ' is flagged.
                _Qty1 += PlanData.Rows(_Row)(_ColHeader) 'Cập nhật số lượng đã xếp

                'Kiểm tra xếp vượt công xuất GV *1.05
                If (PlanData.Rows(_Row)("DayMax") * 1.05) < (PlanData.Rows(_Row)(_ColHeader) + PlanClone.Rows(_Row)(_ColHeader)) Then
                    BefSave = False
                    PlanData.Rows(_Row).SetColumnError(_ColHeader, "Tổng lịch/máy/ngày phải <= Năng lực/máy/ngày")
                End If

10:             _Date = DateAdd(DateInterval.Day, 1, _Date)
            Loop Until DateDiff(DateInterval.Day, _Date, Date2) < 0

            PlanData.Rows(_Row)("PlanQty") = _Qty1
        Next

        dgvStep3.UpdateSummary()

        ' Compared after UpdateSummary so PlanQty reflects the recomputed row totals.
        If MasterQty <> PlanQty Then
            BefSave = False
            AP_ShowStatusText("Tổng số lượng đã xếp lịch phải = Tổng số lượng cần xếp lịch.")
        End If

    End Function

    ''' <summary>
    ''' Saves one day: session, plan and date are fixed values, while MachineID and PlanQty are
    ''' given column names (MachineID and the day's column) instead of values, and the whole
    ''' PlanData table is handed to TableSave.
    ''' </summary>
    Private Function DataSaveB1(_Date As Date, _Col As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheB_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ViewI3ID", PlanRow("ViewI3ID"))
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@PlanDate", _Date)
            .SqlParaAdd("@PlanQty", SqlDbType.Decimal, 18, _Col)
            Return .TableSave(PlanData)
        End With
    End Function

    ''' <summary>
    ''' Makes one save call per existing day column from Date1 to Date2; returns False at the first
    ''' failing day, by which time earlier days have already been sent.
    ''' </summary>
    Public Function DataSaveB2() As Boolean
        DataSaveB2 = True

        Dim _Date As Date = Date1
        Dim _ColHeader As String = ""

        Do
            _ColHeader = JS_Date2Col(_Date)
            If Not (PlanData.Columns.Contains(_ColHeader)) Then GoTo 10
            'Set Row Changed: a day's save accepts the rows, so they are marked again before each day.
            For _Num1 As Integer = 0 To PlanData.Rows.Count - 1
                ' Deleted rows cannot be edited, so they are left out.
                If PlanData.Rows(_Num1).RowState = DataRowState.Deleted Then Continue For
                If PlanData.Rows(_Num1).RowState = DataRowState.Unchanged Then PlanData.Rows(_Num1).SetAdded()
                PlanData.Rows(_Num1).EndEdit()
            Next
            If Not DataSaveB1(_Date, _ColHeader) Then Return False
10:         _Date = DateAdd(DateInterval.Day, 1, _Date)
        Loop Until DateDiff(DateInterval.Day, _Date, Date2) < 0

    End Function

    ''' <summary>
    ''' Sends the plan header with MasterQty as currently set on the control, not re-read from
    ''' PlanRow.
    ''' </summary>
    Public Function DataSaveA() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheA_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MPMRowID", MPMRowID)
            .SqlParaAdd("@ViewI3ID", PlanRow("ViewI3ID"))
            .SqlParaAdd("@MasterQty", MasterQty)
            Return .ExecNonQuery
        End With
    End Function

    Private Sub dgvStep3_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvStep3.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Only columns whose name is eight characters long and starts with a numeric
        ' four-character part are treated as day columns and parsed back to a date.
        If e.Column.Name.Length <> 8 OrElse Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub

        Dim _Date As Date = JS_Col2Date(e.Column.Name)
        ' Sundays are shaded, matching the days PlanCalc skips.
        If DatePart(DateInterval.Weekday, _Date) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' Applies the same Sunday shading to the detail grid.
    ''' </summary>
    Private Sub dgvStep31_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvPlanned.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column.Name.Length <> 8 OrElse Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub

        Dim _Date As Date = JS_Col2Date(e.Column.Name)
        If DatePart(DateInterval.Weekday, _Date) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

    Private Sub dgvStep31_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles dgvPlanned.PopupMenuShowing
        ' Menu building is delegated to the shared MenuShowing helper.
        dgvPlanned.MenuShowing(e)
    End Sub

End Class
