Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports DevExpress.XtraEditors

Partial Public Class SS_frmIdentityWget
    Inherits Libs.JS_Form

#Region "Property"

    ' Gia tri
    Public Property TransIV As String
    Public Property BranchID As String
    Public Property SessionID As String

    ' Danh sach nhap kho
    Public Property ScanCount As Integer



    ' Danh sach nhap kho
    Private Property List As New SS_clsIdentityList

    ' Setup map
    Private Property Setup As New SS_clsSetup

    ' Du lieu duoc chon tu kh sang man hinh nhap
    Private Property SelectedRow As DataRow


    Private Property DlgResult As DialogResult

#End Region
#Region "Save"

    ''' <summary>
    ''' iStep 1 returns after the shift and work-date checks, before staff, machine, store and
    ''' quantity checks; 0 runs every check. NetWeight runs first, so KG quantities are checked
    ''' after being recalculated from the current gross weight.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean

        ' Xoa báo lỗi 
        JS_ErrorPro.Clear()

        ' Kiem tra bat buoc nhap
        Dim bCheck As Boolean = True

        ' Tinh luong hang/pallet = kg*(ty le goi/ty le kg)
        NetWeight()

        ' Kiem tra theo ma giao dich
        If New String() {"II", "MF"}.Contains(TransIV) Then

            ' Kiem tra ma ca lam viec
            If New String() {"1N1", "1N2", "2D1", "2D2"}.Contains(optShift.EditValue) = False Then
                ' Returns at once, so no other field is marked and SaveEnable is not refreshed.
                JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
                Return False
            End If

            ' Kiem tra ngay tinh cong
            Select Case optShift.EditValue
                Case "1N1"
                    If DateDiff(DateInterval.Day, cldWorkDate.DateTime, Today) <> 0 Then
                        JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.")
                        bCheck = False
                    End If
                ' From 18:00 the work date must be today. From 07:00 to 17:59 this shift is
                ' rejected. From 00:00 to 06:59 only the later today-or-yesterday check applies.
                Case "1N2"

                    ' 18H00 --> 24H00
                    If Now.Hour >= 18 Then

                        ' Ngay tinh cong khong dung
                        If DateDiff(DateInterval.Day, cldWorkDate.DateTime, Today) <> 0 Then
                            JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.")
                            bCheck = False
                        End If

                    Else

                        ' 7H00 --> 18H00
                        If Now.Hour >= 7 AndAlso Now.Hour <= 18 Then
                            JS_ErrorPro.SetError(optShift, "Mã ca chọn không đúng.")
                            bCheck = False
                        End If

                    End If

                ' No time-of-day check for this shift.
                Case "2D1" ' 12H00 --> 24H00

                Case "2D2" ' 00H00 --> 12H00
                    ' Accepted only from 07:00 to 17:59: hours 0–6 and 18–23 are rejected.
                    If (Now.Hour <= 6) OrElse Now.Hour >= 18 Then
                        JS_ErrorPro.SetError(optShift, "Mã ca chọn không đúng.")
                        bCheck = False
                    End If

            End Select

            ' Tab 2
            If iStep = 1 Then Return bCheck

            ' Nhan luc san xuat
            If Setup.IsEmp = True Then

                ' Nguoi van hanh
                If JS_ErrorValidate(slkEmp1ID, "") = True Then bCheck = False
            End If

            ' Dung cu san xuat
            If Setup.IsMac = True Then

                ' Nguoi van hanh
                If JS_ErrorValidate(slkMachineID, "") = True Then bCheck = False
            End If

        End If

        ' Kho
        If JS_ErrorValidate(cmbStoreID, "") = True Or JS_ErrorValidate(txtItemID, "") = True Then bCheck = False

        ' Vi tri (Neu co)
        If CBool(cmbStoreID.GetColumnValue("IsLocal", 0)) Then
            ' The chosen store's IsLocal column decides whether a location is required.
            If JS_ErrorValidate(slkLocalID, "") = True Then bCheck = False
        End If

        ' ABC
        If chkIsAbc.Checked = True Then
            If JS_ErrorValidate(slkAbcID, "") = True Then bCheck = False
        End If

        ' Dinh luong
        If Setup.IsQuant = True Then
            If JS_ErrorValidate(nudQuantitative, "") = True Then bCheck = False
        End If

        ' So luong co ban va quy doi
        If JS_ErrorValidate(nudQtyUM1, "") = True Or JS_ErrorValidate(nudQtyUM2, "") = True Or
            JS_ErrorValidate(nudQtyUM3, "") = True Then bCheck = False

        ' Mac dau tui (Neu goi = Kg)
        ' nudKgPack
        If New String() {lblUMID1.Text.ToUpper, lblUMID2.Text.ToUpper, lblUMID3.Text.ToUpper}.Contains("KG") = True Then
            ' Packaging weight is required only when one of the three units is KG and the setup
            ' asks for it.
            If Setup.IsPack = True Then
                If JS_ErrorValidate(nudKgPack, "") = True Then bCheck = False
            End If
        End If

        ' KG phai > goi > 0
        If (nudKgGross.Value <= nudKgPack.Value) Then
            ' Equal gross and packaging is also rejected, because net weight would be zero.
            JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.")
            bCheck = False
        End If

        ' KG phai >0 
        If (nudKgGross.Value <= 0) Then
            JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.")
            bCheck = False
        End If

        ' Ktra branch
        If cmbStoreID.GetColumnValue("BranchID", "").Equals(BranchID) = False Then
            JS_ErrorPro.SetError(cmbStoreID, "Mã đơn vị và Mã kho không tương ứng.")
            bCheck = False
        End If

        ' The work date must be today or yesterday. A future date gives a negative difference and
        ' is rejected.
        If New Integer() {0, 1}.Contains(CInt(DateDiff(DateInterval.Day, cldWorkDate.DateTime, Today))) = False Then
            JS_ErrorPro.SetError(cldWorkDate, "Ngày tính công không đúng.")
            bCheck = False
        End If

        With SelectedRow

            ' So luong ton kho (neu anh/chi nhap ma > so luong in)
            If .Item("QtyUM1MX") > 0 Then
                ' Booked quantity plus this entry may not exceed QtyUM1MX. The error goes on the
                ' row's QtyUM1RM column, not on a control.
                If .Item("QtyUM1SS") + nudQtyUM1.Value > .Item("QtyUM1MX") Then
                    .SetColumnError("QtyUM1RM", "Chứng từ này đã nhập kho đủ số lượng yêu cầu.")
                    bCheck = False
                End If
            End If

            ' So luong qui doi
            If .Item("Factor2M") > 0 Then

                Dim vMax As Decimal
                ' Example: QtyUM1 10, Factor1 5, Factor2M 2 gives an allowed UM2 range of 49 to
                ' 51.
                vMax = nudQtyUM1.Value * .Item("Factor1") * (1 + (.Item("Factor2M") / 100))

                Dim vMin As Decimal
                vMin = nudQtyUM1.Value * .Item("Factor1") * (1 - (.Item("Factor2M") / 100))

                If (nudQtyUM2.Value < vMin OrElse nudQtyUM2.Value > vMax) Then
                    JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->2 quy đổi không đúng.")
                    JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 1<->2 quy đổi không đúng.")
                    bCheck = False
                End If

            End If

            ' So luong qui doi
            If .Item("Factor3M") > 0 Then

                Dim vMax As Decimal
                ' Same rule for UM3, using Factor3 and Factor3M.
                vMax = nudQtyUM1.Value * .Item("Factor3") * (1 + (.Item("Factor3M") / 100))

                Dim vMin As Decimal
                vMin = nudQtyUM1.Value * .Item("Factor3") * (1 - (.Item("Factor3M") / 100))

                If (nudQtyUM3.Value < vMin OrElse nudQtyUM3.Value > vMax) Then
                    JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->3 quy đổi không đúng.")
                    JS_ErrorPro.SetError(nudQtyUM3, "Số lượng 1<->3 quy đổi không đúng.")
                    bCheck = False
                End If

            End If

            ' So luong QC
            If .Item("FactorQ") > 0 AndAlso nudQuantitative.Value > 0 Then
                ' Example: QtyQC 200 with FactorQ 5 allows 190 to 210.
                Dim vMax As Decimal = nudQtyQC.Value * (1 + (.Item("FactorQ") / 100))

                Dim vMin As Decimal
                vMin = nudQtyQC.Value * (1 - (.Item("FactorQ") / 100))

                ' Neu co QT la Kg thi lay KG kia ra so sanh voi so luong luc nay
                If lblUMID1.Text.ToUpper.Equals("KG") AndAlso lblUMID2.Text.ToUpper.Equals("KG") = False Then
                    ' Only the non-KG unit is compared with QtyQC. If both units or neither are
                    ' KG, no QC check is made.
                    If (nudQtyUM2.Value < vMin OrElse nudQtyUM2.Value > vMax) Then
                        JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 2<->QC không đúng.")
                        JS_ErrorPro.SetError(nudQtyQC, "Số lượng 2<->QC không đúng.")
                        bCheck = False
                    End If
                ElseIf lblUMID2.Text.ToUpper.Equals("KG") AndAlso lblUMID1.Text.ToUpper.Equals("KG") = False Then

                    If (nudQtyUM1.Value < vMin OrElse nudQtyUM1.Value > vMax) Then
                        JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->QC không đúng.")
                        JS_ErrorPro.SetError(nudQtyQC, "Số lượng 1<->QC không đúng.")
                        bCheck = False
                    End If
                End If

            End If
        End With

        ' Cho phep toi da luong xuat lai kho (Neu > so luong yeu cau xuat)
        If bCheck = False Then SaveEnable()

        ' Kiem tra dau vao
        Return bCheck

    End Function

    Private Function IdentitySave() As Boolean

        ' Any early exit returns False, including failed checks, a failed Add or a failed Save.
        IdentitySave = False

        ' Kiem tra nhap liet chuan
        If BefSave(0) = False Then Exit Function

        ' Gia nhap lieu
        With List

            ' Key
            .TransID = SelectedRow!TransID
            .SORowID = SelectedRow!SOMRowID
            .RdRowID = SelectedRow!RdRowID
            .ViewI3ID = SelectedRow!ViewI3ID
            .SessionID = SessionID

            ' Kho hang giao nhan
            .StoreID = cmbStoreID.Text
            .LocalID = slkLocalID.Text
            .MachineID = slkMachineID.Text
            .MachineID2 = slkMachineID2.Text

            .Emp1RowID = slkEmp1ID.GetColumnValue("EmpRowID", "")
            .Emp2RowID = slkEmp2ID.GetColumnValue("EmpRowID", "")
            .Emp3RowID = slkEmp3ID.GetColumnValue("EmpRowID", "")
            .Emp4RowID = slkEmp4ID.GetColumnValue("EmpRowID", "")

            ' Ba ca lam viec, Ca nua, Ca toi, Ca sua chua(tg linh hoat)
            .ShiftSub = optShift.EditValue

            ' Ngay tinh cong
            .WorkDate = cldWorkDate.DateTime

            ' Khe hang nhap
            .AbcID = slkAbcID.Text

            ' Dinh luong
            .Quantitative = nudQuantitative.Value

            ' Luong goi (+ tao goi)
            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            ' Luong kg qua can, dinh luong
            .KgGross = nudKgGross.Value
            ' Same net rule as NetWeight: gross minus both packaging weights.
            .KgNet = .KgGross - .KgPack1 - .KgPack2

            ' So luong co ban, quy doi
            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value ' Không được thay đổi vị trí

            ' So luong loi
            .Mistakes = nudMistakes.Value

            ' Pallet/Kg : (Nếu không chọn Box thì Pallet = 0)
            .PalletKg = nudPalletKg.Value

            ' Số Cont
            .ContNo = slkContNo.Text

        End With

        ' Them vao danh sach
        If List.Add("") = False Then Exit Function

        ' Save db
        If List.Save() = True Then
            ' Counts only items written to the database.
            ScanCount += 1
            Return True
        End If

    End Function

    ''' <summary>
    ''' Print reads List.IdentityID, so it runs only after a successful save. The form is cleared
    ''' before the next item loads.
    ''' </summary>
    Private Sub SaveAndNew()

        ' Luu theo tung item trong from_rdr3
        If IdentitySave() = False Then Exit Sub

        ' InTem
        Print(List.IdentityID)

        ' Xoa thong tin cu
        ItemClear(0)

        ' Load thong tin moi
        ItemLoad()

        ' Hien thi so scan
        ScanList()

        ' BtSave
        SaveEnable()


        ' Set focus txtOrderID
        txtOrderID.Focus()

        ' OK is set only after at least one item has been saved.
        DlgResult = DialogResult.OK

    End Sub

