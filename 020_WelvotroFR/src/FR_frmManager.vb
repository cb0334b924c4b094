' Maintains a list of report definitions, each tied to an .frx template file, and the SQL entries
' of the selected one. On load both grids are laid out, the reports are loaded into
' Report.ReportBind, and the text boxes are bound to that same source, so moving in the list
' changes the current record. A change of the MRowID text reloads the SQL grid through Query. The
' action bar handlers copy the editors into Report.FRField, then save or delete through it and
' reload the list. A group button rebuilds language data for every listed report.
Imports System.IO
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class FR_frmManager
    Inherits JS_Form

#Region "Local variable"
    Private Property Report As New FR_clsFastReport
    Private Property Query As New FR_clsFastReportSQL
#End Region

#Region "Local sub .."
    '-----------------------------------------------------
    Private Sub GridList()
        '----------------------------------------
        ' - Mo ta: Load Do"I tuo7ng luo*i Danh ma(.c LS
        '-----------------------------------------------
        dgcList.Dock = DockStyle.Fill
        ' The layout stored under this grid ID is applied to dgvList; the detail grid uses its own
        ' ID.
        Const sGridID As String = "FRL"
        With New JS_GridLayout
            .GridID = sGridID
            .GridView = dgvList
            .Layout()
        End With

        ' Rows cannot be added or deleted in the grid itself; records change only through the
        ' action bar handlers.
        dgvList.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
    End Sub
    Private Sub GridDetail()
        '----------------------------------------
        ' - Mo ta: Load Do"I tuo7ng luo*i Danh ma(.c SQL
        '-----------------------------------------------
        dgcDetail.Dock = DockStyle.Fill
        Const sGridID As String = "FRSQL"
        With New JS_GridLayout
            .GridID = sGridID
            .GridView = dgvDetail
            .Layout()
        End With

        dgvDetail.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        dgvDetail.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
    End Sub
    ''' <summary>
    ''' Formatting is enabled on every binding. The number box binds Value, not Text, so iRow stays
    ''' numeric.
    ''' </summary>
    Private Sub DataBind()
        '--------------------------------------
        '- Mo ta: Su. Du.ng ket noi. du. lie.u cho textBot
        '--------------------------------------
        txtMRowID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "MRowID", True))
        txtReportID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "ReportID", True))
        txtReportName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "ReportName1", True))
        txtReportName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "ReportName2", True))
        txtReportTitle1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "ReportTitle1", True))
        txtReportTitle2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "ReportTitle2", True))
        txtFolderName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "FolderName", True))
        txtFileName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "FileName", True))
        txtCZID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Report.ReportBind, "CZID", True))
        nudiRow.DataBindings.Add(New System.Windows.Forms.Binding("Value", Report.ReportBind, "iRow", True))
    End Sub
    Private Sub ReportList()
        ' The user's grid filter is kept because reloading the data source would clear it.
        Dim sFilter As String = dgvList.ActiveFilterString
        Report.ReportLoad()
        dgcList.DataSource = Report.ReportBind
        JS_ActionBar1.DataSource = Report.ReportBind
        ' Resets the form status to 1 after every load, including after save, undo and delete.
        iStatus = 1
        dgvList.ActiveFilterString = sFilter
    End Sub
    Private Sub SQLLoad()
        ' The SQL entries are loaded for the record whose MRowID is shown, so this must run after
        ' the bound text has changed.
        Query.MRowID = txtMRowID.Text
        Query.ListLoad()
        dgcDetail.DataSource = Query.ListBind
    End Sub
    Private Sub Browse()
        '------------------------------------
        'Tạo dialog box để nhập đường dẫn file Mẫu báo cáo 
        '------------------------------------
        Dim fd As New System.Windows.Forms.OpenFileDialog()
        With fd
            .Title = "Chọn file Mẫu báo cáo"
            .Filter = "Report file: *.frx |*.frx"
            If .ShowDialog() = DialogResult.OK Then
                ' The text box gets the full path, which save reads from disk, while
                ' FRField.FileName gets only the name without a folder.
                txtFileName.Text = .FileName
                Report.FRField.FileName = .SafeFileName
            End If
        End With

    End Sub
    ''' <summary>
    ''' Returns True only when no check fails. JS_ErrorValidate returning True on any field counts
    ''' as a failure, and JS_ErrorPro is cleared first so old error marks do not remain.
    ''' </summary>
    Private Function BefSave() As Boolean
        '-------------------------------------
        'Check điều kiện lưu
        '-------------------------------------
        JS_ErrorPro.Clear()
        Dim b1 As Boolean = JS_ErrorValidate(txtReportName1, "")
        Dim b2 As Boolean = JS_ErrorValidate(txtReportTitle1, "")
        Dim b3 As Boolean = JS_ErrorValidate(txtFileName, "")
        Dim b4 As Boolean = JS_ErrorValidate(txtFolderName, "")
        Dim b5 As Boolean = JS_ErrorValidate(txtFileName, "")
        If b1 Or b2 Or b3 Or b4 Or b5 Then Return False
        Return True
    End Function
