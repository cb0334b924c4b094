' Lets the user edit up to five title and signer pairs for a FastReport report and stores them
' through an FR_clsFastReportSign record. On load the form sets admin-only edit and delete rights,
' builds a two-entry placeholder menu on each signer button, then calls DataLoad. DataLoad fills
' the boxes from the stored record when it is custom, or otherwise from named text objects in the
' report design. Save and delete go through the same Sign instance, and each closes the dialog
' with OK only when the record call returns True.
Option Compare Text

Imports Welvotro.Libs

Public Class FR_frmFastReportSign
    ''' <summary>
    ''' Must be assigned before the form loads, because DataLoad loops over ReportFR.AllObjects when
    ''' the stored record is not custom, and a Nothing report would throw there.
    ''' </summary>
    Public Property ReportFR As FastReport.Report
    ''' <summary>
    ''' One record shared by the load, save, undo and delete handlers, so they all act on the same
    ''' report row.
    ''' </summary>
    Private Property Sign() As New FR_clsFastReportSign
#Region "Khai báo hàm, thủ tục"
    ''' <summary>
    ''' Thủ tục nạp giá trị trong người ký khi mở form
    ''' </summary>
    Private Sub DataLoad()
        ' The row id has to be set before DataGet, or the fetch would not target this report's
        ' record.
        Me.Sign.MRowID = Me.MenuAllow.ParaFR.ReportRowID
        Me.Sign.DataGet()
        With Sign
            If .IsCustom Then
                txtTitle1.Text = .Title1 : txtTitle2.Text = .Title2 : txtTitle3.Text = .Title3 : txtTitle4.Text = .Title4 : txtTitle5.Text = .Title5
                txtSigner1.Text = .Signer1 : txtSigner2.Text = .Signer2 : txtSigner3.Text = .Signer3 : txtSigner4.Text = .Signer4 : txtSigner5.Text = .Signer5
            Else
                'Đã có thiết kế
                For Each obj As Object In ReportFR.AllObjects
                    If obj.Name.Equals("txtSigner11") Then txtTitle1.Text = obj.Text
                    If obj.Name.Equals("txtSigner21") Then txtTitle2.Text = obj.Text
                    If obj.Name.Equals("txtSigner31") Then txtTitle3.Text = obj.Text
                    If obj.Name.Equals("txtSigner41") Then txtTitle4.Text = obj.Text
                    If obj.Name.Equals("txtSigner51") Then txtTitle5.Text = obj.Text

                    If obj.Name.Equals("txtSigner13") Then txtSigner1.Text = obj.Text
                    If obj.Name.Equals("txtSigner23") Then txtSigner2.Text = obj.Text
                    If obj.Name.Equals("txtSigner33") Then txtSigner3.Text = obj.Text
                    If obj.Name.Equals("txtSigner43") Then txtSigner4.Text = obj.Text
                    If obj.Name.Equals("txtSigner53") Then txtSigner5.Text = obj.Text
                Next
            End If

            ' The created-date picker is hidden when there is no creator, so a record never saved
            ' shows no date.
            txtCreatorID.Text = .CreatorID : cldCreatedDate.DateTime = .CreatedDate : cldCreatedDate.Visible = Not .CreatorID.Equals("")
            Me.iStatus = 1
        End With
    End Sub
    ''' <summary>
    ''' Thủ tục cất người ký
    ''' </summary>
    Private Sub DataSave()
        With Sign
            ' All ten boxes are written back, including empty ones.
            .Title1 = txtTitle1.Text : .Title2 = txtTitle2.Text : .Title3 = txtTitle3.Text : .Title4 = txtTitle4.Text : .Title5 = txtTitle5.Text
            .Signer1 = txtSigner1.Text : .Signer2 = txtSigner2.Text : .Signer3 = txtSigner3.Text : .Signer4 = txtSigner4.Text : .Signer5 = txtSigner5.Text
            ' When DataSave returns False the dialog stays open and the edited values remain in
            ' the boxes.
            If .DataSave Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End With
    End Sub