#End Region
#Region "SVR.ReportInfo"

    Private Sub Print(IdenID As String)

        ' Khai bao thong tin in
        Dim vPara As New JS_ParaFR

        With vPara
            .ReportID = "SSB"
            .iReport = Setup.iLabelPrt
            .iReturn = 0
            .ReportRowID = Setup.LabelPrtID
            .EntryID = IdenID
        End With

        ' In
        List.Print(vPara)

    End Sub

#End Region
#Region "Button Event"

    Private Sub SaveEnable()

        With JS_ActionBar1
            ' Add and Save need all three quantities above zero and an RdRowID. Close always stays
            ' enabled.
            .AddEnable = nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 _
                AndAlso nudQtyUM3.Value > 0 AndAlso txtRdRowID.Text.Equals("") = False
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With

    End Sub

#End Region
#Region "Connected"

    ''' <summary>
    ''' Returns True only when this call opens the port. An already open port or an empty PortName
    ''' gives False, which with IsPause2 leaves the screen paused.
    ''' </summary>
    Private Function SetConnected() As Boolean

        SetConnected = False

        If Setup.PortName.Equals("") Then
            ' Chua cai dat cong
        Else

            ' Com chua ket noi thi ket noi
            If SerialPort1.IsOpen = False Then
                ' Settings are applied only while the port is closed, because SerialPort does not
                ' allow PortName to change on an open port.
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
                ' Mo cong
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    SetConnected = True

                End If
            Catch ex As Exception
                ' Bao loi 
                JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Error, JS_MsgButton.OKCancel)
            End Try

        End If

        ' Without IsPause2 the timer runs even when the port did not open, and the gross weight
        ' stays read-only.
        If Setup.IsPause2 Then
            ' Dieu khien tam dung
            Pausing(Not SetConnected)
        Else
            Pausing(False)
        End If

    End Function
    ''' <summary>
    ''' The timer stops first, so no tick reads from a port that is closing.
    ''' </summary>
    Private Sub DisConnected()

        ' Dung Timer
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
    ''' arg True means paused: the timer stops, Run is enabled, and Stop is disabled.
    ''' </summary>
    Private Sub Pausing(arg As Boolean)

        ' The scale is polled once per second while running.
        Timer1.Interval = 1000
        Timer1.Enabled = Not arg

        ' Bien trang thai
        List.IsPaused = arg

        ' Registor and Paused
        btnRun.Enabled = arg
        ' Khong thay doi trong pasue 1
        btnStop.Enabled = Not arg And Setup.IsPause2

        ' Kg khong nhap khi khong cau hinh pausi2
        If Setup.IsPause2 Then
            ' With IsPause2, gross weight can be typed only while paused. Otherwise it always
            ' comes from the scale.
            nudKgGross.ReadOnly = Not arg
        Else
            nudKgGross.ReadOnly = True
        End If

    End Sub

    ' Kp du lieu
    Private Sub ComReceived()

        With SerialPort1
            If .IsOpen = True Then

                Dim iData As String = .ReadExisting().ToLower
                If iData Is Nothing Then Exit Sub
                If iData.Equals("") Then Exit Sub

                ' Phan giai du lieu
                Dim vArr() As String = iData.Split(Setup.SplitID)
                Dim vData As String = "0"

                Select Case vArr.Count
                    Case 1
                        vData = vArr(0)
                    Case Is > 1
                        ' Count / 2 is a Double that is rounded to even when used as an index: 2
                        ' fields give index 1, 3 give 2, 4 give 2, 5 give 2.
                        vData = vArr(vArr.Count / 2)
                End Select

                ' Dao nguoc gan sau quet tu qua trai
                If Setup.IsRightToLeft Then vData = Setup.Reverse(vData)

                ' Gia du lieu vao can
                Dim vkg As Double
                ' TryParse uses the current culture's decimal separator. A reading that does not
                ' parse sets gross to 0, and BefSave rejects that.
                If Double.TryParse(vData, vkg) = True Then
                    nudKgGross.Value = CDec(vkg)
                Else
                    nudKgGross.Value = 0
                End If

            Else
                nudKgGross.Value = 0
            End If
        End With

    End Sub

    ' Get luong/hang/pallet
    Private Sub NetWeight()

        ' Luong bao bi
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value

        ' Khoi luong thuc = Tong - Bao bi

        Dim vKgNet As Decimal
        ' Example: gross 25.5, packs 0.3 and 0.2 give a net of 25.0. Net can go negative; BefSave
        ' catches gross not above packaging.
        vKgNet = nudKgGross.Value - nudKgPack.Value

        ' Tinh chi tiet 1 goi 1 hang (khoi luong)
        If lblUMID1.Text.ToUpper.Equals("KG") = True Then
            ' A KG unit takes the net weight and is locked, so only non-KG units are typed.
            nudQtyUM1.Value = vKgNet
            nudQtyUM1.Enabled = False ' Khoa ho su dung
        Else
            nudQtyUM1.Enabled = True ' Mo khoa
        End If

        If lblUMID2.Text.ToUpper.Equals("KG") = True Then
            nudQtyUM2.Value = vKgNet
            nudQtyUM2.Enabled = False ' Khoa ho su dung
        Else
            nudQtyUM2.Enabled = True ' Mo khoa
        End If

        If lblUMID3.Text.ToUpper.Equals("KG") = True Then
            nudQtyUM3.Value = vKgNet
            nudQtyUM3.Enabled = False ' Khoa ho su dung
        Else
            nudQtyUM3.Enabled = True ' Mo khoa
        End If

        ' Tinh toan so luong goi
        If nudQuantitative.Value <> 0 Then
            ' Example: net 12 kg with quantitative 60 gives 12 × 1000 / 60 = 200. A zero
            ' quantitative gives 0 to avoid dividing by zero.
            nudQtyQC.Value = (vKgNet * 1000) / nudQuantitative.Value
        Else
            nudQtyQC.Value = 0
        End If

        ' Truoc khi bat dau lai
        SaveEnable()

    End Sub

#End Region

End Class
