' Edits one FastReport template record and shows the list of SQL sources tied to it. ReportID and
' MRowID must be set before the form loads, because Load reads them to fetch the record into the
' text boxes and to bind the SQL grid. Saving validates the inputs, reads the chosen .frx file
' into bytes when it exists, and copies every field back before calling DataSave. Double-clicking
' the grid opens the SQL editor dialog and then reloads the list.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class FR_frmFastReport

    '--------------------------------------------------------------------------------
    ' * Class   : FR_frmFastReport
    ' * Purpose : Form thêm/sửa mẫu báo cáo FastReport và xem danh sách SQL nguồn của báo cáo.
    '--------------------------------------------------------------------------------
    Private Property FReport As New FR_clsFastReport
    ''' <summary>
    ''' Filled by SQLLoad using the same MRowID as the report record, so the grid always shows that
    ''' record's SQL rows.
    ''' </summary>
    Private Property Query As New FR_clsFastReportSQL
    Private Property ReportFile As String = ""

    Public Property ReportID As String
    Public Property MRowID As String
    Private Sub DataLoad()
        FReport.FRField.ReportID = ReportID
        FReport.FRField.MRowID = MRowID
        ' DataGet needs both keys set first; the text boxes below are filled from what it loads.
        FReport.FRField.DataGet()

        txtReportID.Text = ReportID
        txtReportName1.Text = FReport.FRField.ReportName1
        txtReportName2.Text = FReport.FRField.ReportName2
        txtReportTitle1.Text = FReport.FRField.ReportTitle1
        txtReportTitle2.Text = FReport.FRField.ReportTitle2
        txtFolderName.Text = FReport.FRField.FolderName
        txtFileName.Text = FReport.FRField.FileName
        ReportFile = FReport.FRField.FileName
        txtCZID.Text = FReport.FRField.CZID
        nudiRow.Value = FReport.FRField.iRow

        SQLLoad()

    End Sub

    Private Sub SQLLoad()
        Query.MRowID = MRowID
        Query.ListLoad()
        dgcList.DataSource = Query.ListBind
    End Sub

    Private Sub GridView()
        Dim _gridLayout As New JS_GridLayout
        With _gridLayout
            .GridID = "FRSQL"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' VB's Or does not short-circuit, so every validator runs and each empty field gets
        ' marked, not just the first one. Any single True from a validator blocks the save.
        If JS_ErrorValidate(txtReportName1, "") Or
            JS_ErrorValidate(txtReportTitle1, "") Or
            JS_ErrorValidate(txtFileName, "") Or
            JS_ErrorValidate(txtFolderName, "") Or
            JS_ErrorValidate(txtFileName, "") Then

            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        GridView()

        nudiRow.MinValue = 1
        nudiRow.MaxValue = -1
        DataLoad()


    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        Dim op As New OpenFileDialog
        With op
            .Title = "Chọn file Mẫu báo cáo"
            .Filter = "Report file: *.frx |*.frx"

            Dim result As DialogResult = .ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                txtFileName.Text = .FileName
                ' ReportFile holds only the file name, while the text box shows the full path. It
                ' is set here and when the record loads.
                Me.ReportFile = .SafeFileName

            End If

        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub

        Dim iType As Boolean
        ' When the text box holds a path to an existing file, its bytes are stored and DataSave
        ' gets True. Otherwise, as with an unchanged name loaded from the record, FileSource is
        ' cleared and DataSave gets False.
        If SV.Libs.JS_FileExists(txtFileName.Text) Then
            FReport.FRField.FileSource = JS_Funs.JS_File2Byte(txtFileName.Text)
            iType = True
        Else
            FReport.FRField.FileSource = Nothing
            iType = False
        End If

        With FReport
            .FRField.MRowID = MRowID
            .FRField.ReportID = ReportID
            .FRField.ReportName1 = txtReportName1.Text
            .FRField.ReportName2 = txtReportName2.Text
            .FRField.ReportTitle1 = txtReportTitle1.Text
            .FRField.ReportTitle2 = txtReportTitle2.Text

            .FRField.FolderName = txtFolderName.Text
            ' Saves the short name from ReportFile rather than the text box, which may hold a full
            ' path after browsing.
            .FRField.FileName = ReportFile

            .FRField.CZID = txtCZID.Text
            ' CByte throws OverflowException above 255, so a row number past that fails here at
            ' save time.
            .FRField.iRow = CByte(nudiRow.Value)

            If .FRField.DataSave(iType) Then
                With JS_Common.JS_Msg
                    .Msg1 = "Đã lưu thành công."
                    .Msg2 = "Saved success"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
            End If
        End With
    End Sub

    Private Sub dgvControl_DoubleClick(sender As Object, e As EventArgs) Handles dgcList.DoubleClick
        Dim iRow As Integer = -1
        ' A negative handle, which means no data row is focused, is passed on as Position -1.
        If dgvList.FocusedRowHandle >= 0 Then
            iRow = dgvList.FocusedRowHandle
        End If

        Using f As New FR_frmFastReportSQL
            With f
                .MRowID = Me.MRowID
                .Position = iRow
                .ShowDialog()
            End With
        End Using

        ' Reloads after the dialog closes so edits made there appear in the grid.
        SQLLoad()
    End Sub
End Class
