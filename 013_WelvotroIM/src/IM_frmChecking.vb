' Lets the user pick a date period and a check option, runs the IM_spChecking stored procedure
' with them and shows the returned rows in the grid with all groups expanded. btnOK_Click drives
' the flow: RunSP fills ListData and points ListBind at it, Bind ties txtMRowID to ListBind's
' MRowID column, and the grid is attached to ListBind. Double-clicking a data row opens the entry
' named by its TransID and DocumentID.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_frmChecking
    Private Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_PeriodDate1
            ' With JS_IsWelvotro set, iRange is 0 and both dates are editable; otherwise iRange is
            ' 1 and the dates are locked.
            .iRange = IIf(JS_IsWelvotro, 0, 1)

            .Date1Enable = JS_IsWelvotro
            .Date2Enable = JS_IsWelvotro
            .DataLoad()
        End With

        Call IniGrid()

        ' Zero width hides the box, while Bind keeps it filled with the current row's MRowID.
        txtMRowID.Width = 0
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A negative handle is a group or special row, which holds no document to open.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim Fr As New JS_MenuAllow
            With Fr
                .MenuID = dgvList.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgvList.GetRowCellValue(e.RowHandle, "DocumentID")
            End With

            AP.AP_Menu.MenuMdi(Fr)
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim fr As New JS_ParaFR
        With fr
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .CanPrt = MenuAllow.IsPrt
            .iReport = optCheck.EditValue
        End With

        If RunSP(fr) Then
            Bind()

            dgcList.DataSource = ListBind
            dgvList.ExpandAllGroups()

            If ListBind.Count <= 0 Then
                JS_ShowAlert(Me, "Không tìm thấy chứng từ lỗi.", "Thông báo . . .")
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        Dim fr As New JS_GridLayout
        With fr
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub Bind()
        ' The binding is added only on the first successful run; later runs just swap ListBind's
        ' data source, and the binding follows it.
        If txtMRowID.DataBindings.Count > 0 Then Exit Sub

        txtMRowID.DataBindings.Add(New Binding("Text", ListBind, "MRowID", True))
    End Sub

    Private Function RunSP(ByVal fr As JS_ParaFR) As Boolean
        RunSP = False
        Try
            Dim sql As JS_SqlSvr = JS_SVR
            sql.SqlCmdType = CommandType.StoredProcedure
            sql.SqlText = "IM_spChecking"
            sql.SqlParaClear()
            sql.SqlParaAdd("@Date1", fr.Date1)
            sql.SqlParaAdd("@Date2", fr.Date2)
            sql.SqlParaAdd("@iCheck", fr.iReport)

            ListData = sql.ReturnDataTable()

            ListBind.DataSource = ListData

            ' RunSP is true only when the procedure returns a table; errors are shown to the user,
            ' leaving the grid as it was.
            If Not (ListData Is Nothing) Then
                RunSP = True
            End If
        Catch ex As Exception
            JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function
End Class
