' Lists the columns of a data grid so the user can tick the ones to update from Excel, then saves
' each ticked column through a stored procedure. On load the grid is laid out with checkbox
' multi-select and filled from AP_spExcelUpdate_Get using GridID. The edit action calls ColuSave
' once per selected row. That call sends MenuID, ColPrimary, TblUpdate and TblTempl, so these
' properties are set before that action runs.
Imports System.Data
Imports Welvotro.Libs

Public Class AP_frmExcelUpdate
    ''' <summary>
    ''' Display ID của truy vấn tạo lưới dữ liệu.
    ''' </summary>
    Public Property GridID As String
    ''' <summary>
    ''' Cột khóa chính.
    ''' </summary>
    Public Property ColPrimary As String
    ''' <summary>
    ''' Bảng dữ liệu update.
    ''' </summary>
    Public Property TblUpdate As String
    ''' <summary>
    ''' Bảng template dữ liệu.
    ''' </summary>
    Public Property TblTempl As String
    ''' <summary>
    ''' ID của màn hình.
    ''' </summary>
    Public Property MenuID As String

    ''' <summary>
    ''' The same table object feeds both the grid and the action bar.
    ''' </summary>
    Private Property ListData As DataTable
    ''' <summary>
    ''' Khởi tạo lưới.
    ''' </summary>
    Private Sub Grid()
        Me.dgcColu.Dock = DockStyle.Fill
        Dim _grid As New JS_GridLayout
        With _grid
            ' The layout key is fixed here, while GridID only selects which rows are loaded.
            .GridID = "APEU"
            .GridView = Me.dgvColu
            .Layout()
        End With
        With Me.dgvColu
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        End With
    End Sub
    ''' <summary>
    ''' Load dữ liệu cột update.
    ''' </summary>
    Private Sub ColuLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spExcelUpdate_Get"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridID)
            ListData = .ReturnDataTable
        End With
        Me.dgcColu.DataSource = ListData
        Me.JS_ActionBar1.DataSource = ListData
    End Sub
    ''' <summary>
    ''' Lưu cột cần update.
    ''' </summary>
    Public Function ColuSave(_ColUpdate As String) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spExcelUpdate_Set"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ColPrimary", ColPrimary)
            .SqlParaAdd("@ColUpdate", _ColUpdate)
            .SqlParaAdd("@TblUpdate", TblUpdate)
            .SqlParaAdd("@TblTempl", TblTempl)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' Returns the execution result, which ClickEdit uses to stop at the first failed
            ' column.
            Return .ExecNonTrans
        End With
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        ColuLoad()
        Me.iStatus = 1
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' With no rows selected the loop is skipped and the dialog still closes with OK. On a
        ' failure, columns saved earlier in the loop are not undone here, and the dialog stays
        ' open.
        For _row As Integer = 0 To Me.dgvColu.GetSelectedRows.Count - 1
            Dim _drColu As DataRow = Me.dgvColu.GetDataRow(Me.dgvColu.GetSelectedRows(_row))
            If ColuSave(CStr(_drColu("ColField"))) = False Then GoTo ERR
        Next
        Me.DialogResult = DialogResult.OK
        Exit Sub
ERR:    JS_ShowAlert(Me, "Cập nhật dữ liệu từ Excel gặp lỗi.", "Thông báo . . .")
    End Sub

End Class
