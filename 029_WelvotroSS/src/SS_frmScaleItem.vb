' Runs a weighing screen that pairs items looked up by entry ID or barcode with readings from a
' serial-port scale, then saves them to the current session. Enter in the lookup boxes runs
' ItemLoad and then ItemSelect, which fill the entry fields from SelectedRow. Timer1 polls the
' port through ComReceived, which sets the gross weight and ScaleUMID. NetWeight and ItemCalc turn
' that weight into the three unit quantities, and BefSave checks everything before ItemSave hands
' it to List. Pausing switches between live scale reading and manual weight entry, and the shared
' state is SelectedRow, ScaleUMID and List.IsPaused.
Option Compare Text

Imports System.ComponentModel
Imports System.IO.Ports
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Public Class SS_frmScaleItem : Inherits Libs.JS_Form
    Public Property TransIV As String
    Public Property BranchID As String
    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property SessionID As String
    Public Property ScanCount As Integer
    ''' <summary>
    ''' Holds the item lookup, the scan list and the save parameters; the form reads its ListBind,
    ''' ListData and ScanData tables.
    ''' </summary>
    Private Property List As New SS_clsScaleItem
    ''' <summary>
    ''' Scale port settings and option flags, loaded in Me_Load and reloaded after the setup dialog
    ''' closes.
    ''' </summary>
    Private Property Setup As New SS_clsSetup
    Private Property SelectedRow As DataRow
    ''' <summary>
    ''' Always "KG" or "GR" once set, so it can be compared with upper-cased unit labels.
    ''' </summary>
    Private Property ScaleUMID As String
#Region "Load"
    ''' <summary>
    ''' Grid IDs are built from MenuAllow.MenuID, so Me_Load sets that ID before calling this.
    ''' </summary>
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        ' List Items
        Dim Grid As New Libs.JS_GridLayout With
            {.GridID = MenuAllow.MenuID & "I", .GridView = dgvItem}
        Grid.Layout()
        With dgvItem
            .ShowFindPanel()
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
        End With
        ' Scanned Items
        Grid = New Libs.JS_GridLayout With
            {.GridID = MenuAllow.MenuID & "S", .GridView = dgvScan}
        Grid.Layout()
        With dgvScan
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
        ' Store
        Dim Stocks = From row As DataRow In Libs.JS_Common.JS_dtStore
                     Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore"))
                     Select row
        Dim cmd As New CL.CL_cmbStoreList With {.IsAllow = True, .Combo = cmbStoreID}
        cmd.DataSet(Libs.JS_Data.JS_Linq2Table(Stocks, Libs.JS_Common.JS_dtStore))
        ' Local
        Dim sll As New CL.CL_slkLocalList With {.Search = slkLocalID}
        ' The combos get copies of the shared tables, so filters set here, such as slkLocalID's
        ' store filter, only touch the copies.
        sll.DataSet(Libs.JS_Common.JS_dtLocal.Copy)
        ' Item Abc
        Dim sla As New CL.CL_slkItemAbc With {.Search = slkAbcID}
        sla.DataSet(Libs.JS_Common.JS_dtAbc.Copy)
    End Sub
    Private Sub ItemLoad()
        ' With both lookup boxes empty and rows already shown, the list is only emptied; with an
        ' empty grid, ItemGet still runs on empty keys.
        If txtEntryID.Text.Equals("") AndAlso
           txtBarcode.Text.Equals("") AndAlso
           dgvItem.RowCount > 0 Then List.ListData.Rows.Clear() : Exit Sub
        With List
            .ObjectID1 = ObjectID1
            .ObjectID2 = ObjectID2
            .TransIV = TransIV
            .EntryID = txtEntryID.Text
            .Barcode = txtBarcode.Text
            .ItemGet()
        End With
        dgcItem.DataSource = List.ListBind
        ' Shows rows whose BranchID is empty or equals this form's BranchID.
        dgvItem.ActiveFilterCriteria =
            New InOperator("BranchID", {"", BranchID})
        ' A lookup with exactly one match selects it at once; otherwise the fields are cleared
        ' until a row is clicked.
        If List.ListBind.Count = 1 Then
            SelectedRow = dgvItem.GetDataRow(0)
        Else
            SelectedRow = Nothing
        End If
        ItemSelect()
    End Sub
    ''' <summary>
    ''' A step of 1 keeps the entry ID, barcode and find filter so the user can keep searching; any
    ''' other value clears those as well.
    ''' </summary>
    Private Sub ItemClear(iStep As Byte)
        SelectedRow = Nothing
        txtRdRowID.Text = ""
        txtItemID.Text = ""
        txtItemName1.Text = ""
        cmbStoreID.Text = ""
        slkLocalID.Text = ""
        slkAbcID.Text = ""
        lblUMID1.Text = ""
        lblUMID2.Text = ""
        lblUMID3.Text = ""
        chkIsAbc.Checked = False
        nudKgGross.Value = 0
        nudKgPack1.Value = 0
        nudKgPack2.Value = 0
        nudKgPack.Value = 0
        nudQtyUM1.Value = 0
        nudQtyUM2.Value = 0
        nudQtyUM3.Value = 0
        If iStep = 1 Then Exit Sub
        txtEntryID.Text = ""
        txtBarcode.Text = ""
        dgvItem.ClearFindFilter()
    End Sub
    Private Sub ItemSelect()
        ' Starts reading the scale, then pauses again for manual entry if a row is chosen while no
        ' gross weight has been read yet.
        Pausing(False)
        If SelectedRow Is Nothing Then
            ItemClear(1)
        Else
            With SelectedRow
                If nudKgGross.Value = 0 Then Pausing(True)
                txtRdRowID.Text = .Item("RdRowID")
                cmbStoreID.Text = .Item("StoreID")
                txtItemID.Text = .Item("ItemID")
                txtItemName1.Text = .Item("ItemName1")
                lblUMID1.Text = .Item("UMID1")
                lblUMID2.Text = .Item("UMID2")
                lblUMID3.Text = .Item("UMID3")
                chkIsAbc.Checked = .Item("IsAbc")
                ' Quantities in the scale's unit are not copied from the row, because NetWeight
                ' fills them from the weight.
                If Not .Item("UMID1").Equals(ScaleUMID) Then nudQtyUM1.Value = .Item("QtyUM1")
                If Not .Item("UMID2").Equals(ScaleUMID) Then nudQtyUM2.Value = .Item("QtyUM2")
                If Not .Item("UMID3").Equals(ScaleUMID) Then nudQtyUM3.Value = .Item("QtyUM3")
            End With
        End If
        slkAbcID.Enabled = chkIsAbc.Checked
        ' Quantity boxes in the scale's unit are locked, since only the weight may set them.
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals(ScaleUMID)
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals(ScaleUMID)
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals(ScaleUMID)
        If Not chkIsAbc.Checked Then slkAbcID.Text = ""
        SaveEnable()
    End Sub
    Private Sub ScanList()
        List.Scan()
        dgcScan.DataSource = List.ScanData
    End Sub
