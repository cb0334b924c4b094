Imports Welvotro.Libs

Public Class FR_frmFastReportLang
    Inherits JS_Form

    Public Property LangFR As FR_clsFastReportLang = New FR_clsFastReportLang

#Region " Quản lý bảng hiển thị dữ liệu "

    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "FRLang"
            .GridView = dgvList
            .Layout()
        End With
        ' Rows are not deleted from the grid directly; deletion goes through the action bar.
        dgvList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Hiển thị dữ liệu
        GridView()
        LangFR.InfoFR.ReportFile()
        LangFR.GetLang()
        dgcList.DataSource = LangFR.ListData
        JS_ActionBar1.DataSource = LangFR.ListData
        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.DelEnable = True
    End Sub

#End Region

#Region " Sửa Remark "

    Private Sub dgvList_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvList.ButtonEditClick
        Dim dtr As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        If dtr Is Nothing Then Exit Sub
        With New AP_Remark
            ' The column name is used as the field name, so grid column names must match the data
            ' columns.
            .Remark = dtr(dgvList.FocusedColumn.Name)
            If .ShowDialog() = DialogResult.OK Then
                dgvList.SetFocusedValue(.Remark)
                dtr(dgvList.FocusedColumn.Name) = .Remark
            End If
        End With
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status 1 when rows were loaded and 0 when the list is empty; neither unlocks the grid,
        ' only the edit status does.
        iStatus = IIf(LangFR.ListData.Rows.Count > 0, 1, 0)
    End Sub

#End Region

#Region " JS_ActionBar: Quản lý sự kiện thanh chức năng chuẩn "

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Nếu không được quyền xóa thì kết thúc
        If sender.Tag.Equals("Deny") = True Then Exit Sub

        ' Xóa ngôn ngữ
        If LangFR.LangDel = True Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Nếu không được quyền sửa thì kết thúc
        If sender.Tag.Equals("Deny") = True Then Exit Sub

        ' Chuyển trạng thái từ Đang Xem > Đang Sửa
        iStatus = 3
    End Sub

    ''' <summary>
    ''' Marked rows are deleted before new entries are saved, and the dialog closes with OK only if
    ''' both succeed.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Chấm dứt nhập liệu lưới và kết thúc hoạt động dòng đang thao tác
        With LangFR
            ' Commit the cell still being edited, otherwise its value is not in the data when
            ' saving.
            .ListBind.EndEdit()

            ' Xóa các dòng đã đánh dấu xóa trên lưới > nếu gặp lỗi thì kết thúc
            If .LangDel <> True Then Exit Sub

            ' Ghi ngôn ngữ mới > nếu gặp lỗi thì kết thúc
            If .LangSave <> True Then Exit Sub
            DialogResult = DialogResult.OK
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The grid stays read-only for status 0 or 1, so edits are possible only after Edit sets
    ''' status 3.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Thay đổi trạng thái lưới theo trạng thái đang xem hoặc sửa
        dgvList.OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
        dgvList.OptionsView.ShowAutoFilterRow = True
        dgvList.ActiveFilterEnabled = False
        dgvList.ClearSorting()
    End Sub

#End Region


End Class
