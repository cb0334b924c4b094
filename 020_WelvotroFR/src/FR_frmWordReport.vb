' Edits one report record of Word's bound list and saves it, optionally with a template file the
' user picks. Word and Position must be set before the form loads. Browsing keeps the chosen
' file's full path apart from the bound file name. Saving validates the required fields, attaches
' the template bytes when that path exists, and calls ListSave.
Imports Welvotro.Libs

Public Class FR_frmWordReport
    Public Property Word As FR_clsWord
    Public Property Position As Int32
#Region "Declare"
    Private Property ReportFile As String
#End Region
#Region "Funtions"
    Private Sub DataBind()
        ' Every control binds to the same ListBind, so moving its Position changes all of them at
        ' once.
        txtReportName.DataBindings.Add(New Binding("Text", Word.ListBind, "ReportName", True))
        txtReportTitle.DataBindings.Add(New Binding("Text", Word.ListBind, "ReportTitle", True))
        txtSQLQuery.DataBindings.Add((New Binding("Text", Word.ListBind, "SQLQuery", True)))
        txtFileName.DataBindings.Add(New Binding("Text", Word.ListBind, "FileName", True))
        txtReportID.DataBindings.Add(New Binding("Text", Word.ListBind, "ReportID", True))
        txtFolderName.DataBindings.Add(New Binding("Text", Word.ListBind, "FolderName", True))
        txtCZID.DataBindings.Add(New Binding("Text", Word.ListBind, "CZID", True))
        nudiRow.DataBindings.Add(New Binding("Value", Word.ListBind, "iRow", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Or does not short-circuit, so all four checks run, and a True from any of them blocks
        ' the save.
        Dim M As Boolean = JS_ErrorValidate(txtReportName, "")
        M = M Or JS_ErrorValidate(txtReportTitle, "")
        M = M Or JS_ErrorValidate(txtFolderName, "")
        M = M Or JS_ErrorValidate(txtFileName, "")
        If M Then Return False
        Return True
    End Function
#End Region
#Region "Events"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        DataBind()
        ' Position is applied after binding so that the controls show the caller's chosen row.
        Word.ListBind.Position = Position
        ReportFile = ""
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        With dlg
            .Title = "Chọn file Mẫu báo cáo"
            .Filter = "Report file: *.doc |*.doc"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The text box gets only the file name, while ReportFile keeps the full path for
                ' reading the file at save time.
                txtFileName.Text = .SafeFileName
                ReportFile = .FileName
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) _
            Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        Dim HasFile As Boolean
        ' ReportFile is set only by browsing. Without a picked file, FileSource is cleared and
        ' ListSave gets False.
        If SV.Libs.JS_FileExists(ReportFile) Then
            Word.FileSource = JS_File2Byte(ReportFile)
            HasFile = True
        Else
            Word.FileSource = Nothing
            HasFile = False
        End If
        With Word
            If .ListSave(HasFile) Then
                With JS_Msg
                    .Msg1 = "Đã lưu thành công."
                    .Msg2 = "Saved success"
                End With
                ' Setting DialogResult closes a modally shown form and reports success to the
                ' caller. If the save fails, the form stays open.
                DialogResult = DialogResult.OK
            End If
        End With
    End Sub
#End Region
End Class
