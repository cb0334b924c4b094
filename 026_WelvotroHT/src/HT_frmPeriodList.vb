' Maintains a list of periods in a grid and lets the user edit each period's start and end dates
' and six working-day figures, with buttons that compute those figures from the date range.
' Loading builds the grid layout, fills the shared List.DataBind source, and binds the editor
' controls to it. Because the grid, action bar and editors all share that one source, moving in
' the grid changes what the editors show. Edit, save and undo switch the form between Browse and
' Edit status, and the grid is locked while the form cannot close.
Imports Welvotro.Libs
Public Class HT_frmPeriodList
    ''' <summary>
    ''' Its DataBind property is the single binding source shared by the grid, the action bar and
    ''' every bound editor.
    ''' </summary>
    Private Property List As New HT_clsPeriodList
    Private Sub GridView()
        Dim sGridLayout As New JS_GridLayout
        With sGridLayout
            ' The saved column layout is keyed by the menu ID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub DataFind()
        List.DataLoad()
        dgcList.DataSource = List.DataBind
        JS_ActionBar1.DataSource = List.DataBind
        '
        Dim sFilter As String = "([PeriodID] LIKE '" + Today.Year.ToString + "%')"
        dgvList.ActiveFilterString = sFilter
    End Sub
    ''' <summary>
    ''' Runs once from Load, because binding the same control property twice makes WinForms throw.
    ''' </summary>
    Private Sub DataBind()
        txtPeriodID.DataBindings.Add(New Binding("Text", List.DataBind, "PeriodID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.DataBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.DataBind, "Date2", True))
        '
        nudWorkDay1.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay1", True))
        nudWorkDay2.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay2", True))
        nudWorkDay3.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay3", True))
        nudWorkDay4.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay4", True))
        nudWorkDay5.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay5", True))
        nudWorkDay6.DataBindings.Add(New Binding("Value", List.DataBind, "WorkDay6", True))
    End Sub
    '
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Return True
    End Function
    '
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The layout is applied first, then data is loaded, then the editors are bound to the
        ' loaded source.
        GridView()
        DataFind()
        DataBind()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload, including undo, returns the form to Browse.
        iStatus = enumFormStatus.Browse
    End Sub
    '
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = enumFormStatus.Edit
        nudWorkDay1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave only clears earlier error marks, so saving always goes ahead.
        If Not BefSave() Then Exit Sub
        With List
            ' Commits the current row's pending edits to the source before DataSave, so the last
            ' change in an editor is not lost. If DataSave fails, the form stays in Edit.
            .DataBind.EndEdit()
            If .DataSave Then iStatus = enumFormStatus.Browse
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloads from storage, which discards unsaved edits.
        DataFind()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Row navigation is disabled while CanClose is False.
        dgcList.Enabled = CanClose
    End Sub
    '
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Calc(1)
        Calc(2)
        Calc(3)
        Calc(4)
        Calc(5)
        Calc(6)
    End Sub
    Private Sub btnCalc1_Click(sender As Object, e As EventArgs) Handles btnCalc1.Click
        Calc(1)
    End Sub

    Private Sub btnCalc2_Click(sender As Object, e As EventArgs) Handles btnCalc2.Click
        Calc(2)
    End Sub

    Private Sub btnCalc3_Click(sender As Object, e As EventArgs) Handles btnCalc3.Click
        Calc(3)
    End Sub

    Private Sub btnCalc4_Click(sender As Object, e As EventArgs) Handles btnCalc4.Click
        Calc(4)
    End Sub

    Private Sub btnCalc5_Click(sender As Object, e As EventArgs) Handles btnCalc5.Click
        Calc(5)
    End Sub

    Private Sub btnCalc6_Click(sender As Object, e As EventArgs) Handles btnCalc6.Click
        Calc(6)
    End Sub

    Private Sub Calc(ByVal _iButton As Byte)
        ' Inclusive day count, so a range from a Monday to the following Sunday gives 6 + 1 = 7.
        Dim s As Long = DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) + 1
        Dim CouterHoliday As Decimal = 0
        'Duyet tu ngay bat ke cuoi cung
        Dim d As Date = cldDate1.DateTime
        Select Case _iButton
            ' Nghi T7 va CN
            Case 1
                CouterHoliday = 0
                d = cldDate1.DateTime
                ' Each loop walks every day from Date1 through Date2 inclusive. If Date2 is
                ' earlier than Date1, the loop never runs.
                While DateDiff(DateInterval.Day, d, cldDate2.DateTime) >= 0
                    Select Case d.DayOfWeek
                        Case DayOfWeek.Sunday, DayOfWeek.Saturday
                            CouterHoliday += 1
                    End Select
                    d = d.AddDays(1)
                End While
                ' For a Monday to Sunday week: 7 - 2 = 5.
                nudWorkDay1.Value = s - CouterHoliday
            Case 2 ' Nghi nua ngay T7 va ngay chu nhat
                CouterHoliday = 0
                d = cldDate1.DateTime
                While DateDiff(DateInterval.Day, d, cldDate2.DateTime) >= 0
                    Select Case d.DayOfWeek
                        Case DayOfWeek.Sunday
                            CouterHoliday += 1
                        Case DayOfWeek.Saturday
                            ' A Saturday counts as half a day off, so a Monday to Sunday week
                            ' gives 7 - 1.5 = 5.5.
                            CouterHoliday += CDbl(0.5)
                    End Select
                    d = d.AddDays(1)
                End While
                nudWorkDay2.Value = s - CouterHoliday
            Case 3 ' Nghi nua ngay T7 luan phien va ngay chu nhat
                CouterHoliday = 0
                d = cldDate1.DateTime
                While DateDiff(DateInterval.Day, d, cldDate2.DateTime) >= 0
                    Select Case d.DayOfWeek
                        Case DayOfWeek.Sunday
                            CouterHoliday += 1
                        Case DayOfWeek.Saturday
                            CouterHoliday += CDbl(0.5)
                    End Select
                    d = d.AddDays(1)
                End While
                ' Counts days off the same way as case 2, then rounds the total with JS_Round to
                ' zero decimals before subtracting it.
                nudWorkDay3.Value = s - JS_Funs.JS_Round(CouterHoliday, 0)
            Case 4 ' Nghi trong tuan
                d = cldDate1.DateTime

                ' Only Sundays count as days off, so a Monday to Sunday week gives 6.
                ' CouterHoliday is still zero from its declaration.
                While DateDiff(DateInterval.Day, d, cldDate2.DateTime) >= 0
                    Select Case d.DayOfWeek
                        Case DayOfWeek.Sunday
                            CouterHoliday += 1
                    End Select
                    d = d.AddDays(1)
                End While
                nudWorkDay4.Value = s - CouterHoliday
            Case 5 'Nghi 2 cn / thang
                ' Subtracts a flat 2 whatever the length of the range.
                nudWorkDay5.Value = s - 2
            Case 6
                ' Every day in the range counts as a working day.
                nudWorkDay6.Value = s
        End Select
    End Sub
End Class
