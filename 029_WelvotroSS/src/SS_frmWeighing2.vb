' Drives a second weighing of a vehicle: the current row of List is bound to the form's controls,
' the live scale reading arrives from a serial port once per second into nudSerial, and saving
' stores that reading as Weight2. Load must read Setup before IniForm and SetConnected, because
' the paper count and port settings come from it. BefSave compares the live reading with the bound
' Weight1 using a 30 kg tolerance before a save is allowed. A successful save sets DialogResult to
' OK and then prints through List.
Imports Welvotro.Libs

Public Class SS_frmWeighing2
    Public Property List As SS_clsWeighting
    Private Property Setup As New SS_clsSetup

#Region "Methods"
    Private Sub IniForm()
        nudPaper.Value = Setup.iCountPrt
        ' Only cldDevDate1 is checked, so a second call adds no duplicate bindings to any of the
        ' controls.
        If cldDevDate1.DataBindings.Count > 0 Then
            Exit Sub
        End If
        cldDevDate1.DataBindings.Add(New Binding("Time", List.ListBind, "DevDate1", True))

        nudWeight1.DataBindings.Add(New Binding("Value", List.ListBind, "Weight1", True))
        nudDevShipNo.DataBindings.Add(New Binding("Value", List.ListBind, "DevShipNo", True))
        txtDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtTruckName1.DataBindings.Add(New Binding("Text", List.ListBind, "TruckName1", True))
        txtRegisterNo.DataBindings.Add(New Binding("Text", List.ListBind, "RegisterNo", True))
        txtDriver.DataBindings.Add(New Binding("Text", List.ListBind, "Driver", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Validation reads the DevCode of the current row, the same row the controls are bound to.
        Dim data = List.ListPosition
        If JS_ErrorValidate(nudSerial, "") Then
            Return False
        End If
        ' iSub is the live reading minus the first weight. For example, 5000 minus 5040 gives -40.
        Dim iSub = nudSerial.Value - nudWeight1.Value
        ' With no item rows, any difference beyond 30 kg either way blocks the save, and the error
        ' is shown on the shipment-number field.
        If Not List.ItemData.Rows.Count > 0 Then
            If Math.Abs(iSub) > 30 Then
                JS_ErrorPro.SetError(nudDevShipNo, "Phiếu cân xe chưa có phiếu Nhập/Xuất kho.")
                Return False
            End If
        End If
        If data("DevCode").Equals("Xuất hàng") Then
            ' For "Xuất hàng", the -40 example fails because it is below -30. A reading up to 30
            ' kg lighter is still accepted.
            If iSub < -30 Then
                JS_ErrorPro.SetError(nudWeight1, "Xe đến lấy hàng: Số Kg xe Ra phải lớn hơn (>) Số Kg cân xe vào.")
                Return False
            End If
        End If
        If data("DevCode").Equals("Nhập hàng") Then
            ' For "Nhập hàng", the rule is mirrored: a reading more than 30 kg heavier than
            ' Weight1 is rejected.
            If iSub > 30 Then
                JS_ErrorPro.SetError(nudWeight1, "Xe đến giao hàng: Số Kg xe Ra phải nhỏ hơn (<) Số Kg cân xe vào.")
                Return False
            End If
        End If
        Return True
    End Function
#End Region

#Region "Print"
    Private Sub Print()
        Dim data As DataRow = Me.List.ListPosition
        Dim para As New JS_ParaFR
        With para
            .iReport = 1
            ' The copy count comes from nudPaper, which IniForm fills from Setup.iCountPrt.
            .iReturn = CInt(nudPaper.Value)
            .MenuID = "YPVW"
            .ReportID = "YPVW5"
            .EntryID = CStr(data("mRowID"))
            .ReportRowID = "201007161427A288E624"
        End With
        Me.List.ListPrint(para)
    End Sub
#End Region

#Region "Form Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Setup.UserID = JS_Common.JS_LoginID
        Setup.DataGet()
        IniForm()
        ' The shipment number stays editable only while it is still zero on load.
        nudDevShipNo.Enabled = nudDevShipNo.Value = 0
        SetConnected()
    End Sub
    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        DisConnected()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ComReceived()
        Application.DoEvents()
    End Sub
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' Manual pausing is allowed only when Setup.IsPause2 is set. This matches Pausing, which
        ' unlocks nudSerial only in that case.
        If Not Setup.IsPause2 Then
            Exit Sub
        End If
        Pausing(True)
    End Sub
#End Region

#Region "ActionBar_Events"
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        If Not BefSave() Then
            ' The Deny tag is set on the sender and saving is re-enabled, so the user can correct
            ' the input and try again.
            sender.Tag = "Deny"
            JS_ActionBar1.SaveEnable = True
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Me.List.ListPosition
            ' The second date is stamped with the current time, and Weight2 takes whatever
            ' nudSerial shows at that moment.
            .Item("DevDate2") = Now
            .Item("Weight2") = nudSerial.Value
        End With
        ' DialogResult and printing follow only when ListSave2 reports success.
        If Me.List.ListSave2 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Print()
        End If
    End Sub
#End Region

#Region "Selrefen_SS"
    Private Function SetConnected() As Boolean
        Dim iReturn As Boolean = False
        ' An empty port name skips opening, so iReturn stays False and the form starts paused.
        If Setup.PortName.Equals("") Then
        Else
            If Not SerialPort1.IsOpen Then
                With SerialPort1
                    .PortName = Setup.PortName
                    .BaudRate = Setup.Baudrate
                    .Parity = Setup.Pari
                    .DataBits = Setup.Databit
                    .StopBits = Setup.Stopbit
                    .Handshake = Setup.Handshake
                End With
            End If
            Try
                If Not SerialPort1.IsOpen Then
                    SerialPort1.Open()
                    ' The Tick handler is attached only after Open succeeds. The timer itself is
                    ' started by Pausing below.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    iReturn = True
                End If
            Catch ex As Exception
                JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.OK)
            End Try
        End If
        ' If the port was already open, iReturn is also False, so the timer is left stopped.
        Pausing(Not iReturn)
        Return iReturn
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
    Private Sub Pausing(ByVal arg As Boolean)
        Timer1.Interval = 1000
        ' A True argument means paused: the timer stops, and nudSerial becomes editable only if
        ' IsPause2 allows it.
        Timer1.Enabled = Not arg
        If Setup.IsPause2 Then
            nudSerial.ReadOnly = Not arg
        Else
            nudSerial.ReadOnly = True
        End If
    End Sub
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                Dim str As String = .ReadExisting()
                If str Is Nothing OrElse str.Equals("") Then
                    Exit Sub
                End If
                ' Input split into 5 parts takes index CInt(2.5) = 2, the middle part. With 3
                ' parts, CInt(1.5) rounds to even, giving 2.
                Dim strs = str.Split(CChar(Setup.SplitID))
                Dim res As String = "0"
                Dim d As Double
                Select Case Enumerable.Count(strs)
                    Case 1
                        res = strs(0)
                    Case Is > 1
                        res = strs(CInt(Enumerable.Count(strs) / 2))
                End Select
                ' Only the first six characters are kept. If the result does not parse, the
                ' reading is 0.
                If res.Length > 6 Then
                    res = res.Substring(0, 6)
                End If
                If Setup.IsRightToLeft Then
                    res = CStr(Setup.Reverse(res))
                End If
                If Double.TryParse(res, d) Then
                    nudSerial.Value = CDec(d)
                Else
                    nudSerial.Value = 0
                End If
            Else
                ' A closed port also forces the reading to 0.
                nudSerial.Value = 0
            End If
        End With
    End Sub
#End Region

End Class
