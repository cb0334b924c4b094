' Checks documents over a chosen date range and lists them in a master grid, with each row's
' detail lines in a second grid. Pressing OK copies the dates, the option and the re-post flag
' into ParaFR and runs GA_spChecking_Run into DataList, shown through DataBind. It then loads
' GA_spChecking_Detail for the same ParaFR.SessionID into DataDetail. A zero-width text box bound
' to the current master row's MRowID drives the detail filter: each change of its text re-filters
' DataDetail. Double-clicking a master row opens that row's document.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors


Public Class GA_frmChecking
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Stays the same object across runs; only its DataSource is swapped, so the text box binding
    ''' and the grid follow each new result.
    ''' </summary>
    Private Property DataBind As New BindingSource
    Private Property DataDetail As New DataTable
    Private Property ParaFR As New JS_ParaFR
    Public Property BranchID As String = ""
    Public Property PeriodID As String = ""

#Region "1. Load"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_PeriodDate1
            .DataLoad()
            .Date1 = Today
            .Date2 = Today
            ' The ending-period flow passes its period: the check then covers that period's dates.
            If PeriodID <> "" Then .PeriodID = PeriodID
        End With

        btnOK.Enabled = MenuAllow.IsAdd
        Grid()
        ' Width zero keeps the text box out of sight while it still carries the MRowID binding
        ' that drives DetailSplit.
        txtMRowID.Width = 0
    End Sub
#End Region

#Region "2. Funtion Before/After Run"
    Private Function BefRun() As Boolean
        If AP_PeriodDate1.IsErrorDate1 Then Return False
        If AP_PeriodDate1.IsErrorDate2 Then Return False
        Return True
    End Function

#End Region

#Region "3. Load Grid"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        dgcDetail.Dock = DockStyle.Fill

        Dim GL As New JS_GridLayout
        With GL
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        Dim GLD As New JS_GridLayout
        With GLD
            ' The "D" suffix stores the detail grid's layout under its own ID, apart from the
            ' master grid's layout.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
    End Sub
#End Region

#Region "4. Binding"
    Private Sub Bind()
        ' Bind is called on every OK press. WinForms rejects a second binding on the same Text
        ' property, so the existing one is kept; it already points at DataBind.
        If txtMRowID.DataBindings.Count > 0 Then Return

        txtMRowID.DataBindings.Add(New Binding("Text", DataBind, "MRowID", True))
    End Sub

    Private Sub DetailSplit()
        ' The match is exact, case-sensitive string equality with the current MRowID. A master row
        ' with no detail lines leaves the detail grid empty.
        Dim query = From row In DataDetail
                         Where row.Field(Of String)("MRowID").Equals( _
                                 txtMRowID.Text _
                             )
                         Select row

        dgcDetail.DataSource = query.AsDataView
    End Sub
#End Region

#Region "5. Run SP, Laste..."

    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_spChecking_Run"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@iOption", ParaFR.iReport)
                .SqlParaAdd("@IsRePost", ParaFR.IsChecked)
                .SqlParaAdd("@UserID", JS_LoginID)

                DataList = .ReturnDataTable
            End With

            DataBind.DataSource = DataList

            'Nếu có dữ liệu
            If Not DataList Is Nothing Then RunSP = True
        Catch ex As Exception
            ' Clearing the rows keeps the grid from showing results of an earlier run after a
            ' failure.
            If Not DataList Is Nothing Then DataList.Clear()
            JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function

    Private Function DetailLoad() As Boolean
        DetailLoad = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_spChecking_Detail"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@UserID", JS_LoginID)

                DataDetail = .ReturnDataTable
            End With

            'Nếu có dữ liệu
            If Not DataDetail Is Nothing Then DetailLoad = True

        Catch ex As Exception
            If Not DataDetail Is Nothing Then DataDetail.Clear()
            JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function

#End Region

#Region "6. User Select On Grid"

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        With e
            ' Only double-clicks on data rows pass; negative handles are group rows.
            If .Clicks <= 1 Then Return
            If .RowHandle < 0 Then Return
        End With

        Dim MA As New JS_MenuAllow
        With MA
            ' TransID picks the entry form and DocumentID the record it opens.
            .MenuID = dgvList.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvList.GetRowCellValue(e.RowHandle, "DocumentID")
        End With

        AP.AP_Menu.MenuMdi(MA)
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' This fires whenever DataBind moves to another current row.
        DetailSplit()
    End Sub
#End Region

#Region "7. Botton"

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Kiểm tra các điều kiện trước khi thực hiện
        If BefRun() = False Then Exit Sub

        ' Bẫy lỗi
        On Error GoTo L0

        ' Hiển thị thông báo chờ
        JS_WaitFormShow()
        With ParaFR
            .ReportID = MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .CanPrt = MenuAllow.IsPrt
            ' The option group becomes @iOption, and the first header button's checked state
            ' becomes @IsRePost.
            .iReport = optCheck.EditValue
            .IsChecked = grbOption.CustomHeaderButtons.Item(0).IsChecked
        End With

        ' Thực thi sự kiện
        If RunSP() = True Then
            'Bind
            Bind()

            ' Thông báo nếu ko có dữ liệu
            dgcList.DataSource = DataBind

            dgvList.ExpandAllGroups()

            ' The explicit DetailSplit is needed because the new detail table can arrive without
            ' MRowID changing, so TextChanged would not re-filter.
            If DetailLoad() Then DetailSplit()

            ' With no rows, the user is told that no error documents were found.
            If DataBind.Count <= 0 Then
                JS_ShowAlert(Me, "Không tìm thấy chứng từ lỗi.", "Thông báo . . .")
            End If
        End If

        ' Tắt thông báo chờ
L0:     JS_WaitFormClose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region
End Class
