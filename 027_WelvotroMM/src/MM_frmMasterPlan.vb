' Drives a production master-plan editor: schedule header fields are bound to the plan's schedule
' source, and three banded grids show the per-day plan, a model breakdown and an order view, each
' with one column per day between the plan start and end dates. On load the grids are laid out,
' the schedule is fetched and bound, and PlanLoad refreshes all three grids in order. Calculate
' records the checked models under a fresh session before reloading with the required quantity.
' Save validates the dates and the quantity total, writes through the plan object and marks the
' form changed so closing returns OK.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Taskbar.Core
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraExport
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.AP
Imports Welvotro.AP.CZ_clsFormControl
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Svr
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class MM_frmMasterPlan
    ''' <summary>
    ''' Every load, bind and save goes through this instance; replacing it after DataBind leaves the
    ''' controls bound to the old instance's ScheBind.
    ''' </summary>
    Private _Plan As New MM_clsMasterPlan
    Property Plan() As MM_clsMasterPlan
        Get
            Return _Plan
        End Get
        Set(ByVal Value As MM_clsMasterPlan)
            _Plan = Value
        End Set
    End Property
    Private _Frw As New AP_clsFramework
    Property Frw() As AP_clsFramework
        Get
            Return _Frw
        End Get
        Set(ByVal Value As AP_clsFramework)
            _Frw = Value
        End Set
    End Property
    ''' <summary>
    ''' Set only after a successful save; Me_Closing turns it into DialogResult OK.
    ''' </summary>
    Private _IsChanged As Boolean
    Property IsChanged() As Boolean
        Get
            Return _IsChanged
        End Get
        Set(ByVal Value As Boolean)
            _IsChanged = Value
        End Set
    End Property
    ''' <summary>
    ''' Applies the stored band layout for each grid ID (MPG1 to MPG3). The date columns are added
    ''' later by the ReGrid methods once the date range is known.
    ''' </summary>
    Public Sub IniGrid()
        dgcPlan.Dock = DockStyle.Fill
        Dim c1 As New JS_BandLayout
        With c1
            .GridID = "MPG1"
            .BandGrid = dgbPlan
            .Layout()
        End With
        ' Enables the check-box selection that btnCalc_Click and ModelSelected read from
        ' CheckSelection.
        dgbPlan.IsCustomSelection = True

        dgcMod1.Dock = DockStyle.Fill
        Dim c2 As New JS_BandLayout
        With c2
            .GridID = "MPG2"
            .BandGrid = dgbMod1
            .Layout()
        End With
        With dgbMod1
            .OptionsSelection.MultiSelect = False
            ' Single cell selection with merged cells lets equal adjacent values in the model grid
            ' show as one block.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsView.AllowCellMerge = True
            .OptionsView.ShowPreview = False
        End With

        dgcSO.Dock = DockStyle.Fill
        Dim c3 As New JS_BandLayout
        With c3
            .GridID = "MPG3"
            .BandGrid = dgbSO
            .Layout()
        End With

        IsChanged = False
    End Sub
    ''' <summary>
    ''' Adds one decimal column per day from the plan start date to the plan end date to the plan
    ''' grid, then hides bands.
    ''' </summary>
    Private Sub ReGrid1()
        Dim c1 As New JS_BandLayout
        With c1
            .GridID = "MPG1"
            .BandGrid = dgbPlan
            .DateColAdd(cldDevDate1.DateTime, cldDevDate2.DateTime, True,
                        DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True, 2)
        End With
        dgbPlan.HideBand()
    End Sub
    Private Sub ReGrid2()
        Dim c1 As New JS_BandLayout
        With c1
            .GridID = "MPG2"
            .BandGrid = dgbMod1
            .DateColAdd(cldDevDate1.DateTime, cldDevDate2.DateTime, False,
                        DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True, 1)
        End With
        dgbMod1.HideBand()
    End Sub
    ''' <summary>
    ''' Takes its range as arguments because SOLoad may replace the form's dates with the order
    ''' data's own range.
    ''' </summary>
    Private Sub ReGrid3(date1 As Date, date2 As Date)
        Dim c1 As New JS_BandLayout
        With c1
            .GridID = "MPG3"
            .BandGrid = dgbSO
            .DateColAdd(date1, date2, False,
                        DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True, 3)
        End With
        dgbSO.HideBand()
    End Sub
    ''' <summary>
    ''' Must run only once per form instance, because adding a second binding for the same control
    ''' property raises an exception.
    ''' </summary>
    Private Sub DataBind()
        JS_ActionBar1.DataSource = Plan.ScheBind

        txtSOID.DataBindings.Add(New Binding("Text", Plan.ScheBind, "OrderID", True))
        txtRItemID.DataBindings.Add(New Binding("Text", Plan.ScheBind, "RItemID", True))
        txtRItemName1.DataBindings.Add(New Binding("Text", Plan.ScheBind, "RItemName1", True))
        txtRUMID1.DataBindings.Add(New Binding("Text", Plan.ScheBind, "RUMID1", True))
        cldDeadline.DataBindings.Add(New Binding("DateTime", Plan.ScheBind, "Deadline", True))
        nudRQtyUM1.DataBindings.Add(New Binding("Value", Plan.ScheBind, "RQtyUM1", True))

        txtItemID.DataBindings.Add(New Binding("Text", Plan.ScheBind, "ItemID", True))
        txtItemName1.DataBindings.Add(New Binding("Text", Plan.ScheBind, "ItemName1", True))
        txtUMID1.DataBindings.Add(New Binding("Text", Plan.ScheBind, "UMID1", True))
        nudQtyUM1.DataBindings.Add(New Binding("Value", Plan.ScheBind, "QtyUM1", True))
        cldDevDate1.DataBindings.Add(New Binding("DateTime", Plan.ScheBind, "PlanDate1", True))
        cldDevDate2.DataBindings.Add(New Binding("DateTime", Plan.ScheBind, "PlanDate2", True))
    End Sub
    ''' <summary>
    ''' Skipped while IsLoading is set, so nothing reloads until Me_Load finishes binding. Pushes
    ''' the bound dates and the quantity into the plan, rebuilds the date columns, then refreshes
    ''' the model and order grids in that order. Load, undo and save pass 0; only Calculate passes
    ''' the required quantity.
    ''' </summary>
    Public Sub PlanLoad(qtyUM1 As Decimal)
        If IsLoading Then Return
        With Plan
            .PlanDate1 = cldDevDate1.DateTime
            .PlanDate2 = cldDevDate2.DateTime
            .QtyUM1 = qtyUM1
            .PlanLoad()
        End With
        ReGrid1()
        ' Columns must exist before binding, so ReGrid1 runs first.
        dgcPlan.DataSource = Plan.PlanBind
        Mod1Load()
        SOLoad()
    End Sub
    Public Sub Mod1Load()
        With Plan
            .PlanDate1 = cldDevDate1.DateTime
            .PlanDate2 = cldDevDate2.DateTime
            .Mode1Load()
        End With
        ReGrid2()
        dgcMod1.DataSource = Plan.ModData
    End Sub
    ''' <summary>
    ''' Starts from the range in Plan.GanttRow, and uses the first order row's Date1/Date2 instead
    ''' when order rows exist.
    ''' </summary>
    Public Sub SOLoad()
        With Plan
            .SOLoad()
        End With

        Dim date1 As Date = CDate(Plan.GanttRow("Date1"))
        Dim date2 As Date = CDate(Plan.GanttRow("Date2"))

        If Plan.SOData.Rows.Count > 0 Then
            date1 = CDate(Plan.SOData.Rows(0)("Date1"))
            date2 = CDate(Plan.SOData.Rows(0)("Date2"))
        End If

        ReGrid3(date1, date2)

        dgcSO.DataSource = Plan.SOData
    End Sub
    ''' <summary>
    ''' Writes the checked model IDs under menu "MS" and a new session ID stored on the plan.
    ''' Existing entries for that session are deleted first. Returns DataSave's result so
    ''' btnCalc_Click can stop on failure.
    ''' </summary>
    Private Function ModelSelected() As Boolean
        Plan.SessionID = JS_Funs.JS_NewID()
        Dim selectedLst As New CZ_clsSelectedList
        With selectedLst
            .MenuID = "MS"
            .SessionID = Plan.SessionID
            .DataDel()
            For Each row As DataRow In dgbPlan.CheckSelection.SelectedRows
                .MRowID = CStr(row("ModelID"))
                .DataAdd()
            Next
            Return .DataSave()

        End With
    End Function
    ''' <summary>
    ''' Sums every row's value in each day column from start to end inclusive that exists in
    ''' PlanData. Days without a column add nothing. For example, with 3rd to 5th and two rows of 10
    ''' per day, the total is 60. It returns 0 when the start date is after the end date.
    ''' </summary>
    Private Function TotalGet() As Decimal
        Dim col As String = ""
        Dim tDate As Date = cldDevDate1.DateTime
        Dim TotalQty As Decimal = 0
        Do While DateDiff(DateInterval.Day, tDate, cldDevDate2.DateTime) >= 0
            col = JS_Date2Col(tDate)
            For Each row As DataRow In Plan.PlanData.Rows
                If Plan.PlanData.Columns.Contains(col) Then
                    TotalQty += row(col)
                End If

            Next
            tDate = DateAdd(DateInterval.Day, 1, tDate)
            ' Stops once the date passes the end day, which is the same test as the loop
            ' condition.
            If DateDiff(DateInterval.Day, tDate, cldDevDate2.DateTime) < 0 Then
                Exit Do
            End If
        Loop
        Return TotalQty

    End Function
    ''' <summary>
    ''' Step 1 checks only the dates, as used by Calculate. Any other step also requires the day
    ''' totals to match the quantity field.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' Moving focus off the editors lets any value still being typed commit before the dates
        ' are read.
        btnCalc.Focus()
        If DateDiff(DateInterval.Day, cldDevDate1.DateTime, Today) > 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDevDate1, "Ngày bắt đầu phải từ Hôm nay")
            Return False
        End If

        If DateDiff(DateInterval.Day, cldDevDate1.DateTime, cldDevDate2.DateTime) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDevDate1, "Ngày bắt đầu phải <= Ngày kết thúc.")
            Return False
        End If
        ' A negative fFarDevDate("MP2") turns the deadline check off. Otherwise the end date may
        ' fall at most that many days after the deadline, so 0 means on or before it.
        If Frw.fFarDevDate("MP2") < 0 Then
        Else
            If DateDiff(DateInterval.Day, cldDeadline.DateTime, cldDevDate2.DateTime) > Frw.fFarDevDate("MP2") Then
                JS_Common.JS_ErrorPro.SetError(cldDevDate2, "Ngày kết thúc phải trước Hạn giao hàng (<=): " + cldDeadline.DateTime.ToShortDateString())
                JS_Common.JS_ErrorPro.SetError(cldDeadline, "Ngày kết thúc phải trước Hạn giao hàng (<=): " + cldDeadline.DateTime.ToShortDateString())
                Return False
            End If
        End If
        If iStep = 1 Then
            Return True
        End If
        Dim TotalQty As Decimal = TotalGet()
        ' A gap under one unit passes. For example, with a quantity of 100, a total of 99.5 is
        ' accepted and 98.9 is rejected.
        If Math.Abs(nudQtyUM1.Value - TotalQty) >= 1 Then
            JS_ActionBar1.MsgSet = "Tổng lịch sản xuất phải = Số lượng cần lập lịch SX."
            Return False
        End If

        Return True

    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IsLoading blocks PlanLoad while the grids and bindings are being set up. The explicit
        ' PlanLoad(0) afterwards does the first fill.
        IsLoading = True
        IniGrid()
        Plan.ScheGet()
        DataBind()
        IsLoading = False
        PlanLoad(0)
        iStatus = 1
    End Sub
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If IsChanged Then
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Status 3 makes the plan grid editable through Me_StatusChanged.
        iStatus = 3
    End Sub

    Private Sub ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Discards unsaved edits to the bound schedule before reloading the grids.
        Plan.ScheData.RejectChanges()
        iStatus = 1
        PlanLoad(0)
    End Sub

    Private Sub ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        ' Each save uses a new session ID; the temporary save must succeed before PlanSave runs.
        Plan.SessionID = JS_Funs.JS_NewID
        If Not Plan.TmpSave2 Then Exit Sub
        If Plan.PlanSave() = True Then
            IsChanged = True
            iStatus = 1
            PlanLoad(0)
        End If
    End Sub
    Private Sub Me_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgbPlan
            ' The grid is read-only unless the status is above 1. Filters and sorting are reset on
            ' every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        If iStatus <> 0 Then cldDevDate1.Focus()

    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If Not BefSave(1) Then Exit Sub
        ' The date checks run first, then at least one model must be checked.
        If dgbPlan.CheckSelection.SelectedCount <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn kiểu máy để tạo lịch."
            Exit Sub
        End If
        If Not ModelSelected() Then Exit Sub

        With Plan
            .PlanDate1 = cldDevDate1.DateTime
            .PlanDate2 = cldDevDate2.DateTime
        End With
        ' Passes the required quantity so the reload can distribute it over the checked models and
        ' days.
        PlanLoad(nudQtyUM1.Value)
    End Sub

    ''' <summary>
    ''' Sets every in-range day cell to 0 in all rows. AcceptChanges then leaves those zeros as
    ''' unchanged rows rather than pending edits.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Dim col As String = ""
        Dim tDate As Date = cldDevDate1.DateTime
        Dim TotalQty As Decimal = 0
        Do While DateDiff(DateInterval.Day, tDate, cldDevDate2.DateTime) >= 0
            col = JS_Date2Col(tDate)
            For Each row As DataRow In Plan.PlanData.Rows
                If Plan.PlanData.Columns.Contains(col) Then
                    row(col) = 0
                End If

            Next
            tDate = DateAdd(DateInterval.Day, 1, tDate)
            If DateDiff(DateInterval.Day, tDate, cldDevDate2.DateTime) < 0 Then
                Exit Do
            End If
        Loop


        Plan.PlanData.AcceptChanges()
    End Sub

    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        ' Acts only on a real row whose focused column is a day column, recognised by a name eight
        ' characters long that starts with four numeric characters.
        If dgbPlan.FocusedRowHandle < 0 Then Exit Sub
        If dgbPlan.FocusedColumn Is Nothing Then Exit Sub
        If dgbPlan.FocusedColumn.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(dgbPlan.FocusedColumn.Name.Substring(0, 4)) Then Exit Sub

        ' Zeroing the cell first keeps its old value out of TotalGet. The cell then receives the
        ' remainder: with a quantity of 100 and other cells totalling 70, it becomes 30. When the
        ' others already reach the quantity, it stays 0.
        dgbPlan.SetFocusedValue(0)
        Plan.PlanData.AcceptChanges()
        Dim TotalQty As Decimal = TotalGet()

        If nudQtyUM1.Value - TotalQty > 0 Then
            dgbPlan.SetFocusedValue(nudQtyUM1.Value - TotalQty)
            Plan.PlanData.AcceptChanges()
        End If
    End Sub

    Private Sub btnDeal_Click(sender As Object, e As EventArgs) Handles btnDeal.Click

    End Sub

    Private Sub dgbPlan_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbPlan.DataSourceChanged
        ' Edit is offered only when plan rows exist and the form is in status 1.
        JS_ActionBar1.EditEnable = IIf(Plan.PlanData.Rows.Count > 0, iStatus = 1, False)
    End Sub

    ''' <summary>
    ''' Colours day cells with a positive value light green. Sunday cells that are not positive are
    ''' dark gray.
    ''' </summary>
    Private Sub dgbPlan_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbPlan.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
        Dim t As Date = JS_Col2Date(e.Column.Name)
        ' With the default first day of the week, DatePart returns 1 for Sunday, which equals
        ' FirstDayOfWeek.Sunday.
        If DatePart(DateInterval.Weekday, t) = FirstDayOfWeek.Sunday Then
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen
            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Appearance.BackColor2 = Color.DarkGray
            End If
        Else
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen
            End If

        End If

    End Sub

    Private Sub dgbMod1_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbMod1.CustomDrawCell

        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim r1 As DataRow = dgbMod1.GetDataRow(e.RowHandle)
        ' Option Compare Text makes these name matches case-insensitive. Model name and machine
        ' count cells keep their default look.
        Select Case e.Column.Name
            Case "ModelID", "ModelName1"
                Exit Sub
            Case "MacCount"
                Exit Sub
        End Select


        ' Rows with CodeID "1SL" are shaded beige and all others seashell. This applies to every
        ' column that reaches here, including non-day columns.
        If r1("CodeID").Equals("1SL") Then
            e.Appearance.BackColor = Color.Beige
            e.Appearance.BackColor2 = Color.Beige
        Else
            e.Appearance.BackColor = Color.SeaShell
            e.Appearance.BackColor2 = Color.SeaShell
        End If

        If e.Column.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
        Dim t As Date = JS_Col2Date(e.Column.Name)
        ' For "2TG" rows, a day value above the row's WorkHour is shown in red.
        If r1("CodeID").Equals("2TG") Then
            If e.CellValue > r1("WorkHour") Then
                e.Appearance.ForeColor = Color.Red
            End If
        End If
        ' The day colouring runs after the row shading, so it overrides the beige or seashell
        ' background on Sunday cells and on positive cells.
        If DatePart(DateInterval.Weekday, t) = FirstDayOfWeek.Sunday Then
            If e.CellValue > 0 Then

                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen

            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Appearance.BackColor2 = Color.DarkGray


            End If
        Else
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen
            End If
        End If



    End Sub
    ''' <summary>
    ''' Uses the same day colouring as the plan grid, on the order grid.
    ''' </summary>
    Private Sub dgbSO_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbSO.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column.Name.Length <> 8 Then Exit Sub
        If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
        Dim t As Date = JS_Col2Date(e.Column.Name)
        If DatePart(DateInterval.Weekday, t) = FirstDayOfWeek.Sunday Then
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen
            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Appearance.BackColor2 = Color.DarkGray
            End If
        Else
            If e.CellValue > 0 Then
                e.Appearance.BackColor = Color.LightGreen
                e.Appearance.BackColor2 = Color.LightGreen
            End If

        End If

    End Sub

End Class
