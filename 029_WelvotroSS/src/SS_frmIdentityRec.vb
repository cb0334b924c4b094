Option Compare Text

Imports System.ComponentModel

Imports DevExpress.Data.Filtering

Imports Welvotro.Libs

Public Class SS_frmIdentityRec
    Property SessionID As String
    Property BranchID As String
    Property StoreID As String
    Property IsLocal As Boolean

    Private Property List As New SS_clsIdentityRec
    Private Property Setup As New SS_clsSetup
    Private Property IsConnected As Boolean

#Region " Private Sub "
    ' Khởi tạo lưới
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "S"
            .GridView = dgvScan
            .Layout()
        End With

        ' Điều chỉnh lại lưới
        With dgvScan
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        With New CL.CL_slkLocalList
            .Search = slkLocalID
            ' The lookup gets a copy, so filtering it leaves the shared location table unchanged.
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
    End Sub

    ' Khai báo và bind dữ liệu
    Private Sub IniForm()
        ' Gán giá trị mặc định
        With List
            .StoreID = StoreID
            .BranchID = BranchID
            .SessionID = SessionID
            .IdentityID = ""
            ' The scan runs with an empty ID so ScanBind is filled before the controls below bind
            ' to it.
            .IdentityScan()
        End With

        ' Nếu đã bind thì thoát
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        ' Binding dữ liệu
        txtItemID.DataBindings.Add(New Binding("EditValue", List.ScanBind, "ItemID", True))
        txtItemName1.DataBindings.Add(New Binding("EditValue", List.ScanBind, "ItemName1", True))
        txtAbcID.DataBindings.Add(New Binding("EditValue", List.ScanBind, "AbcID", True))
        chkIsAbc.DataBindings.Add(New Binding("EditValue", List.ScanBind, "IsAbc", True))
        slkLocalID.DataBindings.Add(New Binding("EditValue", List.ScanBind, "LocalID", True))

        ' Đơn vị tính
        lblUMID1.DataBindings.Add(New Binding("Text", List.ScanBind, "UMID1", True))
        lblUMID2.DataBindings.Add(New Binding("Text", List.ScanBind, "UMID2", True))
        lblUMID3.DataBindings.Add(New Binding("Text", List.ScanBind, "UMID3", True))

        ' Trọng lượng bao bì
        nudKgPack.DataBindings.Add(New Binding("EditValue", List.ScanBind, "KgPack", True)) ' KgPack
        nudKgPack1.DataBindings.Add(New Binding("EditValue", List.ScanBind, "KgPack1", True)) ' KgPack1
        nudKgPack2.DataBindings.Add(New Binding("EditValue", List.ScanBind, "KgPack2", True)) ' KgPack2

        ' Số lượng
        nudQtyUM1.DataBindings.Add(New Binding("EditValue", List.ScanBind, "QtyUM1", True)) ' QtyUM1
        nudQtyUM2.DataBindings.Add(New Binding("EditValue", List.ScanBind, "QtyUM2", True)) ' QtyUM2
        nudQtyUM3.DataBindings.Add(New Binding("EditValue", List.ScanBind, "QtyUM3", True)) ' QtyUM3
    End Sub

    ' Khởi tạo giao diện
    Private Sub ItemClear()
        ' Thông tin cơ bản
        txtIdentityID.Text = ""
        slkLocalID.Text = ""
        txtItemID.Text = ""
        txtItemName1.Text = ""
        txtAbcID.Text = ""
        lblUMID1.Text = ""
        lblUMID2.Text = ""
        lblUMID3.Text = ""
        chkIsAbc.Checked = False

        ' Trọng lượng, số lượng
        nudKgGross.Value = 0
        nudKgPack.Value = 0
        nudKgPack1.Value = 0
        nudKgPack2.Value = 0
        nudQtyUM1.Value = 0
        nudQtyUM2.Value = 0
        nudQtyUM3.Value = 0

        ' Con trỏ
        txtIdentityID.Text = ""
    End Sub

    ' Quét định danh và gán giá trị ra Form
    Private Sub ItemScan()
        ' Lấy thông tin định danh
        List.IdentityID = txtIdentityID.Text
        List.IdentityScan()

        ' Tính toán lại trọng lượng
        NetWeight()
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals("KG")
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals("KG")
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals("KG")

        ' Set trạng thái ghi
        SaveEnable()
    End Sub

    ' Lấy lưới thông tin
    Private Sub ScanList()
        List.Scan()
        dgcScan.DataSource = List.ScanSaved
    End Sub