#End Region
#Region "Command"
    ''' <summary>
    ''' Every check runs, even after one fails, so every bad control gets its error mark in a single
    ''' pass. Or, unlike OrElse, also evaluates both sides.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        BefSave = True
        ' Recomputes pack total and unit quantities first, so the checks below see the current
        ' weight.
        NetWeight()
        If Libs.JS_Funs.JS_ErrorValidate(cmbStoreID, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtItemID, "") Then BefSave = False
        ' A local is only required when the chosen store's IsLocal column is true.
        If cmbStoreID.GetColumnValue("IsLocal", 0) Then
            If Libs.JS_Funs.JS_ErrorValidate(slkLocalID, "") Then BefSave = False
        End If : If chkIsAbc.Checked Then
            If Libs.JS_Funs.JS_ErrorValidate(slkAbcID, "") Then BefSave = False
        End If
        If Libs.JS_Funs.JS_ErrorValidate(nudQtyUM1, "") Or
           Libs.JS_Funs.JS_ErrorValidate(nudQtyUM2, "") Or
           Libs.JS_Funs.JS_ErrorValidate(nudQtyUM3, "") Then BefSave = False
        If Not (nudKgGross.Value > 0) Then _
            Libs.JS_Common.JS_ErrorPro.SetError(
            nudKgGross, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
        ' At least one of the three unit labels must equal the scale's unit, or the weight has
        ' nowhere to go.
        If {lblUMID1.Text.ToUpper, lblUMID2.Text.ToUpper, lblUMID3.Text.ToUpper}.Contains(ScaleUMID) Then
            If Setup.IsPack Then
                If Libs.JS_Funs.JS_ErrorValidate(nudKgPack, "") Then BefSave = False
            End If
            ' Gross must exceed the pack weight, so net is positive. Example: gross 10 and pack 10
            ' fail, and gross 10.5 with pack 0.5 passes.
            If Not (nudKgGross.Value > nudKgPack.Value) Then _
                Libs.JS_Common.JS_ErrorPro.SetError(
                nudKgPack, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
        Else : Libs.JS_Common.JS_ErrorPro.SetError(
            nudKgGross, "Trong 3 Đvt 1, 2, 3: Phải có 1 đvt là: " & ScaleUMID)
            BefSave = False
        End If
        If Not cmbStoreID.GetColumnValue(
           "BranchID", "").Equals(BranchID) Then
            Libs.JS_Common.JS_ErrorPro.SetError(cmbStoreID, "Mã đơn vị và Mã kho " &
                                                "không tương ứng.")
            BefSave = False
        End If
        If SelectedRow IsNot Nothing Then
        With SelectedRow
            ' A Factor2M above zero is a percent tolerance on QtyUM2 around QtyUM1 × Factor1.
            ' Example: QtyUM1 2, Factor1 12, Factor2M 5 gives a range of 22.8 to 25.2.
            If .Item("Factor2M") > 0 Then
                Dim UM2_Max As Decimal = (nudQtyUM1.Value * .Item("Factor1")) * (1 + (.Item("Factor2M") / 100))
                Dim UM2_Min As Decimal = (nudQtyUM1.Value * .Item("Factor1")) * (1 - (.Item("Factor2M") / 100))
                If nudQtyUM2.Value < UM2_Min OrElse nudQtyUM2.Value > UM2_Max Then
                    Libs.JS_Common.JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->2 quy đổi không đúng.")
                    Libs.JS_Common.JS_ErrorPro.SetError(nudQtyUM2, "Số lượng 1<->2 quy đổi không đúng.")
                    BefSave = False
                End If
            End If
            ' Same tolerance rule for QtyUM3, using Factor3 and Factor3M.
            If .Item("Factor3M") > 0 Then
                Dim UM3_Max As Decimal = (nudQtyUM1.Value * .Item("Factor3")) * (1 + (.Item("Factor3M") / 100))
                Dim UM3_Min As Decimal = (nudQtyUM1.Value * .Item("Factor3")) * (1 - (.Item("Factor3M") / 100))
                If nudQtyUM3.Value < UM3_Min OrElse nudQtyUM3.Value > UM3_Max Then
                    Libs.JS_Common.JS_ErrorPro.SetError(nudQtyUM1, "Số lượng 1<->3 quy đổi không đúng.")
                    Libs.JS_Common.JS_ErrorPro.SetError(nudQtyUM3, "Số lượng 1<->3 quy đổi không đúng.")
                    BefSave = False
                End If
            End If
        End With
        End If
        ' Refreshes the action bar after a failure so its buttons match the current quantities.
        If Not BefSave Then SaveEnable()
    End Function
    Private Function ItemSave() As Boolean
        If Not BefSave() Then Return False
        With List
            .TransID = SelectedRow.Item("TransID")
            .RdRowID = SelectedRow.Item("RdRowID")
            .ViewI3ID = SelectedRow.Item("ViewI3ID")
            .SessionID = SessionID
            .StoreID = cmbStoreID.Text
            .LocalID = slkLocalID.Text
            .AbcID = slkAbcID.Text
            .KgGross = nudKgGross.Value
            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            ' Net is taken from the two pack boxes rather than from nudKgPack.
            .KgNet = .KgGross - .KgPack1 - .KgPack2
            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value
        End With
        ' ScanCount, readable by the caller, counts only successful saves.
        If List.Save Then ScanCount += 1 : Return True Else Return False
    End Function
    Private Sub SaveAndNew()
        If Not ItemSave() Then Exit Sub
        ' A full clear empties both lookup boxes, so the ItemLoad that follows empties the item
        ' list when rows are shown.
        ItemClear(0)
        ItemLoad()
        ScanList()
        SaveEnable()
        txtEntryID.Focus()
    End Sub
    ''' <summary>
    ''' Add and Save are enabled only while all three quantities are above zero; Close always stays
    ''' enabled.
    ''' </summary>
    Private Sub SaveEnable()
        With JS_ActionBar1
            .AddEnable = nudQtyUM1.Value > 0 AndAlso
                         nudQtyUM2.Value > 0 AndAlso
                         nudQtyUM3.Value > 0
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when this call opened the port; an empty PortName or a port already open
    ''' returns False.
    ''' </summary>
    Private Function SetConnected() As Boolean
        SetConnected = False
        If Setup.PortName.Equals("") Then
        Else
            With SerialPort1
                ' Port settings are applied only while the port is closed, because they are copied
                ' from Setup before Open.
                If Not .IsOpen Then
                    .PortName = Setup.PortName
                    .BaudRate = Setup.Baudrate
                    .Parity = Setup.Pari
                    .DataBits = Setup.Databit
                    .StopBits = Setup.Stopbit
                    .Handshake = Setup.Handshake
                End If
            End With
            Try
                If Not SerialPort1.IsOpen Then
                    SerialPort1.Open()
                    ' Timer1 has no Handles clause, so ticks read the scale only after this line
                    ' has attached the handler.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    SetConnected = True
                End If
            Catch ex As Exception
                Libs.JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, Libs.JS_MsgImage.Stop_24x24, Libs.JS_MsgButton.Yes)
            End Try
        End If
        ' With IsPause1 a failed connection leaves the form paused for manual entry; without it
        ' the timer runs regardless.
        If Setup.IsPause1 Then Pausing(Not SetConnected) Else Pausing(False)
    End Function
    ''' <summary>
    ''' Stops polling before clearing and closing the port, so no tick reads a closed port.
    ''' </summary>
    Private Sub DisConnected()
        Timer1.Enabled = False
        With SerialPort1
            If .IsOpen Then .DiscardInBuffer() : .DiscardOutBuffer() : .Close()
        End With
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' True means paused: the timer stops, Run is enabled, and the gross box is editable only when
    ''' IsPause1 is set. False restarts 1-second polling.
    ''' </summary>
    Private Sub Pausing(arg As Boolean)
        Timer1.Interval = 1000
        Timer1.Enabled = Not arg
        List.IsPaused = arg
        btnRun.Enabled = arg
        btnStop.Enabled = Not (arg) And Setup.IsPause1
        If Setup.IsPause1 Then nudKgGross.ReadOnly = Not arg Else nudKgGross.ReadOnly = True
    End Sub
    Private Sub ComReceived()
        ' Skips reads while an item lookup is running.
        If IsLoading Then Exit Sub
        With SerialPort1
            If Not .IsOpen Then nudKgGross.Value = 0 : Exit Sub
            Dim sBuff As String = .ReadExisting.ToLower
            If sBuff Is Nothing Then Exit Sub
            If sBuff.Equals("") Then Exit Sub
            ' A "g" in the lowered buffer selects GR unless the buffer holds "kg". Otherwise the
            ' unit is KG.
            If sBuff.Contains("g") AndAlso Not sBuff.Contains("kg") Then
                ScaleUMID = "GR"
            Else : ScaleUMID = "KG"
            End If
            Dim arr() As String = sBuff.Split(CChar(Setup.SplitID))
            Dim Kg As String = "0"
            Dim KgValue As Double
            ' Takes the middle field of the split buffer. CInt rounds halves to even, so 3 fields
            ' give index 2, 4 give index 2 and 5 give index 2.
            Select Case arr.Count
                Case 1 : Kg = arr(0)
                Case Is > 1 : Kg = arr(CInt(arr.Count / 2))
            End Select
            Kg = Replace(Kg, Setup.SplitID, "")
            Kg = Replace(Kg, " ", "")
            ' Some scales send digits in reverse order; Setup.Reverse is applied when
            ' IsRightToLeft is set.
            If Setup.IsRightToLeft Then Kg = Setup.Reverse(Kg)
            ' Text that does not parse as a number, with units still attached for example, sets
            ' gross to 0.
            If Double.TryParse(Kg, KgValue) Then nudKgGross.Value = CDec(KgValue) Else nudKgGross.Value = 0
        End With
    End Sub
    Private Sub NetWeight()
        ' Example: packs 0.3 and 0.2 make 0.5, so a gross of 10.5 gives a net of 10.0.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        Dim Net As Decimal = nudKgGross.Value - nudKgPack.Value
        ' The net fills every unit labelled with the scale's unit.
        If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM1.Value = Net
        If lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM2.Value = Net
        If lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then nudQtyUM3.Value = Net
        SaveEnable()
    End Sub
    ''' <summary>
    ''' Fills the quantities not in the scale unit from the weighed one. Factor1 links UM1 to UM2
    ''' and Factor3 links UM1 to UM3, and results round to the row's iDecUM places.
    ''' </summary>
    Private Sub ItemCalc()
        If SelectedRow Is Nothing Then Exit Sub
        NetWeight()
        With SelectedRow
            If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                    ' Example: QtyUM1 10 in KG, Factor1 2.5 and iDecUM2 0 give QtyUM2 25.
                    nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                End If
                If Not lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
                End If
            ElseIf lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                    ' A zero factor gives 0 rather than dividing by zero.
                    If .Item("Factor1") <> 0 Then
                        nudQtyUM1.Value = Decimal.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1"))
                    Else : nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
                End If
            ElseIf lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then
                If Not lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then
                    If .Item("Factor3") <> 0 Then
                        nudQtyUM1.Value = Decimal.Round(nudQtyUM3.Value / .Item("Factor3"), .Item("iDecUM1"))
                    Else : nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then
                    nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                End If
            End If
        End With
    End Sub