#End Region
#Region "Sự kiện"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only admins may edit or delete the signer setup.
        Me.MenuAllow.IsEdit = JS_IsAdmin
        Me.MenuAllow.IsDel = JS_IsAdmin
        'Name of Menu = Tag
        btnSign1.MenuItemAdd("mnnuSign11", "Tên người ký = [LoginName]", "mnnuSign11", Nothing, False)
        btnSign1.MenuItemAdd("mnnuSign12", "Tên người ký = [DT9.Signed1Text]", "mnnuSign12", Nothing, False)
        btnSign2.MenuItemAdd("mnnuSign21", "Tên người ký = [LoginName]", "mnnuSign21", Nothing, False)
        btnSign2.MenuItemAdd("mnnuSign22", "Tên người ký = [DT9.Signed2Text]", "mnnuSign22", Nothing, False)
        btnSign3.MenuItemAdd("mnnuSign31", "Tên người ký = [LoginName]", "mnnuSign31", Nothing, False)
        btnSign3.MenuItemAdd("mnnuSign32", "Tên người ký = [DT9.Signed3Text]", "mnnuSign32", Nothing, False)
        btnSign4.MenuItemAdd("mnnuSign41", "Tên người ký = [LoginName]", "mnnuSign41", Nothing, False)
        btnSign4.MenuItemAdd("mnnuSign42", "Tên người ký = [DT9.Signed4Text]", "mnnuSign42", Nothing, False)
        btnSign5.MenuItemAdd("mnnuSign51", "Tên người ký = [LoginName]", "mnnuSign51", Nothing, False)
        btnSign5.MenuItemAdd("mnnuSign52", "Tên người ký = [DT9.Signed5Text]", "mnnuSign52", Nothing, False)
        ' Runs last, after the menus exist and the rights have been set.
        DataLoad()
    End Sub

    ''' <summary>
    ''' Clearing a title also clears its signer, so a slot with no title cannot keep a signer.
    ''' Assigning titles before signers in DataLoad keeps this from wiping loaded signers. In the
    ''' design-object loop, however, an empty title object met after its signer object blanks that
    ''' signer.
    ''' </summary>
    Private Sub txtTitle1_TextChanged(sender As Object, e As EventArgs) Handles txtTitle1.TextChanged
        If txtTitle1.Text.Equals("") Then txtSigner1.Text = ""
    End Sub

    Private Sub txtTitle2_TextChanged(sender As Object, e As EventArgs) Handles txtTitle2.TextChanged
        If txtTitle2.Text.Equals("") Then txtSigner2.Text = ""
    End Sub

    Private Sub txtTitle3_TextChanged(sender As Object, e As EventArgs) Handles txtTitle3.TextChanged
        If txtTitle3.Text.Equals("") Then txtSigner3.Text = ""
    End Sub

    Private Sub txtTitle4_TextChanged(sender As Object, e As EventArgs) Handles txtTitle4.TextChanged
        If txtTitle4.Text.Equals("") Then txtSigner4.Text = ""
    End Sub

    Private Sub txtTitle5_TextChanged(sender As Object, e As EventArgs) Handles txtTitle5.TextChanged
        If txtTitle5.Text.Equals("") Then txtSigner5.Text = ""
    End Sub

    ''' <summary>
    ''' Edit mode is entered only from the action bar, and no data is reloaded at this point.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = 3
    End Sub

    ''' <summary>
    ''' Undo discards unsaved edits by reloading the stored record, or the report design when the
    ''' record is not custom.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        DataSave()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The dialog closes with OK only when the delete succeeds.
        If Sign.DataDel() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' A click only opens the placeholder menu, and the chosen item is handled in MenuItemClick.
    ''' </summary>
    Private Sub btnSign1_Click(sender As Object, e As EventArgs) Handles btnSign1.Click
        btnSign1.MenuItemShow()
    End Sub

    Private Sub btnSign2_Click(sender As Object, e As EventArgs) Handles btnSign2.Click
        btnSign2.MenuItemShow()
    End Sub

    Private Sub btnSign3_Click(sender As Object, e As EventArgs) Handles btnSign3.Click
        btnSign3.MenuItemShow()
    End Sub

    Private Sub btnSign4_Click(sender As Object, e As EventArgs) Handles btnSign4.Click
        btnSign4.MenuItemShow()
    End Sub

    Private Sub btnSign5_Click(sender As Object, e As EventArgs) Handles btnSign5.Click
        btnSign5.MenuItemShow()
    End Sub

    Private Sub btnSign1_MenuItemClick(sender As Object, e As EventArgs) Handles btnSign1.MenuItemClick
        ' The sender is the clicked menu item, and a tag that matches no Case leaves the signer
        ' text unchanged. The inserted bracketed text is written literally, so the report resolves
        ' it as a FastReport expression when it runs.
        Select Case sender.Tag
            Case "mnnuSign11" : txtSigner1.Text = "[LoginName]"
            Case "mnnuSign12" : txtSigner1.Text = "[DT9.Signed1Text]"
        End Select
    End Sub

    Private Sub btnSign2_MenuItemClick(sender As Object, e As EventArgs) Handles btnSign2.MenuItemClick
        Select Case sender.Tag
            Case "mnnuSign21" : txtSigner2.Text = "[LoginName]"
            Case "mnnuSign22" : txtSigner2.Text = "[DT9.Signed2Text]"
        End Select
    End Sub

    Private Sub btnSign3_MenuItemClick(sender As Object, e As EventArgs) Handles btnSign3.MenuItemClick
        Select Case sender.Tag
            Case "mnnuSign31" : txtSigner3.Text = "[LoginName]"
            Case "mnnuSign32" : txtSigner3.Text = "[DT9.Signed3Text]"
        End Select
    End Sub

    Private Sub btnSign4_MenuItemClick(sender As Object, e As EventArgs) Handles btnSign4.MenuItemClick
        Select Case sender.Tag
            Case "mnnuSign41" : txtSigner4.Text = "[LoginName]"
            Case "mnnuSign42" : txtSigner4.Text = "[DT9.Signed4Text]"
        End Select
    End Sub

    Private Sub btnSign5_MenuItemClick(sender As Object, e As EventArgs) Handles btnSign5.MenuItemClick
        Select Case sender.Tag
            Case "mnnuSign51" : txtSigner5.Text = "[LoginName]"
            Case "mnnuSign52" : txtSigner5.Text = "[DT9.Signed5Text]"
        End Select
    End Sub
#End Region
End Class
