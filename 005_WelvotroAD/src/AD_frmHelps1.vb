' Edits a help node's name and PDF file name and saves them through the AD_clsHelp object passed
' in Help. The caller sets iRowID, pRowID, NodeText, PdfFile and Help before showing the form;
' Load copies NodeText and PdfFile into the text boxes. Save checks the name with
' JS_ErrorValidate, then calls HelpSave and closes with OK only when it returns True. In the PDF
' box, the button or the Space key opens a file picker, and Delete clears it.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

Public Class AD_frmHelps1
    Public Property iRowID As Integer
    Public Property pRowID As Integer
    Public Property NodeText As String
    Public Property PdfFile As String
    Public Property Help As AD_clsHelp

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iStatus = 1

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True

        txtName.Text = NodeText
        txtPdfFile.Text = PdfFile
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' A True result from JS_ErrorValidate on the name box stops the save, so HelpSave is never
        ' called.
        If JS_ErrorValidate(txtName, "") Then Return

        If Help.HelpSave(iRowID, pRowID, txtName.Text, txtPdfFile.Text) Then
            DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPdfFile.ButtonClick
        GetFile()
    End Sub
    Private Sub txtPdfFile_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPdfFile.KeyDown
        If e.KeyCode = Keys.Space Then
            GetFile()
        ElseIf e.KeyCode = Keys.Delete Then
            txtPdfFile.Text = ""
        End If
    End Sub

    Private Sub GetFile()
        Using dlg As New OpenFileDialog
        With dlg
            .Title = "Chọn file nội dung"
            .Filter = "Pdf file|*.pdf"
            .Multiselect = False
            .RestoreDirectory = True
            .ValidateNames = True
            .InitialDirectory = Help.Path

            If .ShowDialog() = DialogResult.OK Then
                ' SafeFileName drops the folder and keeps only the file name; the dialog starts in
                ' Help.Path.
                txtPdfFile.Text = .SafeFileName
            End If
        End With
        End Using
    End Sub

End Class