#End Region

#Region " Button Actions "
    ' SUB Before Save
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Dim XReturn As Boolean = True

        ' Tính toán
        NetWeight()

        ' Trường bắt buộc nhập
        If JS_Funs.JS_ErrorValidate(txtItemID, "") Then XReturn = False
        ' A location is required only when IsLocal is set.
        If IsLocal Then
            If JS_Funs.JS_ErrorValidate(slkLocalID, "") Then XReturn = False
        End If

        ' Or, not OrElse, so all three quantity fields are validated and each one gets its own
        ' error mark.
        If JS_Funs.JS_ErrorValidate(nudQtyUM1, "") Or JS_Funs.JS_ErrorValidate(nudQtyUM2, "") Or JS_Funs.JS_ErrorValidate(nudQtyUM3, "") Then XReturn = False

        ' Kiểm tra dữ liệu hợp lệ
        If nudKgGross.Value <= nudKgPack.Value Then
            JS_Common.JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.")
            XReturn = False
        End If

        If nudKgGross.Value <= 0 Then
            JS_Common.JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.")
            XReturn = False
        End If

        If XReturn = False Then
            SaveEnable()
            Return XReturn
        End If

        Return XReturn
    End Function

    ' Lưu quét
    Private Function ScanSave() As Boolean
        If Not BefSave() Then Return False

        ' Xử lý finnal
        With List
            .SessionID = SessionID
            ' The quantities that NetWeight set are read before the row changes: each change
            ' makes the bound controls read the row again.
            Dim XQty() As Decimal = {nudQtyUM1.Value, nudQtyUM2.Value, nudQtyUM3.Value}
            With .ScanItem.Rows(0)
                ' The gross weight control is not bound, so its reading is copied to the row, and
                ' so are the quantities that NetWeight set from it (their controls write back only
                ' on validation).
                .Item("KgGross") = nudKgGross.Value
                .Item("QtyUM1") = XQty(0)
                .Item("QtyUM2") = XQty(1)
                .Item("QtyUM3") = XQty(2)
                ' KgNet is taken from the row, not the controls. Gross minus Pack1 minus
                ' Pack2 equals the form's gross minus KgPack, because KgPack = Pack1 + Pack2.
                .Item("KgNet") = .Item("KgGross") - .Item("KgPack1") - .Item("KgPack2")
            End With

            ' Lưu
            If .Save() Then
                Return True
            Else
                Return False
            End If

        End With
    End Function

    ' Lưu và thêm mới
    Private Sub SaveAndNew()
        If ScanSave() Then
            ItemClear()
            ScanList()
            ' ItemClear has zeroed the quantities, so this disables Add and Save until the next
            ' scan.
            SaveEnable()
            txtIdentityID.Focus() ' Đặt focus vào vị trí đầu tiên
        End If
    End Sub
#End Region

