' Lets users sign or clear up to five signature slots for a report entry and keeps the report's
' signature area in step with them. Each of the five buttons takes its title from a custom sign
' setup, or failing that from the report's txtSignerN1 objects, and text and picture boxes are
' bound to the entry's signature record. Clicking a button checks ownership in BefDel, then
' DataSave writes through Signed and DataLoad refreshes the panel. MenuAllow.ParaFR carries the
' IDs and the chosen slot between these methods, and closing the form hands it to RePrint.
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class FR_frmFastReportSigned

    Public Property ReportFR As FastReport.Report
    Private Property Signed As New FR_clsFastReportSigned
    Private Property Sign As New FR_clsFastReportSign

    Private Sub DataLoad()
        iStatus = JS_Status.View

        'Tiêu đề.
        txtEntryID.Text = MenuAllow.ParaFR.EntryID

        'Vẽ bảng ký.
        Sign.MRowID = MenuAllow.ParaFR.ReportRowID
        Sign.DataGet()
        ' Custom titles from the sign setup take precedence; the report's own signer captions are
        ' only read when no custom setup exists.
        If Sign.IsCustom Then
            btnSign1.Text = Sign.Title1
            btnSign2.Text = Sign.Title2
            btnSign3.Text = Sign.Title3
            btnSign4.Text = Sign.Title4
            btnSign5.Text = Sign.Title5

        Else
            'Lấy ra tiêu đề chữ ký của chứng từ.
            For Each ctrl In ReportFR.AllObjects
                ' When no object matches, the button keeps its designer text; when several objects
                ' share a name, the last one visited wins.
                If ctrl.Name.Equals("txtSigner11") Then btnSign1.Text = ctrl.Text
                If ctrl.Name.Equals("txtSigner21") Then btnSign2.Text = ctrl.Text
                If ctrl.Name.Equals("txtSigner31") Then btnSign3.Text = ctrl.Text
                If ctrl.Name.Equals("txtSigner41") Then btnSign4.Text = ctrl.Text
                If ctrl.Name.Equals("txtSigner51") Then btnSign5.Text = ctrl.Text
            Next

        End If

        'Check format của tiêu đề (vì chứng từ User hay lấy mẫu được).
        If {"", ".", "-"}.Contains(btnSign1.Text) Then btnSign1.Enabled = False
        ' A title that is empty, "." or "-" marks an unused slot. Nothing in this method sets
        ' Enabled back to True, so once a button is disabled it stays disabled through later
        ' reloads.
        If {"", ".", "-"}.Contains(btnSign2.Text) Then btnSign2.Enabled = False
        If {"", ".", "-"}.Contains(btnSign3.Text) Then btnSign3.Enabled = False
        If {"", ".", "-"}.Contains(btnSign4.Text) Then btnSign4.Enabled = False
        If {"", ".", "-"}.Contains(btnSign5.Text) Then btnSign5.Enabled = False

        'Bind data.
        With Signed
            .MRowID = MenuAllow.ParaFR.MRowID
            .DataLoad()
        End With

        ' Bindings are added only on the first load. WinForms throws if a second binding targets
        ' the same property, and later reloads only need Signed.DataLoad to refresh the data.
        If txtSign1.DataBindings.Count > 0 Then Exit Sub
        ' The final True turns on formatting, so null fields convert through the binding instead
        ' of raising errors.
        txtSign1.DataBindings.Add(New Binding("Text", Signed.ListBind, "Signed1Text", True)) : txtSign2.DataBindings.Add(New Binding("Text", Signed.ListBind, "Signed2Text", True))
        txtSign3.DataBindings.Add(New Binding("Text", Signed.ListBind, "Signed3Text", True)) : txtSign4.DataBindings.Add(New Binding("Text", Signed.ListBind, "Signed4Text", True))
        txtSign5.DataBindings.Add(New Binding("Text", Signed.ListBind, "Signed5Text", True))

        picSign1.DataBindings.Add(New Binding("Image", Signed.ListBind, "Signed1Pic", True)) : picSign2.DataBindings.Add(New Binding("Image", Signed.ListBind, "Signed2Pic", True))
        picSign3.DataBindings.Add(New Binding("Image", Signed.ListBind, "Signed3Pic", True)) : picSign4.DataBindings.Add(New Binding("Image", Signed.ListBind, "Signed4Pic", True))
        picSign5.DataBindings.Add(New Binding("Image", Signed.ListBind, "Signed5Pic", True))

    End Sub

    ''' <summary>
    ''' colSigned is the clicked button's Tag (1 to 5). StaffID becomes the login ID when that slot
    ''' is empty (sign) and stays "" when it is filled (clear). For example, clicking slot 3 while
    ''' txtSign3 shows a name sends iReport 3 with StaffID "".
    ''' </summary>
    Private Sub DataSave(ByVal colSigned As Byte)
        With MenuAllow.ParaFR
            .StaffID = ""
            .iReport = colSigned
            Select Case colSigned
                Case Is = 1 : If txtSign1.Text.Equals("") Then .StaffID = JS_Common.JS_LoginID
                Case Is = 2 : If txtSign2.Text.Equals("") Then .StaffID = JS_Common.JS_LoginID
                Case Is = 3 : If txtSign3.Text.Equals("") Then .StaffID = JS_Common.JS_LoginID
                Case Is = 4 : If txtSign4.Text.Equals("") Then .StaffID = JS_Common.JS_LoginID
                Case Is = 5 : If txtSign5.Text.Equals("") Then .StaffID = JS_Common.JS_LoginID
            End Select
        End With

        ' The panel is reloaded only when the save reports success; on failure the old values stay
        ' on screen.
        If Signed.DataSave(MenuAllow.ParaFR) Then
            DataLoad()
        End If

    End Sub

    Private Function BefDel(ByVal colSigned As Byte) As Boolean
        ' Only the first row is checked, so ListData must hold at least one row. On an empty
        ' table, Rows(0) throws.
        Dim dr As DataRow = Signed.ListData.Rows(0)

        Select Case colSigned
            Case Is = 1
                If txtSign1.Text.Equals("") Then Return True
                ' Object.Equals compares the stored ID with the login ID by value; a DBNull field
                ' never matches, so the click is refused.
                If dr.Item("Signed1ID").Equals(JS_Common.JS_LoginID) Then
                    Return True
                Else
                    Return False
                End If
            Case Is = 2
                If txtSign2.Text.Equals("") Then Return True
                If dr.Item("Signed2ID").Equals(JS_Common.JS_LoginID) Then
                    Return True
                Else
                    Return False
                End If
            Case Is = 3
                If txtSign3.Text.Equals("") Then Return True
                If dr.Item("Signed3ID").Equals(JS_Common.JS_LoginID) Then
                    Return True
                Else
                    Return False
                End If
            Case Is = 4
                If txtSign4.Text.Equals("") Then Return True
                If dr.Item("Signed4ID").Equals(JS_Common.JS_LoginID) Then
                    Return True
                Else
                    Return False
                End If
            ' Any value other than 1 to 4 is treated as slot 5.
            Case Else
                If txtSign5.Text.Equals("") Then Return True
                If dr.Item("Signed5ID").Equals(JS_Common.JS_LoginID) Then
                    Return True
                Else
                    Return False
                End If
        End Select

    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Events.
        AddHandler btnSign1.Click, AddressOf btnSigned_Click
        AddHandler btnSign2.Click, AddressOf btnSigned_Click
        AddHandler btnSign3.Click, AddressOf btnSigned_Click
        AddHandler btnSign4.Click, AddressOf btnSigned_Click
        AddHandler btnSign5.Click, AddressOf btnSigned_Click

        DataLoad()

    End Sub

    Private Sub btnSigned_Click(sender As Object, e As EventArgs)
        JS_ActionBar1.MsgClear()

        'Kiểm tra xem người đó có quyền xóa không.
        If BefDel(sender.Tag) Then
            DataSave(sender.Tag)
        Else
            JS_ActionBar1.MsgSet = "Anh/Chị chỉ được xóa chữ ký của chính mình."
        End If
    End Sub

    Private Sub Me_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Tạo lại chứng từ.
        Signed.RePrint(MenuAllow.ParaFR)

        ' OK is returned on every close, including the window's close box, after the report has
        ' been rebuilt.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
