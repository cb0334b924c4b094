' Lists the documents returned by the stored procedure MM_spViewQuery1 for a chosen period and
' check option, and can rerun that procedure in repair mode. OK and Repair both build a JS_ParaFR
' from the period control and the option group and pass it to RunSP. RunSP loads ListData and
' points ListBind at it, then Bind links a hidden row-ID box and the grid displays the rows.
' Double-clicking a row opens its document, and the date cells are highlighted when the document
' date falls before the order date.
Imports DevExpress.Utils.Editors
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid

Imports System.Windows.Forms
Imports System.Drawing

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR

Public Class MM_frmViewQuery1
#Region "Khai bao bien "
    ''' <summary>
    ''' ListData holds the table from the latest RunSP call, and ListBind wraps it so that the grid
    ''' and txtMRowID follow the same current row.
    ''' </summary>
    Private Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region

#Region "Load Form "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_PeriodDate1
            .iRange = 0
            .iPeriodic = 1
            ' The date boxes can be edited only when JS_IsWelvotro is true.
            .Date1Enable = JS_IsWelvotro
            .Date2Enable = JS_IsWelvotro
            .DataLoad()
        End With
        ' Grid
        Grid()

        ' At zero width the bound row-ID box stays on the form but is not visible.
        txtMRowID.Width = 0
    End Sub

#End Region

#Region "Su kien click"
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 Then
            ' Negative handles are group or header rows, which have no data row to open.
            If e.RowHandle < 0 Then Return
            Dim _Menu As New JS_MenuAllow
            With _Menu
                .MenuID = CStr(dgvList.GetRowCellValue(e.RowHandle, "TransGA"))
                .EntryID = CStr(dgvList.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(_Menu)
        End If
    End Sub

#End Region
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If IsNothing(e.Column) = True Then Return
        If e.RowHandle < 0 Then Return
        ' Only cells in these two date columns are coloured, and they are matched by column name.
        If New String() {"DocumentDate", "OrderDate"}.Contains(e.Column.Name) = False Then Return
        '
        Dim rowsView As DataRow = dgvList.GetDataRow(e.RowHandle)

        ' DateDiff gives DocumentDate minus OrderDate in days. For example, an order on the 10th
        ' with a document on the 8th gives -2, so both date cells turn Tomato.
        If DateDiff(DateInterval.Day, CDate(rowsView("OrderDate")), CDate(rowsView("DocumentDate"))) < 0 Then
            e.Appearance.BackColor = Color.Tomato
        End If


    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim _FR As New JS_ParaFR
        With _FR
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .CanPrt = MenuAllow.IsPrt
            .iReport = CInt(optCheck.EditValue)
            .IsChecked = False
        End With
        '
        If RunSP(_FR) = False Then Return
        Bind()
        dgcList.DataSource = ListBind
        dgvList.ExpandAllGroups()
        ' Only OK shows this alert when no error documents are found, while Repair refreshes the
        ' grid silently.
        If Not ListBind.Count > 0 Then
            JS_Funs.JS_ShowAlert(Me, "Không tìm thấy chứng từ lỗi.", "Thông báo . . .")
            Return
        End If
    End Sub

    Private Sub btnRepair_Click(sender As Object, e As EventArgs) Handles btnRepair.Click
        Dim _FR As New JS_ParaFR
        With _FR
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .CanPrt = MenuAllow.IsPrt
            .iReport = CInt(optCheck.EditValue)
            ' This value is sent as @IsRepair, which switches the same procedure into repair mode.
            .IsChecked = True
        End With
        '
        If RunSP(_FR) = False Then Return
        Bind()
        dgcList.DataSource = ListBind
        dgvList.ExpandAllGroups()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _Layout As New JS_GridLayout
        With _Layout
            ' The saved grid layout uses the same menu ID that is sent as ReportID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub Bind()
        ' The binding is added only once, because ListBind stays the same object and only its
        ' DataSource changes.
        If txtMRowID.DataBindings.Count > 0 Then Return
        txtMRowID.DataBindings.Add(New Binding("Text", ListBind, "GAMRowID", True))
    End Sub

    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_spViewQuery1"
                .SqlParaClear()
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@iCheck", _FR.iReport)
                .SqlParaAdd("@IsRepair", _FR.IsChecked)
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End With
            ' The function returns False on any exception or when no table comes back, and callers
            ' then skip rebinding the grid.
            If Not IsNothing(ListData) Then RunSP = True
        Catch ex As Exception
            JS_Funs.JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function

End Class
