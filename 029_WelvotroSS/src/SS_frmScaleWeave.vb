' Runs a dialog that weighs one weaving row, converts the weight into its three unit quantities
' and saves them back to the row. Once Shown has opened the serial port, Timer1 calls ComReceived
' every second. ComReceived parses the scale text into nudKgGross and sets ScaleUMID, the unit
' shared by every comparison below. Gross changes flow through NetWeight into each quantity
' labelled with that unit, and SaveEnable then recomputes which action buttons work. Save runs
' BefSave, writes totals to List and per-roll quantities to List.WeaveRow, then calls
' List.WeaveSave. Delete zeroes them and saves, and Close rejects the row's edits.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL

''' <summary>
''' The dialog returns OK only when List.WeaveSave succeeds during save or delete, and returns
''' Cancel on close.
''' </summary>
Public Class SS_frmScaleWeave
    ''' <summary>
    ''' Supplies WeaveRow, whose fields fill the controls and receive edits, plus the weight totals
    ''' that save and delete write.
    ''' </summary>
    Public Property List As New SS_clsScaleWeave
    ''' <summary>
    ''' Holds the port settings, the pause option IsPause2, IsPack, SplitID and IsRightToLeft. It is
    ''' loaded by DataGet in Load and again after the setup dialog.
    ''' </summary>
    Private Property Setup As New SS_clsSetup
    ''' <summary>
    ''' The unit of the last reading, either "KG" or "GR". It is kept upper case so it can be
    ''' matched against upper-cased unit labels.
    ''' </summary>
    Private Property ScaleUMID As String
    ''' <summary>
    ''' Khởi Control
    ''' </summary>
    Private Sub IniForm()
        ' All four lookups share JS_dtEmp2 limited to staff who have not quit. BeforePopup later
        ' narrows each one to the row's department.
        Call New HR_slkEmp2List With {.Search = slkEmp1ID, .Where = " WHERE (IsQuited=0)"}.DataSet(JS_dtEmp2)
        Call New HR_slkEmp2List With {.Search = slkEmp2ID, .Where = " WHERE (IsQuited=0)"}.DataSet(JS_dtEmp2)
        Call New HR_slkEmp2List With {.Search = slkEmp3ID, .Where = " WHERE (IsQuited=0)"}.DataSet(JS_dtEmp2)
        Call New HR_slkEmp2List With {.Search = slkEmp4ID, .Where = " WHERE (IsQuited=0)"}.DataSet(JS_dtEmp2)

        ' Without a row the controls keep their designer values, and Pausing still runs later from
        ' SetConnected.
        If List.WeaveRow Is Nothing = False Then
            With List.WeaveRow
                txtRowID.Text = !RowID
                txtMachineID.Text = !MachineID
                txtMachineName2.Text = !MachineName2

                slkEmp1ID.Text = !Emp1ID
                slkEmp2ID.Text = !Emp2ID
                slkEmp3ID.Text = !Emp3ID
                slkEmp4ID.Text = !Emp4ID

                txtItemID.Text = !ItemID
                txtItemName1.Text = !ItemName1

                lblUMID1.Text = !UMID1
                lblUMID2.Text = !UMID2
                lblUMID3.Text = !UMID3

                ' A stored count of 0 shows as 1, so the per-roll quantities multiplied by it on
                ' save are not zeroed by an unset count.
                nudRollCount.Value = IIf(!RollCount = 0, 1, !RollCount)
            End With

            ' Enables the timer, but ticks do nothing until SetConnected attaches Timer1_Tick.
            Call Pausing(False)
        End If

        'Qty UMID
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals(ScaleUMID)
        ' Locks each quantity that NetWeight fills from the scale. Here ScaleUMID is still the
        ' "KG" set in Load, and these flags are not refreshed when a reading changes it.
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals(ScaleUMID)
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals(ScaleUMID)
        Call SaveEnable()

    End Sub
    ''' <summary>
    ''' Checks every rule instead of stopping at the first failure, so each bad control gets its own
    ''' error mark. Any failure returns False.
    ''' </summary>
    Private Function BefSave() As Boolean
        Dim XSave As Boolean = True
        JS_ErrorPro.Clear()   'Xóa ErrorProvider

        ' Recomputes the net first, so the quantities validated below match the current gross and
        ' pack.
        Call Me.NetWeight()
        ' Or, unlike OrElse, runs all three validations. A True from any one of them blocks
        ' saving.
        If JS_Funs.JS_ErrorValidate(nudQtyUM1, "") Or
            JS_Funs.JS_ErrorValidate(nudQtyUM2, "") Or
             JS_Funs.JS_ErrorValidate(nudQtyUM3, "") Then XSave = False

        If nudKgGross.Value <= 0 Then
            JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.")
            XSave = False
        End If

        ' Array Contains compares exactly, so the labels are upper-cased first. One unit label
        ' must equal ScaleUMID or saving is blocked.
        If {lblUMID1.Text.ToUpper, lblUMID2.Text.ToUpper, lblUMID3.Text.ToUpper}.Contains(ScaleUMID) Then
            ' Pack weight is validated only when the setup enables IsPack.
            If Setup.IsPack Then
                'Nếu đvt cân tính lượng phụ
                If JS_Funs.JS_ErrorValidate(nudKgPack, "") Then XSave = False
            End If

            ' Gross must exceed pack, so the net is positive; for example, a gross of 10 with a
            ' pack of 10 fails.
            If nudKgGross.Value <= nudKgPack.Value Then
                JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.")
                XSave = False
            End If
        Else
            JS_ErrorPro.SetError(nudKgGross, "Trong 3 Đvt 1, 2, 3: Phải có 1 đvt là: " & ScaleUMID)
            XSave = False
        End If

        If XSave = False Then Call SaveEnable()
        Return XSave
    End Function
    ''' <summary>
    ''' Writes nothing unless BefSave passes.
    ''' </summary>
    Private Function ItemSave() As Boolean
        'Gán giá trị mới cho Master đang sửa
        '-----------------------------------------------------------
        If Not Me.BefSave Then Return False

        With List
            .KgGross = nudKgGross.Value
            .KgPack1 = 0
            .KgPack2 = nudKgPack2.Value
            ' Because KgPack1 is fixed at 0, the net is gross minus KgPack2: a gross of 25.5 with
            ' 0.5 of pack gives 25.0. Only QtyUM3 is multiplied by the roll count, not the
            ' weights.
            .KgNet = .KgGross - .KgPack1 - .KgPack2
            .QtyUM3 = nudQtyUM3.Value * nudRollCount.Value
        End With

        'Update mater
        '-----------------------------------------------------------
        With List.WeaveRow
            !EmpRow1ID = slkEmp1ID.GetColumnValue("EmpRowID", "")
            !EmpRow2ID = slkEmp2ID.GetColumnValue("EmpRowID", "")
            !EmpRow3ID = slkEmp3ID.GetColumnValue("EmpRowID", "")
            !EmpRow4ID = slkEmp4ID.GetColumnValue("EmpRowID", "")

            !Emp1ID = slkEmp1ID.GetColumnValue("EmpID", "")
            !Emp2ID = slkEmp2ID.GetColumnValue("EmpID", "")
            !Emp3ID = slkEmp3ID.GetColumnValue("EmpID", "")
            !Emp4ID = slkEmp4ID.GetColumnValue("EmpID", "")

            !Emp1Name = slkEmp1ID.GetColumnValue("EmpName", "")
            !Emp2Name = slkEmp2ID.GetColumnValue("EmpName", "")
            !Emp3Name = slkEmp3ID.GetColumnValue("EmpName", "")
            !Emp4Name = slkEmp4ID.GetColumnValue("EmpName", "")

            !RollCount = nudRollCount.Value
            !QtyUM1EB = nudQtyUM1.Value * nudRollCount.Value
            !QtyUM2EB = nudQtyUM2.Value * nudRollCount.Value

            !SalaQty1 = !QtyUM1SS + !QtyUM1EB + !AdjQty1 - !QtyUM1BB
            !SalaQty2 = !QtyUM2SS + !QtyUM2EB + !AdjQty2 - !QtyUM2BB
        End With

        ' On False the dialog stays open, and the row keeps the values just written to it.
        If List.WeaveSave Then Return True
        Return False
    End Function
    Private Function ItemDel() As Boolean
        List.KgGross = 0 : List.KgPack1 = 0 : List.KgPack2 = 0 : List.KgNet = 0 : List.QtyUM3 = 0

        ' With EB at 0, the same formula as in save keeps the other parts, for example SalaQty1 =
        ' 5 + 0 + 1 − 2 = 4.
        With List.WeaveRow
            !QtyUM1EB = 0 : !QtyUM2EB = 0
            !SalaQty1 = !QtyUM1SS + !QtyUM1EB + !AdjQty1 - !QtyUM1BB
            !SalaQty2 = !QtyUM2SS + !QtyUM2EB + !AdjQty2 - !QtyUM2BB
        End With

        If List.WeaveSave Then Return True
        Return False
    End Function
    Private Sub SaveEnable()
        With JS_ActionBar1
            ' Delete works only when all three quantities are 0, and Save only when all three are
            ' positive. A mix such as 0 and 5 disables both; Close is always available.
            .DelEnable = nudQtyUM1.Value = 0 AndAlso nudQtyUM2.Value = 0 AndAlso nudQtyUM3.Value = 0
            .SaveEnable = nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 AndAlso nudQtyUM3.Value > 0
            .CloseEnable = True
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when this call opened the port. An empty PortName or an Open that throws
    ''' leaves it False. Port settings are applied only while the port is closed.
    ''' </summary>
    Private Function SetConnected() As Boolean
        SetConnected = False
        If Not Setup.PortName.Equals("") Then
            With SerialPort1
                If .IsOpen = False Then
                    .PortName = Setup.PortName
                    .BaudRate = Setup.Baudrate
                    .Parity = Setup.Pari
                    .DataBits = Setup.Databit
                    .StopBits = Setup.Stopbit
                    .Handshake = Setup.Handshake
                End If
            End With

            Try
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                    ' The tick handler is attached here instead of with Handles, so reading starts
                    ' only after a successful Open.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    SetConnected = True
                End If
            Catch ex As Exception
                ' The error is only shown to the user, and the result stays False.
                Call JS_MsgBox(ex.Message, MsgBoxStyle.YesNo)
            End Try
        End If
        ' With IsPause2, a failed connection pauses the form so the gross can be typed by hand,
        ' while success keeps it running. Without IsPause2 the form always runs.
        If Setup.IsPause2 Then Call Pausing(Not SetConnected) Else Call Pausing(False)
    End Function
    ''' <summary>
    ''' Stops the timer first so no tick reads the port while it is being closed.
    ''' </summary>
    Private Sub DisConnected()
        Timer1.Enabled = False
        With SerialPort1
            If .IsOpen = True Then
                .DiscardInBuffer()
                .DiscardOutBuffer()
                .Close()
            End If
        End With
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' When arg is True the form pauses: the timer stops and Run is enabled. When arg is False the
    ''' timer ticks every 1000 ms. Stop is enabled only while running with IsPause2.
    ''' </summary>
    Private Sub Pausing(ByVal arg As Boolean)
        '/p:true, disable Connected
        Timer1.Interval = 1000
        Timer1.Enabled = Not arg

        List.IsPaused = arg
        btnRun.Enabled = arg
        btnStop.Enabled = Not arg And Setup.IsPause2

        ' Gross can be edited by hand only when IsPause2 is on and the form is paused; otherwise
        ' it is read-only.
        nudKgGross.ReadOnly = If(Setup.IsPause2, Not arg, True)
    End Sub
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' Takes whatever text is buffered, lower-cased, so unit detection below ignores
                ' case.
                Dim str As String = .ReadExisting.ToLower
                If str Is Nothing Then Exit Sub
                If str.Equals("") Then Exit Sub

                ' A "g" without "kg" means grams, and anything else, including no unit letter at
                ' all, counts as KG. For example, "12.5 g" gives GR, while "12.5kg" and "12.5"
                ' give KG.
                If str.Contains("g") AndAlso Not str.Contains("kg") Then
                    ScaleUMID = "GR"
                Else
                    ScaleUMID = "KG"
                End If

                Dim ArrStr() As String = str.Split(Setup.SplitID)
                Dim StrValue As String = "0"

                Select Case ArrStr.Count
                    Case 1
                        StrValue = ArrStr(0)
                    Case Is > 1
                        ' Count / 2 is a Double that VB rounds to even when it is used as an
                        ' index. So 4 pieces give index 2, 3 pieces give 1.5 → 2, and 5 pieces
                        ' give 2.5 → 2.
                        StrValue = ArrStr(ArrStr.Count / 2)
                End Select

                ' Strips any leftover separator and spaces so only the number is left to parse.
                StrValue = Replace(StrValue, Setup.SplitID, "", 1, -1, CompareMethod.Text)
                StrValue = Replace(StrValue, " ", "", 1, -1, CompareMethod.Text)

                ' For scales that send the digits in reverse order.
                If Setup.IsRightToLeft Then StrValue = Setup.Reverse(StrValue)

                Dim Value As Double
                ' Parses with the current culture, and unparseable text gives 0. Setting the value
                ' raises EditValueChanged, which leads to NetWeight.
                If Double.TryParse(StrValue, Value) Then
                    nudKgGross.Value = Value
                Else
                    nudKgGross.Value = 0
                End If
            Else
                ' While the port is closed, each call zeroes the gross.
                nudKgGross.Value = 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' Pack equals KgPack2, and net is gross minus pack. For example, a gross of 20 with 0.5 of
    ''' pack gives 19.5, written into every quantity whose label equals ScaleUMID.
    ''' </summary>
    Private Sub NetWeight()
        nudKgPack.Value = 0 + nudKgPack2.Value
        Dim KgNet As Decimal = nudKgGross.Value - nudKgPack.Value

        ' The net fills every unit labelled with the scale's unit.
        If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM1.Value = KgNet
        If lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM2.Value = KgNet
        If lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM3.Value = KgNet

        Call SaveEnable()
    End Sub
    ''' <summary>
    ''' Runs on btnCalc. The first unit labelled with ScaleUMID, checked in order 1, 2, 3, is the
    ''' source, and the others are derived from it through UM1. The result, times the roll count, is
    ''' also written into the row, so the row changes even before Save.
    ''' </summary>
    Private Sub ItemCalc()
        If List.WeaveRow Is Nothing Then Exit Sub

        Call Me.NetWeight()
        With List.WeaveRow
            If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                    ' UM2 is UM1 × Factor1 and UM3 is UM1 × Factor3, each rounded to the row's
                    ' decimal count. For example, 19.5 × 2 with iDecUM2 = 1 gives 39.0.
                    nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * !Factor1, !iDecUM2)
                End If

                If Not lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * !Factor3, !iDecUM3)
                End If
            ElseIf lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                    ' A zero factor gives 0 instead of dividing by zero. For example, 30 / 1.5
                    ' with iDecUM1 = 2 gives 20.00, and UM3 then comes from that new UM1.
                    nudQtyUM1.Value = If(!Factor1 <> 0, Decimal.Round(nudQtyUM2.Value / !Factor1, !iDecUM1), 0)
                End If

                If Not lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * !Factor3, !iDecUM3)
                End If
            ElseIf lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                    ' UM1 is recovered from UM3 through Factor3, and UM2 then follows from that
                    ' UM1.
                    nudQtyUM1.Value = If(!Factor3 <> 0, Decimal.Round(nudQtyUM3.Value / !Factor3, !iDecUM1), 0)
                End If

                If Not lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * !Factor1, !iDecUM2)
                End If
            End If

            !RollCount = nudRollCount.Value
            !QtyUM1EB = nudQtyUM1.Value * nudRollCount.Value
            !QtyUM2EB = nudQtyUM2.Value * nudRollCount.Value
        End With
    End Sub

    ''' <summary>
    ''' The connection is attempted once, on Shown, after Load has fetched Setup.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call SetConnected()
    End Sub
    ''' <summary>
    ''' Setup and ScaleUMID must be ready before IniForm, because IniForm compares labels against
    ''' ScaleUMID and Pausing reads IsPause2.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ScaleUMID = "KG"

        Setup.UserID = JS_LoginID
        Setup.DataGet()
        '---------------------------------------------------------------------------------------------------
        'Apply DB to control
        '---------------------------------------------------------------------------------------------------
        Call IniForm()
        Call SaveEnable() '? Chưa xác định QtyUM

        ' A width of 0 hides the row ID but keeps its value.
        txtRowID.Width = 0
        btnStop.Enabled = Setup.IsPause2
    End Sub
    ''' <summary>
    ''' Every close path, whether Save, Delete or Close, passes through here and closes the port.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call DisConnected()
    End Sub
    ''' <summary>
    ''' F2 resumes reading. F3 pauses only with IsPause2, then focuses the gross for manual entry.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                Call Pausing(False)
            Case Keys.F3
                If Setup.IsPause2 Then
                    Call Pausing(True)
                    nudKgGross.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Attached in SetConnected; each tick takes one reading.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        Call ComReceived()
        Application.DoEvents()
    End Sub
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Call Pausing(False) ' "Tiếp tục..."
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If Setup.IsPause2 Then Call Pausing(True) '"Tạm dừng..."
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Call Me.ItemCalc()
    End Sub

    ''' <summary>
    ''' Without an item the reading still shows, but no quantities are derived.
    ''' </summary>
    Private Sub nudKgGross_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        If txtItemID.Text.Equals("") Then Exit Sub
        Call NetWeight()
    End Sub
    Private Sub nudKgPack_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack.EditValueChanged
        Call NetWeight()
    End Sub
    ''' <summary>
    ''' Copying the value raises nudKgPack's change event, which then runs NetWeight.
    ''' </summary>
    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack2.EditValueChanged
        nudKgPack.Value = 0 + nudKgPack2.Value
    End Sub

    ''' <summary>
    ''' A typed quantity is copied into the other units whose label text matches exactly; Equals is
    ''' case-sensitive here. For example, with UM1 and UM3 both labelled "M", typing 40 into UM1
    ''' sets UM3 to 40. Units in the scale's unit are skipped because NetWeight fills them.
    ''' </summary>
    Private Sub QtyUM_EditValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.EditValueChanged, nudQtyUM2.EditValueChanged, nudQtyUM3.EditValueChanged
        Call SaveEnable()
        Select Case sender.Name

            Case nudQtyUM1.Name
                If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                If lblUMID2.Text.Equals(lblUMID1.Text) Then nudQtyUM2.Value = nudQtyUM1.Value
                If lblUMID3.Text.Equals(lblUMID1.Text) Then nudQtyUM3.Value = nudQtyUM1.Value
            Case nudQtyUM2.Name
                If lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID2.Text) Then nudQtyUM1.Value = nudQtyUM2.Value
                If lblUMID3.Text.Equals(lblUMID2.Text) Then nudQtyUM3.Value = nudQtyUM2.Value
            Case nudQtyUM3.Name
                If lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID3.Text) Then nudQtyUM1.Value = nudQtyUM3.Value
                If lblUMID2.Text.Equals(lblUMID3.Text) Then nudQtyUM2.Value = nudQtyUM3.Value
        End Select
    End Sub

    ''' <summary>
    ''' Opens the setup dialog only when the user may run menu "ADS". Afterwards Setup is re-read so
    ''' later readings use the changed values.
    ''' </summary>
    Private Sub grbOrder_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        Dim MenuAllow As New JS_MenuAllow With {.MenuID = "ADS", .UserID = JS_LoginID, .BranchID = JS_BranchID}
        Call MenuAllow.AllowGet()

        If MenuAllow.IsRun = False Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.")
        Else
            Call New SS_frmSetup1 With {.MenuAllow = MenuAllow}.ShowDialog()
            Setup.DataGet()
        End If
    End Sub

    Private Sub slkEmp1ID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkEmp1ID.BeforePopup
        ' The ? parameter shows only employees whose DepartID3 equals the row's DepartID.
        slkEmp1ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.WeaveRow("DepartID"))
    End Sub
    Private Sub slkEmp2ID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkEmp2ID.BeforePopup
        slkEmp2ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.WeaveRow("DepartID"))
    End Sub
    Private Sub slkEmp3ID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkEmp3ID.BeforePopup
        slkEmp3ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.WeaveRow("DepartID"))
    End Sub
    Private Sub slkEmp4ID_BeforePopup(ByVal sender As Object, ByVal e As EventArgs) Handles slkEmp4ID.BeforePopup
        slkEmp4ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.WeaveRow("DepartID"))
    End Sub

    ''' <summary>
    ''' A failed save keeps the dialog open with the error marks visible.
    ''' </summary>
    Private Sub ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not ItemSave() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Not ItemDel() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub ClickClose(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickClose
        ' Undoes every edit to the row, including those ItemCalc wrote.
        Call List.WeaveRow.RejectChanges()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
