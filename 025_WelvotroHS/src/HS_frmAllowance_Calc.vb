' Runs the allowance calculation for the allowances a user ticks in a grid. On load, the period
' picker is set up, the grid is switched to checkbox multi-select, and the list is loaded and
' filtered to the current branch. Clicking the print bar first saves the ticked rows under this
' form's SessionID and MenuID. It then calls HS_spAllowanceA_Run with that SessionID and the
' chosen period, and reports the elapsed minutes.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.SVR

Public Class HS_frmAllowance_Calc
    ''' <summary>
    ''' Danh mục hiện tại
    ''' </summary>
    Private Property ListData As DataTable = New DataTable
    Private Property ListBind As BindingSource = New BindingSource
    Private Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR
    Private Property Time1 As DateTime = Now

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_PeriodDate1
            .iRange = IIf(JS_IsWelvotro, 0, 2)
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With
        GridView()
        ListLoad()
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub
    ''' <summary>
    ''' Load danh sách phụ cấp
    ''' </summary>
    Private Sub ListLoad()
        ' Only rows whose CalcID is not 'C99', that are unlocked and that have iApp of at least 3
        ' are fetched.
        Dim Where As String = "WHERE ((CalcID<>'C99') AND (IsLocked=0) AND (iApp>=3))"
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@Where", Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind
        ' This filters only what the grid shows; ListData still holds rows from every branch.
        Dim strFilter As String = "(BranchID='" & JS_BranchID & "')"
        dgvList.ActiveFilterString = strFilter
    End Sub

    Private Sub GridView()
        With New Libs.JS_GridLayout
            .GridID = "HRA"
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        ' The checkbox selection is what SelectedSave reads through GetSelectedRows.
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceA_Run"
            .SqlParaClear()
            ' The procedure finds its rows by this SessionID, so SelectedSave must run first; it
            ' also sets PeriodID.
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@IsAudit", 0)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    Private Function SelectedSave() As Boolean
        ParaFR.PeriodID = AP_PeriodDate1.PeriodID
        With New CZ_clsSelectedList
            .MenuID = MenuAllow.MenuID
            .SessionID = ParaFR.SessionID
            ' DataDel is called before any row is added, so the saved list is rebuilt from the
            ' current ticks.
            .DataDel()
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
                .MRowID = dr("AllowanceID")
                .EntryID = dr("AllowanceID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' If saving fails, the procedure is never called and the message stays as it was.
        If Not SelectedSave() Then Exit Sub
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Time1 = Now
        JS_WaitFormShow()
        If Not RunSP() Then
            ' DateDiff counts whole minutes, so a 50-second run reports 0 minutes.
            JS_PrintBar1.Msg = $"Tính phụ cấp - biệt lệ có mã gặp lỗi: ({ DateDiff(DateInterval.Minute, Time1, Now)} phút)."
        Else
            JS_PrintBar1.Msg = $"Tính phụ cấp - biệt lệ hoàn thành ({ DateDiff(DateInterval.Minute, Time1, Now)} phút)."
        End If
        JS_WaitFormClose()
    End Sub
End Class