#End Region

#Region "Framework .."
    ''' <summary>
    ''' The order matters: the grids are configured before data arrives, and the editors are bound
    ''' after ReportList has filled ReportBind.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        nudiRow.MinValue = 0
        nudiRow.MaxValue = -1

        GridList()
        GridDetail()
        ReportList()
        DataBind()
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Browse()
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only multi-click on a real data row cell acts. Row handles below zero and clicks outside
        ' a column are ignored, and the form then enters status 3, the value ClickEdit also sets.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        iStatus = 3
        Browse()
    End Sub
    Private Sub dgvDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.DoubleClick
        ' Position stays -1 when no detail row is focused, for example when the grid is empty.
        Dim i As Integer = -1
        If dgvDetail.FocusedRowHandle >= 0 Then i = dgvDetail.FocusedRowHandle
        With New FR_frmFastReportSQL
            .MRowID = txtMRowID.Text
            .Position = i
            .ShowDialog()
            ' The SQL grid is reloaded after the dialog closes so its changes show, and the dialog
            ' is then disposed.
            SQLLoad()
            .Dispose()
        End With
    End Sub
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        Dim bFileName As System.Windows.Forms.Binding = txtFileName.DataBindings("Text")
        ' Reads the file-name binding directly so the text box already holds the new record's
        ' value before it is copied into FRField.
        If bFileName IsNot Nothing Then bFileName.ReadValue()
        Report.FRField.FileName = txtFileName.Text
        SQLLoad()
    End Sub

    Private Sub _CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Cancel stops the rebuild; only OK continues.
        If JS_MsgBox("Are you sure?", MsgBoxStyle.OkCancel, JS_MsgImage.Information, JS_MsgButton.Default) = DialogResult.Cancel Then Exit Sub
        JS_WaitFormShow()
        Dim Lang As New FR_clsFastReportLang
        ' For each report row, the steps run in a fixed order: ReportFile, then GetLang, LangDel
        ' and LangSave, all sharing one Lang object.
        For Each dr As DataRow In Report.ReportList.Rows
            With Lang
                .InfoFR.FRField.MRowID = dr("MRowID")
                .InfoFR.ReportFile()
                .GetLang()
                .LangDel()
                .LangSave()
            End With
        Next
        JS_WaitFormClose()
    End Sub
#End Region

#Region "Action bar .."
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        ' iRow is taken from the number box before DataCopy runs.
        Report.FRField.iRow = nudiRow.Value
        Report.DataCopy()
        txtReportName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The list grid is enabled only while CanClose is true, so the user cannot switch records
        ' while it is false.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        Dim bCheckFileExists As Boolean
        ' If the path exists on disk, its bytes are stored and True is passed to DataSave.
        ' Otherwise no bytes are stored, the typed text becomes the file name, and False is
        ' passed.
        If SV.Libs.JS_FileExists(txtFileName.Text) Then
            Report.FRField.FileSource = JS_File2Byte(txtFileName.Text)
            bCheckFileExists = True
        Else
            Report.FRField.FileSource = Nothing
            Report.FRField.FileName = txtFileName.Text
            bCheckFileExists = False
        End If
        With Report
            .FRField.MRowID = txtMRowID.Text
            .FRField.ReportID = txtReportID.Text
            .FRField.ReportName1 = txtReportName1.Text
            .FRField.ReportName2 = txtReportName2.Text
            .FRField.ReportTitle1 = txtReportTitle1.Text
            .FRField.ReportTitle2 = txtReportTitle2.Text
            .FRField.FolderName = txtFolderName.Text
            .FRField.CZID = txtCZID.Text
            .FRField.iRow = nudiRow.Value
            ' The message is shown and the list reloaded only when DataSave reports success.
            If .FRField.DataSave(bCheckFileExists) Then
                JS_Msg.Msg1 = "Đã lưu thành công."
                JS_Msg.Msg2 = "Saved success"
                JS_ActionBar1.Msg = JS_Msg
                ReportList()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ReportList()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Deletion is skipped when the sending control's Tag is "Deny" or when no record is
        ' selected.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If txtMRowID.Text.Equals("") Then Exit Sub
        Report.FRField.MRowID = txtMRowID.Text
        ' The list is reloaded only after a successful delete.
        If Report.FRField.DataDel Then ReportList()
    End Sub
#End Region
End Class