#Region " Other Function "
    ' Kiểm tra để cho phép ghi
    Private Sub SaveEnable()
        ' Both Add and Save need all three quantities above zero. A KG unit receives the net
        ' weight, so a zero or negative net blocks saving.
        Me.JS_ActionBar1.AddEnable = (nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 AndAlso nudQtyUM3.Value > 0)
        Me.JS_ActionBar1.SaveEnable = JS_ActionBar1.AddEnable
        Me.JS_ActionBar1.CloseEnable = True
    End Sub

    ' OpenPort
    Private Function SetConnected() As Boolean
        ' Khai báo cổng kết nối
        Dim XReturn As Boolean = False
        ' With no port name configured, no connection is attempted and IsConnected stays False.
        If Not Setup.PortName.Equals("") Then

            ' Khai báo cổng kết nối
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

            ' Mở cổng COM
            Try
                If Not SerialPort1.IsOpen Then
                    SerialPort1.Open()
                    ' Timer1_Tick has no Handles clause, so the scale is polled only after a
                    ' successful open.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    XReturn = True
                End If

            Catch ex As Exception
                ' On failure the message is shown and XReturn stays False.
                JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, Libs.JS_MsgImage.Critical, Libs.JS_MsgButton.Ok)
            End Try
        End If

        ' Gán trạng thái đã kết nối
        IsConnected = XReturn
        ' With pausing allowed, a failed connect leaves the form paused so the gross weight can be
        ' typed. Otherwise the timer runs whether or not the port opened.
        If Setup.IsPause1 Then
            Pausing(Not XReturn)
        Else
            Pausing(False)
        End If

        Return XReturn
    End Function

    Private Sub DisConnected()
        ' The timer is stopped first so that no tick reads the port while it is closing.
        Timer1.Enabled = False
        With SerialPort1
            If .IsOpen Then
                ' Buffered scale data is dropped before the port is closed.
                .DiscardInBuffer()
                .DiscardOutBuffer()
                .Close()
            End If
        End With
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' True stops polling and enables Run. The gross weight becomes editable only when pausing is
    ''' allowed. Without pausing it is always read-only.
    ''' </summary>
    Private Sub Pausing(arg As Boolean)
        ' Điều chỉnh lại trạng thái của Timer
        Timer1.Interval = 1000
        Timer1.Enabled = Not arg
        List.IsPaused = arg
        btnRun.Enabled = arg
        ' Stop is usable only while polling is running and pausing is allowed.
        btnStop.Enabled = (Not arg) And Setup.IsPause1

        If Setup.IsPause1 Then
            nudKgGross.ReadOnly = Not arg
        Else
            nudKgGross.ReadOnly = True
        End If
    End Sub

    ' Cổng kết nối nhận dữ liệu
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' ReadExisting returns everything buffered since the last tick, so one read can
                ' hold several readings joined by the separator.
                Dim XIn = .ReadExisting.ToLower ' Lấy kết quả

                If IsNothing(XIn) Then Exit Sub
                If XIn.Equals("") Then Exit Sub
                Dim XIns() As String = XIn.Split(Setup.SplitID)

                Dim XValue As String = "0"
                Select Case XIns.Count
                    Case 1
                        XValue = XIns(0)
                    Case Is > 1
                        ' Count / 2 is a Double, and VB rounds it to even when it is used as the
                        ' index. Three pieces give 1.5, which becomes 2. Four pieces give 2. Five
                        ' pieces give 2.5, which becomes 2. Two pieces give 1.
                        XValue = XIns(XIns.Count / 2)
                End Select

                ' The chosen piece is reversed before parsing when the scale sends its digits
                ' right to left.
                If Setup.IsRightToLeft Then XValue = Setup.Reverse(XValue)

                Dim XNumber As Double
                If Double.TryParse(XValue, XNumber) Then
                    ' A reading that fails to parse shows as 0, and BefSave then rejects a gross
                    ' weight of 0.
                    nudKgGross.Value = XNumber
                Else
                    nudKgGross.Value = 0
                End If

            Else
                nudKgGross.Value = 0

            End If
        End With
    End Sub

    Private Sub NetWeight()
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        ' The net weight can be negative here. Only BefSave rejects that case.
        Dim XKgNet As Decimal = nudKgGross.Value - nudKgPack.Value
        If lblUMID1.Text.ToUpper.Equals("KG") Then
            nudQtyUM1.Value = XKgNet
            nudQtyUM1.Enabled = False
        Else
            nudQtyUM1.Enabled = True
        End If

        If lblUMID2.Text.ToUpper.Equals("KG") Then
            nudQtyUM2.Value = XKgNet
            nudQtyUM2.Enabled = False
        Else
            nudQtyUM2.Enabled = True
        End If

        If lblUMID3.Text.ToUpper.Equals("KG") Then
            nudQtyUM3.Value = XKgNet
            nudQtyUM3.Enabled = False
        Else
            nudQtyUM3.Enabled = True
        End If

        ' Kiểm tra trạng thái cho phép ghi
        SaveEnable()
    End Sub

    Private Sub ItemCalc()
        ' Quay lại trạng thái tính cho tất cả Đvt KG
        NetWeight()
    End Sub
#End Region

