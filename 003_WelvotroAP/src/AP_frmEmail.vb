' Lets the user gather attachment files and recipients and edit a subject and message, then passes
' them to the SMTP object for sending. On load the two grids get their layouts. The file table is
' seeded with the File property when it is not empty, and the text boxes are filled from
' SMTP.Recipient. The recipient grid gains a blank row whenever its last row has both a name and
' an address. Sending runs BefSend, attaches each non-empty path, collects recipients through
' Email_Get, and closes with OK only when Send returns True.
#Region "Imports"
Imports DevExpress.XtraGrid
Imports Welvotro.Libs
Imports Welvotro.DM
Imports DevExpress.XtraBars
#End Region

Public Class AP_frmEmail
#Region "Properties"
    ''' <summary>
    ''' DataLoad reads File once at load, and a non-empty value becomes the first row of the file
    ''' list.
    ''' </summary>
    Public Property File As String
    ''' <summary>
    ''' Supplies the initial subject and message, and at send time receives the attachments, the
    ''' edited texts and the recipient list.
    ''' </summary>
    Public Property SMTP As New AP_clsSMTP
    Private Property RecipientList As New DataTable
    Private Property FileList As New DataTable

#End Region

#Region "Load Grid"
    ''' <summary>
    ''' The file grid allows no built-in adding or deleting of rows, so files enter only through
    ''' DataLoad and btnFile.
    ''' </summary>
    Private Sub Grid()
        Dim layout As New JS_GridLayout
        With layout
            .GridID = "APEM1"
            .GridView = dgvFiles
            .Layout()
        End With
        dgvFiles.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        dgvFiles.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False


        dgcRecipient.Dock = DockStyle.Fill
        Dim layout1 As New JS_GridLayout
        With layout1
            .GridID = "APEM2"
            .GridView = dgvRecipient
            .Layout()
        End With


    End Sub

    ''' <summary>
    ''' Columns are added on every call, and DataTable rejects a duplicate column name, so this runs
    ''' once per form, after Grid in Me_Load.
    ''' </summary>
    Private Sub DataLoad()
        With FileList
            .Columns.Add("FilePath")
        End With
        If File.Equals("") = False Then
            Dim row = FileList.NewRow()
            row("FilePath") = File
            FileList.Rows.Add(row)
        End If
        dgcFiles.DataSource = FileList

        With RecipientList
            .Columns.Add("Name")
            .Columns.Add("Address")
        End With
        dgcRecipient.DataSource = RecipientList

    End Sub

    ''' <summary>
    ''' Empty strings rather than DBNull are stored so that the Equals("") tests in the grid
    ''' handlers and Email_Get see the new cells as empty.
    ''' </summary>
    Public Sub NewRow()
        Dim row = RecipientList.NewRow
        With row
            .Item("Name") = ""
            .Item("Address") = ""
        End With
        RecipientList.Rows.Add(row)

    End Sub

    Private Function BefSend() As Boolean
        ' Sending stops when no recipient row has an address; the recipient tab is then
        ' shown with the message.
        ' Ends the edits first, so an address just typed in counts.
        RecipientList.AcceptChanges()
        If RecipientList.Select("Address <> ''").Length = 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập địa chỉ email nhận."
                .Msg2 = "Please input Recipient list"
            End With
            JS_PrintBar1.Msg = JS_Common.JS_Msg.Msg
            XtraTabControl1.SelectedTabPage = pageRecipient
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        DataLoad()
        txtSubject.Text = SMTP.Recipient.Subject
        txtMsg.Text = SMTP.Recipient.Msg

    End Sub

    ''' <summary>
    ''' A row is added when the grid is empty, or when the last row is focused and holds both a Name
    ''' and an Address. For example, with handles 0 to 2, clicking row 1 adds nothing.
    ''' </summary>
    Private Sub dgvRecipient_Click(sender As Object, e As EventArgs) Handles dgvRecipient.Click
        If dgvRecipient.RowCount > 0 Then
            If dgvRecipient.FocusedRowHandle < dgvRecipient.RowCount - 1 Then Exit Sub
            If dgvRecipient.GetRowCellValue(dgvRecipient.FocusedRowHandle, "Name").Equals("") Then Exit Sub
            If dgvRecipient.GetRowCellValue(dgvRecipient.FocusedRowHandle, "Address").Equals("") Then Exit Sub
        End If

        NewRow()

    End Sub


    ''' <summary>
    ''' Applies the click handler's test without the empty-grid case, so finishing the last row's
    ''' second cell immediately offers a fresh blank row.
    ''' </summary>
    Private Sub dgvRecipient_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvRecipient.CellValueChanged
        If dgvRecipient.FocusedRowHandle < dgvRecipient.RowCount - 1 Then Exit Sub
        If dgvRecipient.GetRowCellValue(dgvRecipient.FocusedRowHandle, "Name").Equals("") Then Exit Sub
        If dgvRecipient.GetRowCellValue(dgvRecipient.FocusedRowHandle, "Address").Equals("") Then Exit Sub

        NewRow()

    End Sub
#End Region

#Region "Print Bar"
    ''' <summary>
    ''' Chosen files are appended to those already listed, so picking the same file twice lists it
    ''' twice.
    ''' </summary>
    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click

        Dim Open As New OpenFileDialog
        With Open
            .Title = "Chọn File để gửi đính kèm email"
            .Filter = "Tất cả|*.*"
            .Multiselect = True
            If (.ShowDialog = DialogResult.OK) Then
                For Each FileName As String In .FileNames
                    Dim row = FileList.NewRow()
                    row("FilePath") = FileName
                    FileList.Rows.Add(row)
                Next
                dgcFiles.DataSource = FileList
            End If
        End With

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefSend() = False Then Exit Sub

        Dim result As Boolean = True
        ' Rows with an empty path are skipped, and every other path becomes a Net.Mail.Attachment
        ' added to SMTP.Recipient.Files.
        If FileList.Rows.Count > 0 Then
            For Each row As DataRow In FileList.Rows
                If row("FilePath").Equals("") Then
                    Continue For
                End If

                Dim att As New Net.Mail.Attachment(row("FilePath"))
                SMTP.Recipient.Files.Add(att)
            Next
        End If

        Dim Recipients = Email_Get()
        With SMTP
            ' Sender details are loaded just before Send, and the subject and message are taken
            ' from the text boxes now, replacing the values Me_Load copied in.
            .Sender.User_Get()
            .Recipient.Subject = txtSubject.Text
            .Recipient.Msg = txtMsg.Text
            If .Send(Recipients) = False Then result = False
        End With

        ' When Send fails, the form stays open with its dialog result unchanged.
        If result = True Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub
#End Region

#Region "Email"
    ''' <summary>
    ''' Rows without an address are skipped. A row with an address but no name has the address
    ''' written into its Name cell as well, so a row ("", "x@y") becomes a recipient named "x@y".
    ''' </summary>
    Private Function Email_Get() As List(Of AP_clsRecipient)
        RecipientList.AcceptChanges()
        Dim Value As New List(Of AP_clsRecipient)

        Dim row As DataRow
        For Each row In RecipientList.Rows
            If row("Address").Equals("") Then
                Continue For
            End If
            If row("Name").Equals("") Then
                row("Name") = row("Address")
            End If

            Dim Recipient As New AP_clsRecipient
            With Recipient
                .Name = row("Name")
                .Address = row("Address")
            End With
            Value.Add(Recipient)
        Next

        Return Value
    End Function
#End Region

End Class
