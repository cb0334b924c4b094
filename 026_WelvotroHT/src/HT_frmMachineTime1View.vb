' Shows machine scan-time records in a grid, filtered by a chosen period and a find bar. On load,
' the grid layout, the period combo and the find bar are set up, with a default branch condition
' on the find bar. Before each search, the period is validated and its Date1 to Date2 range
' becomes a WorkDate condition on the find bar. The find click then loads rows into List and binds
' them to the grid and action bar.
Imports Welvotro.Libs
Imports Welvotro.CL
Public Class HT_frmMachineTime1View
    ''' <summary>
    ''' Holds the loaded rows; ListBind is bound to both the grid and the action bar after each
    ''' ViewLoad.
    ''' </summary>
    Private Property List As New HT_clsMachineTime1
#Region "Init"
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        'Load tìm kiếm
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        'Kỳ chấm công
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        ' Runs after DataLoad, so the combo already holds the period rows when the current period
        ' is selected.
        cmbPeriodID.Text = JS_Common.JS_PeriodID
    End Sub
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        With _Find
            .DataField = "BranchID"
            .DataFunc = "="
            .DataValue = JS_Common.JS_BranchID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = True
            ' The default condition matches BranchID to the current branch before the saved finds
            ' for this menu are loaded.
            .FindDefaultAdd(_Find)
            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        ' Sorting is cleared so a sort from the previous result does not carry over to the new
        ' rows.
        dgvList.ClearSorting()
        List.ViewLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Function"
    Private Function BefFind() As Boolean
        ' Earlier errors are cleared first so that only the current validation result is shown.
        JS_Common.JS_ErrorPro.Clear()

        If JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Action"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID

        'Khởi tạo gird
        IniGrid()

        'Load tìm kiếm
        FindBarLoad()
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow would have no row to return.
        If e.RowHandle < 0 Then Exit Sub

        Dim _Row As DataRow = dgvList.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "iWeek"
                ' Only iWeek values 1 and 7 are colored; any other value keeps the default
                ' background.
                Select Case _Row("iWeek")
                    Case 1
                        e.Appearance.BackColor = Color.OrangeRed
                        e.Appearance.BackColor2 = Color.OrangeRed
                    Case 7
                        e.Appearance.BackColor = Color.LightSalmon
                        e.Appearance.BackColor2 = Color.LightSalmon
                End Select

            Case "ScanTime2", "ScanTime3"
                ' Equal ScanTime2 and ScanTime3 values are drawn in the background color, so both
                ' cells look empty.
                If _Row("ScanTime2").Equals(_Row("ScanTime3")) Then
                    e.Appearance.ForeColor = e.Appearance.BackColor
                End If

            Case "ScanTime1", "ScanTime4"
                If _Row("ScanTime1").Equals(_Row("ScanTime4")) Then
                    e.Appearance.ForeColor = e.Appearance.BackColor
                End If
        End Select

        Select Case e.Column.Name
            Case "ScanTime1", "ScanTime2", "ScanTime3", "ScanTime4"
                ' A scan time in the same minute as the start of today gives a DateDiff of 0 and
                ' is hidden the same way.
                If DateDiff(DateInterval.Minute, Today(), _Row(e.Column.Name)) = 0 Then
                    e.Appearance.ForeColor = e.Appearance.BackColor
                End If
        End Select
    End Sub
    Private Sub JS_FindBar1_BefFindClick(sender As Object, e As EventArgs) Handles JS_FindBar1.BefFindClick
        ' When validation fails, Except keeps its previous value.
        If Not BefFind() Then Exit Sub

        Dim _Date1 As Date = cmbPeriodID.GetColumnValue("Date1", Today())
        Dim _Date2 As Date = cmbPeriodID.GetColumnValue("Date2", Today())

        ' WorkDate is limited to the selected period's Date1 to Date2 range, inclusive.
        JS_FindBar1.Except = "(WorkDate BETWEEN " & JS_Funs.JS_DateCtr(_Date1) & " AND " & JS_Funs.JS_DateCtr(_Date2) & ")"
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        'Xử lý tìm kiếm
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region

End Class