#Region " Form Event "
    ' Hiển thị Form
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Khởi tạo kết nối Port
        SetConnected()
        ' Shown runs after Load, so port errors appear over a visible form.
        txtIdentityID.Focus()
    End Sub

    ' Loading
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This must be set before IniGrid, which builds the layout ID from it: "SSR" & "S" gives
        ' "SSRS".
        MenuAllow.MenuID = "SSR"
        Setup.UserID = Libs.JS_Common.JS_LoginID
        Setup.DataGet()

        IniGrid()
        IniForm()
        ItemClear()
        SaveEnable()
        btnStop.Enabled = Setup.IsPause1

    End Sub

    ' Đóng Form
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' The port is closed whenever the form closes, including after Save sets DialogResult.
        DisConnected()
    End Sub

    ' Sự kiện KeyDown
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2 'Lấy dữ liệu từ Cân vào
                Pausing(False)

            Case Keys.F3

            Case Keys.F5

            Case Keys.F6
                txtIdentityID.Focus()

        End Select
    End Sub

    ' Timer Lấy dữ liệu từ Cân
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ComReceived()
        Application.DoEvents()
    End Sub
#End Region

#Region " Lookup Event "
    Private Sub txtIdentityID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdentityID.KeyDown
        ' Chỉ xử lý khi nhấn Enter và không trống
        If e.KeyData <> Keys.Enter Then Exit Sub
        ' An empty identity code is ignored.
        If txtIdentityID.Text.Equals("") Then Exit Sub

        ' Quét mã định danh
        ItemScan()
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If Not Setup.IsPause1 Then Exit Sub
        Pausing(True)
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ItemCalc()
    End Sub

    Private Sub txtItemID_EditValueChanged(sender As Object, e As EventArgs) Handles txtItemID.EditValueChanged
        NetWeight()
    End Sub

    Private Sub nudKgGross_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        ' The scale sets the gross weight every second. Net weight is recomputed only once an item
        ' has been scanned.
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
    End Sub

    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack1.EditValueChanged, nudKgPack2.EditValueChanged
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        NetWeight()
    End Sub

    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM3.ValueChanged
        ' Kiểm tra trạng thái cho phép ghi
        SaveEnable()

        ' Tính toán lại các trường còn lại
        Select Case sender.Name

            Case nudQtyUM1.Name
                ' String.Equals is ordinal and is not affected by Option Compare Text, so the KG
                ' test needs ToUpper. The unit-to-unit comparisons below are case-sensitive.
                If lblUMID1.Text.ToUpper.Equals("KG") Then Exit Sub
                ' When two units share a name, they must hold the same quantity, so the edited
                ' value is copied across. KG units are skipped because NetWeight sets them from
                ' the net weight.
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

    ' Lọc dữ liệu
    Private Sub slkLocalID_BeforePopup(sender As Object, e As EventArgs) Handles slkLocalID.BeforePopup
        ' The filter is reapplied on each popup, so only locations of this form's StoreID are
        ' listed.
        slkLocalID.Filter = CriteriaOperator.Parse("StoreID = ?", StoreID)
    End Sub
#End Region

#Region " Action Bar "
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        SaveAndNew()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If ScanSave() Then DialogResult = DialogResult.OK
    End Sub
#End Region

#Region " Button Ribbon "
    Private Sub btnSetup_Click(sender As Object, e As EventArgs) Handles btnSetup.Click
        ' Kiểm tra quyền
        Dim XRole As New JS_MenuAllow
        With XRole
            ' Access to the setup form is checked against the ADS menu for the logged-in user and
            ' branch.
            .MenuID = "ADS"
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = Libs.JS_Common.JS_BranchID
            .AllowGet()

            ' Nếu không có quyền sử dụng
            If Not .IsRun Then
                Libs.JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Critical, Libs.JS_MsgButton.Ok)
                Exit Sub
            End If
        End With

        ' Hiển thị Form
        With New SS_frmSetup1
            .MenuAllow = XRole
            ' ShowDialog blocks until setup closes. The settings are reread afterwards.
            .ShowDialog()
        End With

        ' Reload lại thông tin
        Setup.DataGet()
    End Sub
#End Region

End Class
