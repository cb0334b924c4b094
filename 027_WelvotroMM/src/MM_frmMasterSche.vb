' Shows two date-column grids, one for the schedule and one for models, filled from an
' MM_clsMasterSche instance for a chosen period and filter set. On load the form lays out both
' grids and gives three picker controls the same session ID as Sche, then listens to the print
' bar's ClickGrid event. Each click saves the pickers, copies their values onto Sche, reloads both
' grids and rebuilds their date columns for the period. Custom-draw handlers color cells by
' weekday, value and row fields. A double-click lets a user with add and edit rights replan a row.
Option Compare Text

Public Class MM_frmMasterSche
    Private WithEvents Sche As New MM_clsMasterSche
    Private WithEvents Frw As New AP.AP_clsFramework


    Public Sub IniGrid()
        ' The new session ID goes onto Sche first because the three pickers below copy
        ' Sche.SessionID, so all four share one ID.
        Sche.SessionID = Libs.JS_Funs.JS_NewID
        dgcSche.Dock = DockStyle.Fill
        Dim B1 As New Libs.JS_BandLayout
        With B1
            .GridID = "MS1"
            .BandGrid = dgbSche
            .Layout()
        End With
        dgcMod.Dock = DockStyle.Fill
        Dim B2 As New Libs.JS_BandLayout
        With B2
            .GridID = "MS2"
            .BandGrid = dgbMod
            .Layout()
        End With
        With dgbMod
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsView.AllowCellMerge = True
            .OptionsView.ShowPreview = False
        End With

        With AP_SOListed1
            .Listed.SessionID = Sche.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(iSOType>0) AND (iClosed=0)"
        End With
        With AP_Item1
            .Listed.SessionID = Sche.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (2,7,8))"
        End With
        With AP_MacCate1
            .Listed.SessionID = Sche.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        ' The default period runs from today to one month later. AddMonths clamps to the month's
        ' last day, so from Jan 31 it ends Feb 28 or 29.
        With AP_PeriodDate1
            .DataLoad()
            .Date1 = Today
            .Date2 = Today.AddMonths(1)
        End With

    End Sub
    ''' <summary>
    ''' The date columns are rebuilt from the current period on each schedule load, so the columns
    ''' follow whatever AP_PeriodDate1 now holds. ReGrid2 does the same for the model grid and
    ''' differs only in its last argument.
    ''' </summary>
    Private Sub ReGrid1()
        Dim B As New Libs.JS_BandLayout
        With B
            .GridID = "MS1"
            .BandGrid = dgbSche
            Call .DateColAdd(AP_PeriodDate1.Date1, AP_PeriodDate1.Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True, 4)
        End With
        dgbSche.HideBand()
    End Sub
    Private Sub ReGrid2()
        Dim B As New Libs.JS_BandLayout
        With B
            .GridID = "MS2"
            .BandGrid = dgbMod
            Call .DateColAdd(AP_PeriodDate1.Date1, AP_PeriodDate1.Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", 0, -1, True, 1)
        End With
        dgbMod.HideBand()
    End Sub

    Public Sub ScheLoad()
        ' Returns without effect while IsLoading is true.
        If IsLoading Then Exit Sub
        With Sche
            .SOID = AP_SOListed1.Text
            .MacCateID = AP_MacCate1.Text
            .ItemID = AP_Item1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .Is1MU = chkIs1MU.Checked
            .Is2GC = chkIs2GC.Checked
            .Is3SX = chkIs3SX.Checked

            ' The filter values are copied first so that the load runs with the current selection.
            .ScheLoad()
        End With
        ' The columns are rebuilt for the new period before the grid is rebound to Sche.ScheBind.
        ReGrid1()
        dgcSche.DataSource = Sche.ScheBind

    End Sub
    Public Sub ModLoad()
        If IsLoading Then Exit Sub
        ' Sets no filters itself. In ClickGrid it runs right after ScheLoad has copied the current
        ' selection onto Sche.
        Sche.MacLoad()
        ReGrid2()
        dgcMod.DataSource = Sche.ModData
    End Sub

    Private Function BefRun() As Boolean
        ' Stops at the first picker whose DataSave returns False, so the later pickers are not
        ' saved and the grids are not reloaded.
        If Not AP_SOListed1.DataSave() Then Return False
        If Not AP_Item1.DataSave() Then Return False
        If Not AP_MacCate1.DataSave() Then Return False
        Return True
    End Function
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        If Not BefRun() Then Exit Sub
        ScheLoad()
        ModLoad()
        ' The filter panel auto-hides only when the schedule returned rows; otherwise it stays as
        ' it is.
        If dgbSche.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The grids are laid out before the ClickGrid handler is attached, so no reload can reach
    ''' unconfigured grids.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        Frw.TransID = "MP"
        Frw.DataLoad()
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
    End Sub

    Private Sub dgbSche_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbSche.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Both cells turn tomato when PlanDate2 falls after Deadline. With PlanDate2 on the 10th
        ' and Deadline on the 8th, DateDiff gives -2.
        If {"Deadline", "PlanDate2"}.Contains(e.Column.Name) Then
            Dim R As DataRow = dgbSche.GetDataRow(e.RowHandle)
            If DateDiff(DateInterval.Day, CDate(R("PlanDate2")), CDate(R("Deadline"))) < 0 Then
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
            End If
        Else
            ' Only columns with an 8-character name starting with four numeric characters are
            ' treated as date columns.
            If e.Column.Name.Length <> 8 Then Exit Sub
            If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
            Dim D As Date = Libs.JS_Funs.JS_Col2Date(e.Column.Name)
            ' Sunday cells are green when positive and dark gray otherwise; other days are colored
            ' only when positive.
            If DatePart(DateInterval.Weekday, D) = vbSunday Then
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
        End If
    End Sub
    Private Sub dgbMod_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbMod.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim R As DataRow = dgbMod.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            ' These three columns keep their default appearance.
            Case "ModelID", "ModelName1"
            Case "MacCount"
            Case Else
                ' Equals compares case-sensitively even under Option Compare Text. This background
                ' also applies to non-date columns, because it is set before the date-name check
                ' exits.
                If R("CodeID").Equals("1SL") Then
                    e.Appearance.BackColor = Color.Beige
                    e.Appearance.BackColor2 = Color.Beige
                Else
                    e.Appearance.BackColor = Color.SeaShell
                    e.Appearance.BackColor2 = Color.SeaShell
                End If

                If e.Column.Name.Length <> 8 Then Exit Sub
                If Not IsNumeric(e.Column.Name.Substring(0, 4)) Then Exit Sub
                Dim D As Date = Libs.JS_Funs.JS_Col2Date(e.Column.Name)
                If R("CodeID").Equals("2TG") Then
                    ' On 2TG rows a day value above the row's WorkHour turns red; for example, 10
                    ' against 8.
                    If e.CellValue > R("WorkHour") Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
                ' The green or gray set here overrides the Beige or SeaShell background set above.
                If DatePart(DateInterval.Weekday, D) = vbSunday Then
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

        End Select
    End Sub

    Private Sub dgbSche_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbSche.RowCellClick
        ' Acts only on a left double-click on a data row, and only for a user with both add and
        ' edit rights.
        If e.Clicks <> 2 Then Exit Sub
        If e.Button <> MouseButtons.Left Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If Not MenuAllow.IsAdd Then Exit Sub
        If Not MenuAllow.IsEdit Then Exit Sub
        Dim R As DataRow = dgbSche.GetDataRow(e.RowHandle)
        ' 3SX rows open the plan dialog with this form's Frw and MenuAllow, positioned at
        ' Sche.SchePosition, and reload the schedule on OK.
        If R("CodeID").Equals("3SX") Then
            Using F As New MM_frmMasterPlan
            With F
                .Frw = Frw
                .MenuAllow = MenuAllow
                .IsCenter = False
                .Plan.GanttRow = Sche.SchePosition
                If .ShowDialog(Me) = DialogResult.OK Then ScheLoad()
            End With
            End Using
        Else
            Using F As New AP.AP_frmDevDate
            With F
                ' Date1 is locked and both dates start at PlanDate1. The allowed range runs from
                ' today to Deadline plus fFarDevDate("MP2") days, or to JS_EndDate when that value
                ' is negative. A Deadline on the 10th with a value of 3 allows up to the 13th.
                .Date1Enable = False
                .DevDate1 = CDate(R("PlanDate1"))
                .DevDate2 = CDate(R("PlanDate1"))
                .LtdDate1 = Today
                If Frw.fFarDevDate("MP2") < 0 Then
                    .LtdDate2 = Libs.JS_Common.JS_EndDate
                Else
                    .LtdDate2 = CDate(R("Deadline")).AddDays(Frw.fFarDevDate("MP2"))
                End If

                If .ShowDialog(Me) = DialogResult.OK Then
                    ' The chosen date is written into both plan fields of the bound row. The
                    ' schedule reloads only when ScheSave returns True.
                    R("PlanDate1") = .DevDate2
                    R("PlanDate2") = .DevDate2
                    If Sche.ScheSave Then ScheLoad()
                End If
            End With
            End Using
        End If
    End Sub
End Class
