' Records a truck's first weighing. It loads truck and partner lookups, reads the live weight from
' a serial scale into nudSerial once a second, validates the entry, saves a new row through List
' and prints a ticket. On load, Setup is filled for the logged-in user before IniForm and
' SetConnected use its print count and port settings. Opening the port attaches the timer handler,
' and Pausing then switches between live reading and manual weight entry. Closing the form stops
' the timer and closes the port.
Imports System.IO.Ports
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs

Public Class SS_frmWeighing1

    ''' <summary>
    ''' List is never created in this form, yet validation, saving and printing all call into it, so
    ''' it must be set before the form is used.
    ''' </summary>
    Public Property List As SS_clsWeighting
    Private Property Setup As New SS_clsSetup

    Private Sub IniForm()
        Dim cls As New CL.CL_slkObjectList
        With cls
            .Search = slkObjectID
            ' Only objects flagged as vendor or customer go into the partner lookup.
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") OrElse row.Field(Of Boolean)("IsCustomer") Select row), JS_dtObject))
        End With
        With New CL.CL_slkTruckList
            .Search = slkTruckID
            ' Locked trucks are left out of the truck lookup.
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With
        nudPaper.Value = Setup.iCountPrt
        cldDevDate1.Time() = Now
        slkTruckID.Focus()
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        Call List.ListWrite()
        txtRegisterNo.ACSII()
        ' The business code must be exactly one of these two option captions, outgoing goods or
        ' incoming goods.
        If Not New String() {"Xuất hàng", "Nhập hàng"}.Contains(CStr(optDevCode.EditValue)) Then
            JS_ErrorPro.SetError(optDevCode, "Anh/Chị chưa chọn Mã nghiệp vụ cân xe")
            Return False
        End If
        ' Or rather than OrElse runs every check, so each empty control can show its own error
        ' instead of only the first.
        If JS_ErrorValidate(nudSerial, "") Or JS_ErrorValidate(slkTruckID, "") Or JS_ErrorValidate(txtRegisterNo, "") Or JS_ErrorValidate(txtTruckName1, "") Or JS_ErrorValidate(txtDriver, "") Then
            Return False
        End If
        ' A truck that is already in and has not yet gone out is refused, checked by register
        ' number and again by truck ID.
        If List.ListExists1(txtRegisterNo.Text) Then
            JS_ErrorPro.SetError(txtRegisterNo, "Xe này đã vào, và chưa ra")
            Return False
        End If
        If List.ListExists2(slkTruckID.Text) Then
            JS_ErrorPro.SetError(slkTruckID, "Xe này đã vào, và chưa ra")
            Return False
        End If
        Return True
    End Function

    Private Sub Print()
        Dim dr As DataRow = List.ListPosition
        ' The copy count comes from nudPaper, and the entry ID from the current row's mRowID.
        Call List.ListPrint(New JS_ParaFR() With {.iReport = 1, .iReturn = nudPaper.Value, .MenuID = "YPVW" _
                    , .ReportID = "YPVW4", .EntryID = dr.Item("mRowID"), .ReportRowID = "201007160844040C52F2"})
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Setup.UserID = JS_LoginID
        Setup.DataGet()
        Call IniForm()
        Call SetConnected()
    End Sub

    Private Sub Me_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Call DisConnected()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        Call ComReceived()
        Application.DoEvents()
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Call Pausing(False)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' Stop does anything only when the setup allows pausing.
        If Not Setup.IsPause1 Then Exit Sub
        Call Pausing(True)
    End Sub

    Private Sub slkTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkTruckID.EditValueChanged
        txtTruckName1.Text = slkTruckID.GetColumnValue("TruckName1", "")
        slkObjectID.Text = slkTruckID.GetColumnValue("ObjectID", "")
        txtRegisterNo.Text = slkTruckID.GetColumnValue("RegisterNo", "")
        txtDriver.Text = slkTruckID.GetColumnValue("Driver", "")
        ' The manual truck fields can be edited only while no listed truck is chosen.
        txtTruckName1.Enabled = slkTruckID.Text.Equals("")
        slkObjectID.Enabled = slkTruckID.Text.Equals("")
        txtRegisterNo.Enabled = slkTruckID.Text.Equals("")
    End Sub

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName1.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        If Not BefSave() Then
            ' The "Deny" tag cancels the save, and the save button is enabled again so the user
            ' can retry.
            sender.Tag = "Deny"
            JS_ActionBar1.SaveEnable = True
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List.ListAdd()
            .Item("DevCode") = optDevCode.EditValue
            .Item("DevTruckID") = slkTruckID.Text
            ' DevDate keeps just today's date, and DevDate1 keeps the time from the picker.
            .Item("DevDate") = Today()
            .Item("DevDate1") = cldDevDate1.Time
            .Item("Weight1") = nudSerial.Value
            .Item("Remark") = txtRemark.Text
            .Item("ObjectID") = slkObjectID.Text
            .Item("TruckName1") = txtTruckName1.Text
            .Item("Driver") = txtDriver.Text
            .Item("RegisterNo") = txtRegisterNo.Text
            ' True when the weight came from the running scale, false when it was typed while
            ' paused.
            .Item("IsScale") = Timer1.Enabled
            ' The dialog closes with OK and the ticket prints only after a successful save.
            If List.ListSave1 Then
                DialogResult = DialogResult.OK
                Call Print()
            End If
        End With
    End Sub

    Private Function SetConnected() As Boolean
        Dim bSetConnected As Boolean = False
        ' With no port name the port is skipped, bSetConnected stays False, and Pausing(True)
        ' leaves the form in manual mode.
        If Not Setup.PortName.Equals("") Then
            With SerialPort1
                If Not .IsOpen Then
                    .PortName = Setup.PortName
                    .BaudRate = Setup.Baudrate
                    .Parity = Setup.Pari
                    .DataBits = Setup.Databit
                    .StopBits = Setup.Stopbit
                    .Handshake = Setup.Handshake
                End If
                Try
                    If Not .IsOpen Then
                        .Open()
                        ' The tick handler is attached only after a successful open, so without a
                        ' port the timer does nothing.
                        AddHandler Timer1.Tick, AddressOf Timer1_Tick
                        bSetConnected = True
                    End If
                Catch ex As Exception
                    JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.InformationPng, JS_MsgButton.OK)
                End Try
            End With
        End If
        Call Pausing(Not bSetConnected)
        Return bSetConnected
    End Function

    Private Sub DisConnected()
        Timer1.Enabled = False
        With SerialPort1
            If .IsOpen Then
                .DiscardInBuffer()
                .DiscardOutBuffer()
                .Close()
            End If
        End With
        Application.DoEvents()
    End Sub

    Private Sub Pausing(arg As Boolean)
        Timer1.Interval = 1000
        ' True means paused. The weight box is editable only while paused and only when IsPause1
        ' is set.
        Timer1.Enabled = Not arg
        If Setup.IsPause1 Then
            nudSerial.ReadOnly = Not arg
        Else
            nudSerial.ReadOnly = True
        End If
    End Sub

    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' ReadExisting returns everything received since the last tick, which may hold
                ' several readings.
                Dim sText As String = .ReadExisting
                If sText Is Nothing Then Exit Sub
                If sText.Equals("") Then Exit Sub
                Dim arrText As String() = sText.Split(Setup.SplitID)
                Dim sGetWeighing As String = "0"
                Dim dPrice As Double
                Select Case arrText.Count
                    Case 1
                        sGetWeighing = arrText(0)
                    Case Is > 1
                        ' Several pieces take the middle one. The Double index is rounded to an
                        ' Integer, so 4 pieces give index 2 and 3 pieces give 1.5, which rounds to
                        ' 2.
                        sGetWeighing = arrText(arrText.Count / 2)
                End Select
                ' Only the first six characters are kept as the number.
                If sGetWeighing.Length > 6 Then sGetWeighing = sGetWeighing.Substring(0, 6)
                If Setup.IsRightToLeft Then sGetWeighing = Setup.Reverse(sGetWeighing)
                ' Text that does not parse shows a weight of 0.
                If Double.TryParse(sGetWeighing, dPrice) Then
                    nudSerial.Value = dPrice
                Else
                    nudSerial.Value = 0
                End If
            Else
                nudSerial.Value = 0
            End If
        End With


    End Sub

End Class
