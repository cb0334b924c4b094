' Weighing-entry form that reads gross weights from a scale on a serial port, turns them into net
' weight and unit quantities, checks them, saves each weighing through List and prints a label for
' it. On load, Setup is read, the lookups are bound and the item row in List fills the labels, and
' on show the port is opened and Timer1 starts polling. Each tick writes the scale reading into
' nudKgGross, whose change handler runs NetWeight to fill every KG quantity and the QC count.
' Pausing switches between scale polling and manual gross entry. Add saves, prints and clears the
' form for the next weighing, while Save saves, prints and closes the form with OK.
Option Compare Text
Imports Welvotro.Libs
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010
Imports System.IO.Ports
Partial Public Class SS_frmScaleEnded
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Holds the package row, machine, shift and work date the form starts from, and receives every
    ''' field before each Add.
    ''' </summary>
    Public Property List As SS_clsScaleEnded = New SS_clsScaleEnded
    ''' <summary>
    ''' Scale port settings, pause option, label printer and which checks are required, all loaded
    ''' in Me_Load and reloaded after the setup dialog.
    ''' </summary>
    Private Property Setup As New SS_clsSetup
    ''' <summary>
    ''' Stays No until one Add succeeds, so closing after any saved weighing still reports OK to the
    ''' caller.
    ''' </summary>
    Private Property DlgResult As DialogResult = DialogResult.No