#End Region
#Region "Events"
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Connects only after the form is visible, so a port error box shows over it.
        SetConnected()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' KG is assumed until the first scale reading says otherwise.
        ScaleUMID = "KG"
        MenuAllow.MenuID = "SBS"
        With Setup
            .UserID = Libs.JS_Common.JS_LoginID
            .DataGet()
        End With
        IniGrid()
        SaveEnable()
        ' Keeps the row ID box on the form but hides it at zero width.
        txtRdRowID.Width = 0
        btnStop.Enabled = Setup.IsPause1
        ' Called once per opening with this form's SessionID.
        Dim izl As New AP.CZ_clsItemList With {.SessionID = Me.SessionID}
        izl.DataDel()
    End Sub
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        DisConnected()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        With Setup
            Select Case e.KeyData
                Case Keys.F2
                    Pausing(False)
                Case Keys.F3
                    ' Manual pause is allowed only when IsPause1 is set; focus then moves to the
                    ' gross box for typing.
                    If Not .IsPause1 Then Exit Sub
                    Pausing(True)
                    nudKgGross.Focus()
                ' F5 and F11 are caught but do nothing.
                Case Keys.F5
                Case Keys.F6
                    txtEntryID.Focus()
                Case Keys.F7
                    txtBarcode.Focus()
                Case Keys.F11
            End Select
        End With
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ComReceived()
        Application.DoEvents()
    End Sub
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        txtBarcode.KeyDown, txtEntryID.KeyDown
        If e.KeyData <> Keys.Enter Then Exit Sub
        If txtEntryID.Text.Equals("") AndAlso
           txtBarcode.Text.Equals("") Then
            ' With both boxes empty, JS_ErrorValidate decides whether to stop before the lookup.
            If Libs.JS_Funs.JS_ErrorValidate(txtEntryID, "") Or
               Libs.JS_Funs.JS_ErrorValidate(txtBarcode, "") Then Exit Sub
        End If
        ' Blocks ComReceived during the lookup; it is cleared again once ItemLoad returns.
        IsLoading = True
        ItemLoad()
        IsLoading = False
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
    Private Sub nudKgGross_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        ' A weight that arrives before an item is chosen leaves the quantities untouched.
        If txtItemID.Text.Equals("") Then Exit Sub
        NetWeight()
    End Sub
    Private Sub nudKgPack_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack.EditValueChanged
        NetWeight()
    End Sub
    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack1.EditValueChanged,
        nudKgPack2.EditValueChanged
        ' Same sum as NetWeight's first step, kept in step as each pack box changes.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
    End Sub
    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.ValueChanged,
        nudQtyUM3.ValueChanged, nudQtyUM2.ValueChanged
        SaveEnable()
        ' Keeps units with the same label equal. A box in the scale's unit is skipped, because its
        ' value comes from NetWeight.
        Select Case sender.Name
            Case nudQtyUM1.Name : If lblUMID1.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                ' String.Equals is ordinal, so labels must match in case as well as spelling.
                If lblUMID2.Text.Equals(lblUMID1.Text) Then nudQtyUM2.Value = nudQtyUM1.Value
                If lblUMID3.Text.Equals(lblUMID1.Text) Then nudQtyUM3.Value = nudQtyUM1.Value
            Case nudQtyUM2.Name : If lblUMID2.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID2.Text) Then nudQtyUM1.Value = nudQtyUM2.Value
                If lblUMID3.Text.Equals(lblUMID2.Text) Then nudQtyUM3.Value = nudQtyUM2.Value
            Case nudQtyUM3.Name : If lblUMID3.Text.ToUpper.Equals(ScaleUMID) Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID3.Text) Then nudQtyUM1.Value = nudQtyUM3.Value
                If lblUMID2.Text.Equals(lblUMID3.Text) Then nudQtyUM2.Value = nudQtyUM3.Value
        End Select
    End Sub
    Private Sub slkLocalID_BeforePopup(sender As Object, e As EventArgs) Handles slkLocalID.BeforePopup
        ' Limits the local popup to locals of the store currently in the combo.
        slkLocalID.Filter = CriteriaOperator.Parse("StoreID = ?", cmbStoreID.Text)
    End Sub
    Private Sub dgvItem_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvItem.RowCellClick
        SelectedRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ItemSelect()
        ' A double click selects the row and saves it in one step, then readies the next lookup.
        If e.Clicks > 1 Then SaveAndNew()
    End Sub
    Private Sub grbOrder_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        Dim Allow As New Libs.JS_MenuAllow
        With Allow
            .MenuID = "ADS"
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = Libs.JS_Common.JS_BranchID
            .AllowGet()
            ' Opening the setup dialog needs run rights on menu "ADS" for the logged-in user and
            ' branch.
            If Not .IsRun Then Libs.JS_Funs.JS_MsgBox(
                "Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly,
                Libs.JS_MsgImage.Stop_24x24, Libs.JS_MsgButton.Yes) : Exit Sub
        End With
        Dim frm As New SS_frmSetup1 With {.MenuAllow = Allow}
        frm.ShowDialog()
        ' Reloads settings so later connects and reads use what was saved in the dialog.
        Setup.DataGet()
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        SaveAndNew()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' On a successful save the form returns OK, which ends it when it is shown as a modal
        ' dialog.
        If ItemSave() Then DialogResult = DialogResult.OK
    End Sub
#End Region
End Class
