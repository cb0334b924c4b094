' Records one weighed package: a serial-port scale feeds the gross weight, the net weight and unit
' quantities are derived from it, the entry is validated, and then it is saved through List and a
' label is printed. List.PackageRow supplies the item fields and conversion factors, and Setup
' supplies the port settings, printer and feature flags. Load reads Setup and fills the form, and
' Shown opens the port and hooks Timer1 so that each tick polls the scale. Pausing switches
' between scale polling and manual gross entry. Closing stops the timer and releases the port.
Option Compare Text
Imports Welvotro.Libs

Public Class SS_frmScalePackage
    Inherits Libs.JS_Form
    ''' <summary>
    ''' PackageRow supplies the item fields and factors read by Item_Info, ItemCalc and BefSave;
    ''' WorkDate, MachineID and ShiftSub seed ItemClear, and IdentitySave writes every entry back
    ''' before List.Add.
    ''' </summary>
    Public Property List As New SS_clsScalePackage
    Private Property Setup As New SS_clsSetup
    ''' <summary>
    ''' Starts as No and becomes OK after a Save &amp; New succeeds, so the Close button reports OK
    ''' when at least one package was stored.
    ''' </summary>
    Private Property DlgResult As DialogResult = DialogResult.No
    ''' <summary>
    ''' Binds the lookups: open contracts and unlocked machines with IsCap set are loaded by query,
    ''' ABC codes come from a copied shared table, and all four employee pickers share JS_dtEmp2,
    ''' limited to staff who have not quit.
    ''' </summary>
    Private Sub IniForm()
        Dim slkcont As New CL.SS_slkContList
        With slkcont
            .Search = slkContNo
            .Where = " WHERE (IsClosed=0)"
            .DataLoad()
        End With

        Dim slk14 As New CL.EM_slkMachine
        With slk14
            .Search = slkMachineID2
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim slkabc As New CL.CL_slkItemAbc
        With slkabc
            .Search = slkAbcID
            .DataSet(Libs.JS_Common.JS_dtAbc.Copy)
        End With

        Dim slk06 As New CL.HR_slkEmp2List
        With slk06
            .Search = slkEmp1ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With

        Dim slk061 As New CL.HR_slkEmp2List
        With slk061
            .Search = slkEmp2ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With

        Dim slk062 As New CL.HR_slkEmp2List
        With slk062
            .Search = slkEmp3ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With

        Dim slk063 As New CL.HR_slkEmp2List
        With slk063
            .Search = slkEmp4ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
    End Sub
    ''' <summary>
    ''' Copies the item row into the form; with no row the form keeps its blank item, and SaveEnable
    ''' keeps Add and Save off.
    ''' </summary>
    Private Sub Item_Info()
        Dim Rw As DataRow = List.PackageRow
        If Rw Is Nothing Then Exit Sub
        txtMachineID.Text = Rw("MachineID")
        txtItemID.Text = Rw("FItemID")
        txtItemName1.Text = Rw("ItemName1")
        lblUMID1.Text = CStr(Rw("UMID1"))
        lblUMID2.Text = CStr(Rw("UMID2"))
        lblUMID3.Text = CStr(Rw("UMID3"))

        chkIsAbc.Checked = CBool(Rw("IsAbc"))
        slkAbcID.Enabled = chkIsAbc.Checked
        ' A unit labelled KG is filled from the scale by NetWeight, so its quantity box is closed
        ' to typing.
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals("KG")
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals("KG")
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals("KG")
        ' Clears the ABC code for items that are not ABC-tracked, so both the BefSave check and
        ' the saved AbcID stay empty.
        If Not chkIsAbc.Checked Then slkAbcID.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the entry for the next package from List's defaults; the first packaging weight
    ''' starts at 0.4 and everything else at zero.
    ''' </summary>
    Private Sub ItemClear()
        cldWorkDate.DateTime = List.WorkDate
        txtMachineID.Text = List.MachineID
        optShift.EditValue = List.ShiftSub

        slkMachineID2.Text = ""

        nudQuantitative.Value = 0
        nudKgGross.Value = 0
        nudKgPack1.Value = 0.4D
        nudKgPack2.Value = 0
        nudKgPack.Value = 0
        nudQtyUM1.Value = 0
        nudQtyUM2.Value = 0
        nudQtyUM3.Value = 0
    End Sub
    Private Function BefSave() As Boolean
        ' All checks run and collect their errors, apart from a missing shift, which returns at
        ' once.
        Libs.JS_Common.JS_ErrorPro.Clear()
        BefSave = True
        If chkIsAbc.Checked Then If JS_Funs.JS_ErrorValidate(slkAbcID, "") Then BefSave = False
        ' Array.Contains compares case-sensitively, so only these exact shift codes pass.
        If Not {"1N1", "1N2", "2D1", "2D2"}.Contains(CType(optShift.EditValue, String)) Then
            JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        Else
            Select Case optShift.EditValue
                Case "1N1"
                    ' Shift 1N1 requires today's work date.
                    If DateDiff(DateInterval.Day, CType(cldWorkDate.DateTime, Date), Today) <> 0 Then
                        JS_Common.JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.")
                        BefSave = False
                    End If
                Case "1N2"
                    ' Shift 1N2 from 18:00 on requires today's date; before 18:00 only hours 0–6
                    ' pass, because hour > 18 can't hold in this branch. For example, 03:00 passes
                    ' and 10:00 fails.
                    If Now.Hour >= 18 Then
                        If DateDiff(DateInterval.Day, CType(cldWorkDate.DateTime, Date), Today) <> 0 Then
                            JS_Common.JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.")
                            BefSave = False
                        End If
                    Else
                        If Not (Now.Hour < 7 OrElse Now.Hour > 18) Then
                            JS_Common.JS_ErrorPro.SetError(optShift, "Mã ca chọn không đúng.")
                            BefSave = False
                        End If
                    End If
                ' Shift 2D1 has no time rule.
                Case "2D1"

                Case "2D2"
                    ' Shift 2D2 is accepted only from 07:00 to 17:59.
                    If Not (Now.Hour > 6 AndAlso Now.Hour < 18) Then
                        JS_Common.JS_ErrorPro.SetError(optShift, "Mã ca chọn không đúng.")
                        BefSave = False
                    End If
            End Select

            If Setup.IsEmp Then If JS_Funs.JS_ErrorValidate(slkEmp1ID, "") Then BefSave = False
            If Setup.IsQuant Then If JS_Funs.JS_ErrorValidate(nudQuantitative, "") Then BefSave = False
            ' Uses Or rather than OrElse, so all three boxes are validated and marked at once.
            If JS_Funs.JS_ErrorValidate(nudQtyUM1, "") Or JS_Funs.JS_ErrorValidate(nudQtyUM2, "") Or JS_Funs.JS_ErrorValidate(nudQtyUM3, "") Then BefSave = False
            ' Packaging weight is required only when some unit is weighed in KG and Setup.IsPack
            ' is on.
            If {lblUMID1.Text.ToUpper, lblUMID2.Text.ToUpper, lblUMID3.Text.ToUpper}.Contains("KG") Then
                If Setup.IsPack Then If JS_Funs.JS_ErrorValidate(nudKgPack, "") Then BefSave = False
            End If

            ' Gross must be above packaging, so the net weight is positive.
            If Not (nudKgGross.Value > nudKgPack.Value) Then JS_Common.JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
            If Not (nudKgGross.Value > 0) Then JS_Common.JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
            ' The work date may be today or yesterday only (DateDiff of 0 or 1); a future date
            ' gives a negative value and fails.
            If Not {0, 1}.Contains(CInt(DateDiff(DateInterval.Day, CType(cldWorkDate.DateTime, Date), Today))) Then JS_Common.JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.") : BefSave = False

            With List.PackageRow
                ' UM2 must lie within ±Factor2M percent of UM1 × Factor1. For example, UM1 = 10,
                ' Factor1 = 2 and Factor2M = 5 allow 19 to 21.
                If .Item("Factor2M") > 0 Then
                    Dim gmax As Decimal = CDec((nudQtyUM1.Value * .Item("Factor1")) * (1 + (.Item("Factor2M") / 100)))
                    Dim gmin As Decimal = CDec((nudQtyUM1.Value * .Item("Factor1")) * (1 - (.Item("Factor2M") / 100)))
                    If nudQtyUM2.Value < gmin OrElse nudQtyUM2.Value > gmax Then JS_Common.JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->2 quy đổi không đúng.") : JS_Common.JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 1<->2 quy đổi không đúng.") : BefSave = False
                End If
                ' The same tolerance check for UM3, against UM1 × Factor3 and the Factor3M
                ' percent.
                If .Item("Factor3M") > 0 Then
                    Dim gmax As Decimal = CDec((nudQtyUM1.Value * .Item("Factor3")) * (1 + (.Item("Factor3M") / 100)))
                    Dim gmin As Decimal = CDec((nudQtyUM1.Value * .Item("Factor3")) * (1 - (.Item("Factor3M") / 100)))
                    If nudQtyUM3.Value < gmin OrElse nudQtyUM3.Value > gmax Then JS_Common.JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->3 quy đổi không đúng.") : JS_Common.JS_ErrorPro.SetError(nudQtyUM3, "Số lượng 1<->3 quy đổi không đúng.") : BefSave = False
                End If

                ' Compares the count computed by NetWeight with whichever of UM1 and UM2 is not KG
                ' while the other one is. For example, QtyQC = 1000 and FactorQ = 2 allow 980 to
                ' 1020.
                If .Item("FactorQ") > 0 Then
                    If nudQuantitative.Value > 0 Then
                        Dim gmax As Decimal = CDec(nudQtyQC.Value * (1 + (.Item("FactorQ") / 100)))
                        Dim gmin As Decimal = CDec(nudQtyQC.Value * (1 - (.Item("FactorQ") / 100)))

                        If lblUMID1.Text.ToUpper.Equals("KG") AndAlso Not lblUMID2.Text.ToUpper.Equals("KG") Then
                            If nudQtyUM2.Value < gmin OrElse nudQtyUM2.Value > gmax Then JS_Common.JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 2<->QC không đúng.") : JS_Common.JS_ErrorPro.SetError(nudQtyQC, "Số lượng 2<->QC không đúng.") : BefSave = False
                        ElseIf lblUMID2.Text.ToUpper.Equals("KG") AndAlso Not lblUMID1.Text.ToUpper.Equals("KG") Then
                            If nudQtyUM1.Value < gmin OrElse nudQtyUM1.Value > gmax Then JS_Common.JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->QC không đúng.") : JS_Common.JS_ErrorPro.SetError(nudQtyQC, "Số lượng 1<->QC không đúng.") : BefSave = False
                        End If
                    End If
                End If

            End With
            ' Recomputes the button states after a failed check.
            If Not BefSave Then SaveEnable()
        End If
    End Function
    Private Function IdentitySave() As Boolean
        ' A failed check leaves the function at its default of False.
        If Not BefSave() Then Exit Function
        IdentitySave = False
        With List
            .TransID = "YPP"
            .TransIV = "YPP"

            ' Each save gets a fresh session ID.
            .SessionID = JS_Funs.JS_NewID
            .MachineID = txtMachineID.Text
            .MachineID2 = slkMachineID2.Text
            .Emp1RowID = slkEmp1ID.GetColumnValue("EmpRowID", "")
            .Emp2RowID = slkEmp2ID.GetColumnValue("EmpRowID", "")
            .Emp3RowID = slkEmp3ID.GetColumnValue("EmpRowID", "")
            .Emp4RowID = slkEmp4ID.GetColumnValue("EmpRowID", "")
            .WorkDate = cldWorkDate.DateTime
            .ShiftSub = CStr(optShift.EditValue)
            .ItemID = txtItemID.Text
            .AbcID = slkAbcID.Text
            .Quantitative = nudQuantitative.Value

            .KgGross = nudKgGross.Value
            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            ' The net weight is recomputed from the parts here rather than read from nudKgPack.
            .KgNet = .KgGross - .KgPack1 - .KgPack2
            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value

            .WorkDate = cldWorkDate.DateTime
            .ContNo = slkContNo.Text
        End With

        If List.Add("") Then IdentitySave = True
        ' EntryID is set from IdentityID whether or not Add succeeded.
        MenuAllow.EntryID = List.IdentityID
    End Function
    ''' <summary>
    ''' Saves, prints the label for the new identity, and clears the form for the next package while
    ''' the dialog stays open.
    ''' </summary>
    Private Sub SaveAndNew()
        If IdentitySave() Then
            Print(List.IdentityID)
            ItemClear()
            SaveEnable()
            slkAbcID.Focus()
            DlgResult = DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Sends report SSB to the label report and printer chosen in Setup, keyed by the saved
    ''' identity.
    ''' </summary>
    Private Sub Print(ByVal IdenID As String)
        Dim pa As New Libs.JS_ParaFR
        With pa
            .ReportID = "SSB"
            .iReport = Setup.iLabelPrt
            .iReturn = 0
            .ReportRowID = Setup.LabelPrtID
            .EntryID = IdenID
        End With
        List.Print(pa)
    End Sub
    Private Sub SaveEnable()
        With JS_ActionBar1
            ' Add and Save need all three quantities above zero and a loaded item; Close is always
            ' available.
            .AddEnable = nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 AndAlso nudQtyUM3.Value > 0 AndAlso Not txtItemID.Text.Equals("")
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With
    End Sub
    ''' <summary>
    ''' Works only when Setup names a port; the port is configured only while it is closed.
    ''' </summary>
    Private Function SetConnected() As Boolean
        SetConnected = False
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
                        ' The tick handler is attached only when this call opens the port, so the
                        ' timer does no polling until then.
                        AddHandler Timer1.Tick, AddressOf Me.Timer1_Tick
                        SetConnected = True
                    End If
                Catch ex As Exception
                    ' An open failure is reported, and the function returns False.
                    JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, Libs.JS_MsgImage.Err, Libs.JS_MsgButton.Ok)
                End Try
            End With
        End If
        ' With IsPause2, a failed connection pauses the form for manual gross entry. Without it,
        ' the form is never paused, so ticks find the port closed and ComReceived keeps gross at 0
        ' if polling runs.
        If Setup.IsPause2 Then Pausing(Not SetConnected) Else Pausing(False)

    End Function
    Private Sub DisConnected()
        ' The timer is stopped before the port closes, so no tick reads a closing port.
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
    ''' True means paused: polling stops, gross becomes typable and Run is enabled. False restores
    ''' scale polling and makes gross read-only. Stop is offered only while running and with
    ''' IsPause2.
    ''' </summary>
    Private Sub Pausing(ByVal arg As Boolean)
        List.IsPaused = arg
        Timer1.Enabled = Not arg
        nudKgGross.ReadOnly = Not arg
        btnRun.Enabled = arg
        btnStop.Enabled = Not arg And Setup.IsPause2
    End Sub
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' Takes everything buffered since the last tick, lowercased before any reverse or
                ' parse.
                Dim indata As String = .ReadExisting.ToLower
                If indata Is Nothing Then Exit Sub
                If indata.Equals("") Then Exit Sub

                ' Only the first character of SplitID is used as the separator.
                Dim resultArray() As String = indata.Split(CChar(Setup.SplitID))
                Dim resultString As String = "0"

                Select Case resultArray.Count
                    Case 1
                        resultString = CStr(resultArray(0))
                    Case Is > 1
                        ' Picks a middle reading. CInt rounds halves to even, so 2 parts give
                        ' index 1, 3 parts give index 2 (1.5 → 2), and 5 parts give index 2 (2.5 →
                        ' 2).
                        resultString = CStr(resultArray(CInt(resultArray.Count / 2)))
                End Select

                If Setup.IsRightToLeft Then resultString = CStr(Setup.Reverse(resultString))

                Dim result As Double
                ' Parses with the current culture. Text that does not parse, or a closed port,
                ' sets gross to 0. Any change to gross raises nudGrossWKG_EditValueChanged, which
                ' runs NetWeight.
                If Double.TryParse(resultString, result) Then
                    Dim result_weight As Decimal = CDec(result)
                    nudKgGross.Value = result_weight
                Else
                    nudKgGross.Value = 0
                End If
            Else
                nudKgGross.Value = 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' Net = gross − (pack1 + pack2). The net goes into each KG unit, and QtyQC = net × 1000 ÷
    ''' Quantitative. For example, net 2.5 with Quantitative 50 gives 50; a Quantitative of 0 gives
    ''' 0.
    ''' </summary>
    Private Sub NetWeight()
        ' A change here raises nudKgPack_EditValueChanged, which runs NetWeight again.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value

        Dim gw As Decimal = nudKgGross.Value - nudKgPack.Value

        If lblUMID1.Text.ToUpper.Equals("KG") Then nudQtyUM1.Value = gw
        If lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = gw
        If lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = gw

        SaveEnable()

        If nudQuantitative.Value <> 0 Then
            nudQtyQC.Value = gw * 1000 / nudQuantitative.Value
        Else
            nudQtyQC.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Runs from btnCalc. The first KG unit, taking UM1, then UM2, then UM3, becomes the source,
    ''' and the other units are derived from it through Factor1 and Factor3. Each result is rounded
    ''' to that unit's iDecUM places with Decimal.Round's round-half-to-even. For example, UM1 =
    ''' 12.345 KG, Factor1 = 4 and iDecUM2 = 0 give UM2 = 49. If no unit is KG, only NetWeight runs.
    ''' </summary>
    Private Sub ItemCalc()
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
        Dim Rw As DataRow = List.PackageRow
        If Rw Is Nothing Then Exit Sub
        With Rw
            If lblUMID1.Text.ToUpper.Equals("KG") Then
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = CDec(Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2")))
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = CDec(Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3")))
            ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    ' A zero factor gives 0 instead of dividing by zero.
                    If .Item("Factor1") <> 0 Then
                        nudQtyUM1.Value = CDec(Decimal.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1")))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = CDec(Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3")))
            ElseIf lblUMID3.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    If .Item("Factor3") <> 0 Then
                        nudQtyUM1.Value = CDec(Decimal.Round(nudQtyUM3.Value / .Item("Factor3"), .Item("iDecUM1")))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = CDec(Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2")))
            End If
        End With
    End Sub
    ''' <summary>
    ''' Runs after Load has read Setup, which supplies the port settings.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        SetConnected()
        slkAbcID.Focus()
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuAllow.MenuID = "SSW"
        Setup.UserID = JS_Common.JS_LoginID
        ' Setup must load before anything reads its flags or port settings.
        Setup.DataGet()

        IniForm()
        ' Item_Info fills the unit labels that ItemClear, SaveEnable and the value handlers test;
        ' ItemClear then replaces the machine ID with List.MachineID.
        Item_Info()
        ItemClear()
        SaveEnable()

        btnStop.Enabled = Setup.IsPause2
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Stops polling and releases the port whenever the form closes.
        DisConnected()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                ' F2 resumes polling; F3 pauses only with IsPause2 and moves focus to the gross
                ' box for typing; F6 returns to the ABC code. F4, F5 and F11 do nothing.
                Pausing(False)
            Case Keys.F3
                If Setup.IsPause2 Then Pausing(True) : nudKgGross.Focus()
            Case Keys.F5

            Case Keys.F6
                slkAbcID.Focus()
            Case Keys.F11

            Case Keys.F4

        End Select
    End Sub
    ''' <summary>
    ''' Attached by SetConnected rather than by Handles; each tick polls the scale once and then
    ''' lets pending UI messages run.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComReceived()
        Application.DoEvents()
    End Sub
    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Pausing requires IsPause2, matching F3.
        If Setup.IsPause2 Then Pausing(True)
    End Sub
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ItemCalc()
    End Sub
    Private Sub nudGrossWKG_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKgGross.EditValueChanged
        ' Weights arriving before an item is loaded are not converted.
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
    End Sub
    Private Sub nudKgPack_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKgPack.EditValueChanged
        NetWeight()
    End Sub
    Private Sub nudKgPack12_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKgPack1.EditValueChanged, nudKgPack2.EditValueChanged
        ' A change in the total raises nudKgPack_EditValueChanged, which recomputes the net.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
    End Sub
    ''' <summary>
    ''' Copies a typed quantity into the other units that carry exactly the same label, compared
    ''' case-sensitively. For example, with UM1 and UM3 both PCS, typing 5 in UM1 sets UM3 to 5.
    ''' Setting the other box raises this handler again, which copies the same value back. KG boxes
    ''' are skipped as sources.
    ''' </summary>
    Private Sub QtyUM_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQtyUM1.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM3.ValueChanged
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
    Private Sub nudQuantitative_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudQuantitative.EditValueChanged
        NetWeight()
    End Sub
    ''' <summary>
    ''' Opens the scale setup only for users with the ADS right and reloads Setup afterwards; a port
    ''' that is already open keeps its current settings.
    ''' </summary>
    Private Sub grbOrder_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        Dim menu As New Libs.JS_MenuAllow
        With menu
            .MenuID = "ADS"
            .UserID = JS_Common.JS_LoginID
            .BranchID = JS_Common.JS_BranchID
            .AllowGet()
            If Not .IsRun Then JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Err, Libs.JS_MsgButton.Ok) : Exit Sub
        End With

        Dim f = New SS_frmSetup1
        With f
            .MenuAllow = menu
            .ShowDialog()
        End With
        Setup.DataGet()
    End Sub
    Private Sub slkEmp1ID_BeforePopup(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkEmp1ID.BeforePopup
        ' Each time the list opens it is narrowed to employees whose DepartID3 matches
        ' List.ObjectID.
        slkEmp1ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.ObjectID)
    End Sub
    Private Sub slkEmp2ID_BeforePopup(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkEmp2ID.BeforePopup
        slkEmp2ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.ObjectID)
    End Sub
    Private Sub slkEmp3ID_BeforePopup(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkEmp3ID.BeforePopup
        slkEmp3ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.ObjectID)
    End Sub
    Private Sub slkEmp4ID_BeforePopup(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkEmp4ID.BeforePopup
        slkEmp4ID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("DepartID3 = ?", List.ObjectID)
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Add is disabled while saving and turned back on afterwards whatever the outcome;
        ' exceptions are shown rather than raised.
        JS_ActionBar1.AddEnable = False
        Try
            SaveAndNew()
        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Err, Libs.JS_MsgButton.Ok)
        End Try
        JS_ActionBar1.AddEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = False
        Try
            ' Saves, prints, and closes the dialog with OK.
            If IdentitySave() Then Print(List.IdentityID) : Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Err, Libs.JS_MsgButton.Ok)
        End Try
        JS_ActionBar1.SaveEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickClose
        ' Reports OK only if a Save & New succeeded; otherwise the dialog returns No.
        Me.DialogResult = DlgResult
    End Sub
End Class