#Region "Common"
    ''' <summary>
    ''' Machine lookup loads only rows that are not locked and have IsCap=1. The ABC lookup gets its
    ''' own copy of the shared table, and all four employee lookups share JS_dtEmp2, filtered to
    ''' staff who have not quit.
    ''' </summary>
    Private Sub IniForm()
        Dim SlkMachine As New CL.EM_slkMachine
        With SlkMachine
            .Search = slkMachineID2
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        Dim SlkAbc As New CL.CL_slkItemAbc
        With SlkAbc
            .Search = slkAbcID
            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With
        Dim SlkEmp1 As New CL.HR_slkEmp2List
        With SlkEmp1
            .Search = slkEmp1ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With
        Dim SlkEmp2 As New CL.HR_slkEmp2List
        With SlkEmp2
            .Search = slkEmp2ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With
        Dim SlkEmp3 As New CL.HR_slkEmp2List
        With SlkEmp3
            .Search = slkEmp3ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With
        Dim SlkEmp4 As New CL.HR_slkEmp2List
        With SlkEmp4
            .Search = slkEmp4ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With

    End Sub
    Private Sub Item_Info()
        ' Without a package row the labels keep their designer values, and the later KG checks run
        ' against those.
        Dim ItemRow = List.PackageRow
        If ItemRow Is Nothing Then Exit Sub
        txtMachineID.Text = ItemRow("MachineID") 'Giá trị mặc định: Cố định
        txtItemID.Text = ItemRow("FItemID")
        txtItemName1.Text = ItemRow("ItemName1")
        lblUMID1.Text = ItemRow("UMID1")
        lblUMID2.Text = ItemRow("UMID2")
        lblUMID3.Text = ItemRow("UMID3")
        chkIsAbc.Checked = ItemRow("IsAbc")
        nudFactor.Value = ItemRow("Factor1") * 1000

        'Khoa, mở
        slkAbcID.Enabled = chkIsAbc.Checked
        ' A quantity whose unit is KG is never typed, because NetWeight fills it from the scale
        ' reading.
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals("KG")
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals("KG")
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals("KG")
        If Not chkIsAbc.Checked Then slkAbcID.Text = ""
    End Sub
    Private Sub ItemClear()
        ' Restores the machine and shift from List, so each new weighing starts from the values
        ' the form was opened with.
        txtMachineID.Text = List.MachineID
        optShift.EditValue = List.ShiftSub
        slkMachineID2.Text = ""
        nudQuantitative.Value = 0
        'Nhập liệu
        nudKgGross.Value = 0
        nudKgPack1.Value = 0
        nudKgPack2.Value = 0
        nudKgPack.Value = 0
        nudQtyUM2.Value = 0
        ' Runs after Item_Info has set the unit labels. UM3 starts at 100 only when its label
        ' exactly matches UM1's, which keeps the pair equal before UM1 is set to 100.
        nudQtyUM3.Value = IIf(lblUMID3.Text.Equals(lblUMID1.Text), 100, 0)
        ' Setting UM1 last fires QtyUM_ValueChanged, which copies 100 into UM2 or UM3 when their
        ' label matches UM1 and UM1 is not KG.
        nudQtyUM1.Value = 100
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        Dim Ok As Boolean = True
        If chkIsAbc.Checked Then
            ' A True result from JS_ErrorValidate marks the control as failing.
            If JS_ErrorValidate(slkAbcID, "") Then Ok = False
        End If
        ' A missing or unknown shift code returns False at once, so none of the later errors are
        ' shown and SaveEnable is not called.
        If Not {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        Else
            Select Case optShift.EditValue
                Case "1N1"
                Case "1N2"
                    If Now.Hour <= 18 Then

                    Else

                    End If
                Case "2D1"
                Case "2D2"
            End Select
        End If
        If Setup.IsEmp Then
            If JS_ErrorValidate(slkEmp1ID, "") Then Ok = False
        End If
        If Setup.IsQuant Then
            If JS_ErrorValidate(nudQuantitative, "") Then Ok = False
        End If
        ' Or evaluates all three calls, so every empty quantity gets its own error mark instead of
        ' only the first.
        If JS_ErrorValidate(nudQtyUM1, "") Or
            JS_ErrorValidate(nudQtyUM2, "") Or
            JS_ErrorValidate(nudQtyUM3, "") Then Ok = False
        If nudKgGross.Value <= 0 Then
            JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.")
            Ok = False
        End If
        Dim ItemRow = List.PackageRow
        If ItemRow("Factor2M") > 0 Then
            ' Accepted UM2 range is UM1 times Factor1, plus or minus Factor2M percent. For
            ' example, UM1 100, Factor1 0.5 and Factor2M 5 allow UM2 from 47.5 to 52.5. A Factor2M
            ' of zero skips the check.
            Dim MaxV = nudQtyUM1.Value * ItemRow("Factor1") * (1 + (ItemRow("Factor2M") / 100))
            Dim MinV = nudQtyUM1.Value * ItemRow("Factor1") * (1 - (ItemRow("Factor2M") / 100))
            If nudQtyUM2.Value < MinV Or nudQtyUM2.Value > MaxV Then
                JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->2 quy đổi không đúng.")
                JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 1<->2 quy đổi không đúng.")
                Ok = False
            End If
        End If

        If ItemRow("Factor3M") > 0 Then
            ' Same tolerance test for UM3 against UM1 times Factor3. For example, UM1 100, Factor3
            ' 2 and Factor3M 10 allow 180 to 220.
            Dim MaxV = nudQtyUM1.Value * ItemRow("Factor3") * (1 + (ItemRow("Factor3M") / 100))
            Dim MinV = nudQtyUM1.Value * ItemRow("Factor3") * (1 - (ItemRow("Factor3M") / 100))
            If nudQtyUM3.Value < MinV Or nudQtyUM3.Value > MaxV Then
                JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->3 quy đổi không đúng.")
                JS_ErrorPro.SetError(nudQtyUM3, "Số lượng 1<->3 quy đổi không đúng.")
                Ok = False
            End If
        End If

        ' This runs only when a quantitative value was entered. It compares the QC quantity with
        ' whichever of UM1 or UM2 is not KG, whatever the label's case.
        If ItemRow("FactorQ") > 0 AndAlso nudQuantitative.Value > 0 Then
            ' nudQtyQC comes from NetWeight as net grams divided by the quantitative value. For
            ' example, 2 kg net and a quantitative of 50 give 40, and a FactorQ of 10 then allows
            ' 36 to 44.
            Dim MaxV = nudQtyQC.Value * (1 + (ItemRow("FactorQ") / 100))
            Dim MinV = nudQtyQC.Value * (1 - (ItemRow("FactorQ") / 100))
            If lblUMID1.Text.ToUpper.Equals("KG") AndAlso Not lblUMID2.Text.ToUpper.Equals("KG") Then
                If nudQtyUM2.Value < MinV Or nudQtyUM2.Value > MaxV Then
                    JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 2<->QC không đúng.")
                    JS_ErrorPro.SetError(nudQtyQC, "Số lượng 2<->QC không đúng.")
                    Ok = False
                End If
            ElseIf lblUMID2.Text.ToUpper.Equals("KG") AndAlso Not lblUMID1.Text.ToUpper.Equals("KG") Then
                If nudQtyUM1.Value < MinV Or nudQtyUM1.Value > MaxV Then
                    JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->QC không đúng.")
                    JS_ErrorPro.SetError(nudQtyQC, "Số lượng 1<->QC không đúng.")
                    Ok = False
                End If
            End If
        End If
        ' Refreshes the action bar from the current quantities whenever the checks fail.
        If Not Ok Then SaveEnable()
        Return Ok
    End Function
    Private Function IdentitySave() As Boolean
        If Not BefSave() Then Return False
        Dim Added As Boolean = False
        With List
            ' Every record saved here gets the fixed transaction code YPE and a new session ID.
            .TransID = "YPE"
            .TransIV = "YPE"
            .SessionID = JS_NewID()
            .MachineID = txtMachineID.Text
            .MachineID2 = slkMachineID2.Text
            .Emp1RowID = slkEmp1ID.GetColumnValue("EmpRowID", "")
            .Emp2RowID = slkEmp2ID.GetColumnValue("EmpRowID", "")
            .Emp3RowID = slkEmp3ID.GetColumnValue("EmpRowID", "")
            .Emp4RowID = slkEmp4ID.GetColumnValue("EmpRowID", "")
            .WorkDate = List.WorkDate 'Phòng kế hoạch điều vào ngày cân chứ không phải ngày xuất CK
            .ShiftSub = optShift.EditValue
            'Sản xuất
            .ItemID = txtItemID.Text
            .AbcID = slkAbcID.Text
            .Quantitative = nudQuantitative.Value
            'Kg
            .KgGross = nudKgGross.Value
            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            ' Net weight is stored as gross minus both packaging weights. For example, 25.4 gross
            ' with 0.3 and 0.1 of packaging stores 25.0.
            .KgNet = .KgGross - .KgPack1 - .KgPack2
            'Qty
            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value
            If .Add("") Then Added = True ' Lưu đầu lệnh             
            ' EntryID is copied from IdentityID whether or not Add returned True.
            MenuAllow.EntryID = .IdentityID
        End With
        Return Added
    End Function
    Private Sub SaveAndNew()
        If Not IdentitySave() Then
            Exit Sub
        Else
            ' Only a record that saved is printed, and it is printed before ItemClear resets the
            ' inputs for the next weighing.
            Print(List.IdentityID)
            ItemClear()
            SaveEnable()
            slkAbcID.Focus()
            DlgResult = DialogResult.OK 'Nếu đã lưu thì The DessingResult là OK
        End If

    End Sub
    Private Sub Print(IdenID As String)
        Dim Para As New JS_ParaFR
        With Para
            ' Prints report SSB for the saved entry, using the label layout and printer chosen in
            ' Setup.
            .ReportID = "SSB"
            .iReport = Setup.iLabelPrt
            .iReturn = 0
            .ReportRowID = Setup.LabelPrtID
            .EntryID = IdenID
        End With
        List.Print(Para)
    End Sub
    Private Sub SaveEnable()
        With JS_ActionBar1
            ' Add and Save are enabled only when all three quantities are above zero and an item
            ' is loaded.
            .AddEnable = nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 AndAlso nudQtyUM3.Value > 0 AndAlso Not txtItemID.Text.Equals("")
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With
    End Sub


#End Region
#Region "Scale"
    ''' <summary>
    ''' Returns True only when this call opened the port. An empty PortName, a port that is already
    ''' open or a failed Open returns False. The Timer1 tick handler is attached only when the port
    ''' is opened here.
    ''' </summary>
    Private Function SetConnected() As Boolean
        Dim Checked As Boolean = False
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
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    Checked = True
                End If
            Catch ex As Exception
                JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.OK)
            End Try
        End If
        ' With IsPause2 set, a failed connection starts the form paused for manual entry.
        ' Otherwise polling is switched on whatever the port state, and ComReceived then writes 0
        ' while the port is closed.
        If Setup.IsPause2 Then
            Pausing(Not Checked)
        Else
            Pausing(False)
        End If
        Return Checked
    End Function
    Private Sub DisConnected()
        ' Stops polling before the port is cleared and closed, so a tick does not read a port that
        ' is closing.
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
    ''' <summary>
    ''' True means paused. Polling stops, the gross weight becomes editable and Run is enabled. Stop
    ''' is enabled only while polling runs and Setup allows pausing.
    ''' </summary>
    Private Sub Pausing(arg As Boolean)
        List.IsPaused = arg
        Timer1.Enabled = Not arg
        nudKgGross.ReadOnly = Not arg
        'Nút khác
        btnRun.Enabled = arg
        btnStop.Enabled = Not arg And Setup.IsPause2
    End Sub
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' Takes all text waiting on the port, lowercased. An empty read leaves the gross
                ' weight unchanged.
                Dim Buffer = .ReadExisting.ToLower
                If Buffer Is Nothing Then
                    Exit Sub
                ElseIf Buffer.Equals("") Then
                    Exit Sub
                End If
                Dim arrBuffer = Buffer.Split(Setup.SplitID)
                Dim BytBuffer = "0"
                Select Case arrBuffer.Count
                    Case Is = 1
                        BytBuffer = arrBuffer(0)
                    Case Is > 1
                        ' With several fields the middle one is taken. Count / 2 is a Double
                        ' rounded to an Integer, so 2 fields pick index 1, 3 fields pick index 2
                        ' (1.5 rounds to even) and 5 fields pick index 2.
                        BytBuffer = (arrBuffer(arrBuffer.Count / 2))
                End Select
                If Setup.IsRightToLeft Then BytBuffer = Setup.Reverse(BytBuffer)
                Dim rs As Double
                If Double.TryParse(BytBuffer, rs) Then
                    ' Writing the gross weight raises nudKgGross.EditValueChanged, which
                    ' recalculates the net weight when an item is loaded.
                    nudKgGross.Value = rs
                Else
                    nudKgGross.Value = 0
                End If
            Else
                nudKgGross.Value = 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' Packaging is the sum of both pack weights, and net is gross minus that sum. The net value is
    ''' written into every quantity whose unit is KG, then Add and Save are refreshed.
    ''' </summary>
    Private Sub NetWeight()
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        Dim NetWeight = nudKgGross.Value - nudKgPack.Value
        If lblUMID1.Text.ToUpper.Equals("KG") Then nudQtyUM1.Value = NetWeight
        If lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = NetWeight
        If lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = NetWeight
        SaveEnable()
        If nudQuantitative.Value <> 0 Then
            ' QC count is net grams per quantitative unit. For example, 1.5 kg net and a
            ' quantitative of 30 give 50. A zero quantitative gives 0 instead of dividing by zero.
            nudQtyQC.Value = (NetWeight * 1000) / nudQuantitative.Value
        Else
            nudQtyQC.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Runs NetWeight first so the KG quantity is current, then converts from the first KG unit
    ''' (checked in order UM1, UM2, UM3) to the others using the row's factors. Decimal.Round rounds
    ''' half to even, to the decimals given for each unit.
    ''' </summary>
    Private Sub ItemCalc()
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
        Dim ItemRow = List.PackageRow
        If ItemRow Is Nothing Then Exit Sub
        With ItemRow
            nudFactor.Value = .Item("Factor1") * 1000
            If lblUMID1.Text.ToUpper.Equals("KG") Then
                ' For example, 12.5 kg with Factor1 2 and iDecUM2 0 gives UM2 25.
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))

            ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    If .Item("Factor1") <> 0 Then
                        ' UM1 is derived back from the KG value, and UM3 is then computed from
                        ' that new UM1. A zero factor sets UM1 to 0 instead of dividing.
                        nudQtyUM1.Value = Decimal.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1"))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))

            ElseIf lblUMID3.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    If .Item("Factor3") <> 0 Then
                        nudQtyUM1.Value = Decimal.Round(nudQtyUM3.Value / .Item("Factor3"), .Item("iDecUM1"))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
            End If
        End With
    End Sub
#End Region

#Region "Form"
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The port is opened only after the form is visible, so a connection error box appears
        ' over the form.
        SetConnected()
        slkAbcID.Focus()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setup is read before IniForm, and Item_Info fills the unit labels before ItemClear
        ' compares them.
        MenuAllow.MenuID = "SSW"
        'Parameter
        With Setup
            .UserID = JS_LoginID
            .DataGet()
        End With
        IniForm()
        Item_Info()
        ItemClear()
        SaveEnable()
        btnStop.Enabled = Setup.IsPause2
    End Sub
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closes the port whichever way the form closes.
        DisConnected()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                ' F2 resumes polling. F3 pauses only when Setup allows it and moves focus to the
                ' gross weight for manual entry. F6 returns focus to the ABC lookup.
                Pausing(False)
            Case Keys.F3
                If Setup.IsPause2 Then
                    Pausing(True)
                    nudKgGross.Focus()
                Else
                End If
            Case Keys.F5
            Case Keys.F6
                slkAbcID.Focus()
            Case Keys.F11
            Case Keys.F4
        End Select
    End Sub
    ''' <summary>
    ''' Attached by AddHandler in SetConnected instead of a Handles clause, so ticks do nothing
    ''' until the port has been opened once.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ComReceived()
        Application.DoEvents()
    End Sub
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If Setup.IsPause2 Then Pausing(True)
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ItemCalc()
    End Sub
    ''' <summary>
    ''' Runs for scale readings and typed values alike, and does nothing until an item is loaded.
    ''' </summary>
    Private Sub nudGrossWKG_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
    End Sub
    Private Sub nudKgPack_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack.EditValueChanged
        NetWeight()
    End Sub
    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack1.EditValueChanged, nudKgPack2.EditValueChanged
        ' Only sums the two packaging weights. The change to nudKgPack then runs NetWeight through
        ' its own handler.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
    End Sub

    ''' <summary>
    ''' Keeps quantities with identical unit labels equal. Label matching uses case-sensitive
    ''' Equals. A change to a KG field is not copied, because NetWeight already writes the net
    ''' weight into every KG field.
    ''' </summary>
    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM3.ValueChanged
        SaveEnable()
        Select Case sender.Name
            Case nudQtyUM1.Name
                If lblUMID1.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID2.Text.Equals(lblUMID1.Text) Then nudQtyUM2.Value = nudQtyUM1.Value
                If lblUMID3.Text.Equals(lblUMID1.Text) Then nudQtyUM3.Value = nudQtyUM1.Value
            Case nudQtyUM2.Name
                If lblUMID2.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID2.Text) Then nudQtyUM1.Value = nudQtyUM2.Value
                If lblUMID3.Text.Equals(lblUMID2.Text) Then nudQtyUM3.Value = nudQtyUM2.Value
            Case nudQtyUM3.Name
                If lblUMID3.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID3.Text) Then nudQtyUM1.Value = nudQtyUM3.Value
                If lblUMID2.Text.Equals(lblUMID3.Text) Then nudQtyUM2.Value = nudQtyUM3.Value
        End Select
    End Sub
    Private Sub nudQuantitative_EditValueChanged(sender As Object, e As EventArgs) Handles nudQuantitative.EditValueChanged
        NetWeight()
    End Sub

    Private Sub grbOrder_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        ' This local MenuAllow checks menu ADS for the current user and branch, and is separate
        ' from the form's own MenuAllow.
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = "ADS"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            If Not .IsRun Then
                JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
                Exit Sub
            End If
        End With
        Dim frmSetupEmp1 As New SS_frmSetup1
        With frmSetupEmp1
            .MenuAllow = MenuAllow
            .ShowDialog()
        End With
        ' Reloads Setup after the dialog closes, so changed port, printer or check settings apply
        ' to the next weighing.
        Setup.DataGet()
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The button is disabled during save and print. Any exception is shown to the user, and the
        ' button is enabled again either way.
        JS_ActionBar1.AddEnable = False
        Try
            ' Exceptions from the save or the print are shown instead of ending the handler, so
            ' AddEnable is restored in both cases.
            SaveAndNew()
        Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
        End Try
        JS_ActionBar1.AddEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = False
        Try
            If IdentitySave() Then
                Print(List.IdentityID)
                ' Setting DialogResult closes the form when it is shown modally, after the record
                ' has been printed.
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
        End Try
        JS_ActionBar1.SaveEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickClose
        ' Returns OK if any Add succeeded, otherwise No.
        DialogResult = DlgResult
    End Sub

#End Region


End Class
