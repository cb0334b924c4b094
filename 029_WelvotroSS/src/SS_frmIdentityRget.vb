' Runs a form for scanning weighed goods against an identity code: it loads the matching rows,
' lets the user pick one, reads gross weight from a serial-port scale, derives net weight and the
' quantities in three units, then validates and saves each scan. Me_Load reads Setup and builds
' the grids, and Me_Shown opens the port. Once the port is open, Timer1 calls ComReceived every
' second to refresh nudKgGross. Pressing Enter in the identity box runs ItemLoad, then ItemSelect
' and NetWeight. Saving runs ScanSave, which calls BefSave and then List.Save. Nearly every method
' shares SelectedRow, List and Setup, and Pausing decides whether the scale is polled or the
' weight is typed in.
Option Compare Text

Imports System.ComponentModel
Imports System.IO.Ports
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs


Public Class SS_frmIdentityRget
#Region "Các thuộc tính của Form"
    ''' <summary>
    ''' The caller sets these before showing the form; ItemLoad passes them to List as the query
    ''' keys, and the grid is filtered by BranchID.
    ''' </summary>
    Public Property TransIV As String
    Public Property BranchID As String
    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property StageID As String
    Public Property SessionID As String
    ''' <summary>
    ''' IniGrid resets this to 0, and each successful List.Save adds one.
    ''' </summary>
    Public Property ScanCount As Integer
    ''' <summary>
    ''' Holds the loaded rows (ListData/ListBind), the scan rows (ScanData) and the values sent by
    ''' Save; the same instance is reused for every load.
    ''' </summary>
    Private Property List As New SS_clsIdentityList
    ''' <summary>
    ''' Supplies the serial settings and flags such as IsPause1, SplitID and IsRightToLeft; Me_Load
    ''' loads it, and it is reloaded after the setup dialog closes.
    ''' </summary>
    Private Property Setup As New SS_clsSetup
    ''' <summary>
    ''' The row whose values fill the editors; Nothing means no row is shown. ScanSave reads its
    ''' keys, and the save buttons are enabled only once txtRdRowID has been filled from it.
    ''' </summary>
    Private Property SelectedRow As DataRow
    ''' <summary>
    ''' Holds the result of the last SetConnected call.
    ''' </summary>
    Private Property IsConnected As Boolean
#End Region


#Region "Các FUNCTION"
    ''' <summary>
    ''' Both grid layouts are keyed by MenuAllow.MenuID plus "I" or "S", so MenuID must already be
    ''' set, as Me_Load does before calling this.
    ''' </summary>
    Private Sub IniGrid()
        ''Grid chứng từ
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim LayoutView As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "I", .GridView = dgvItem}
        LayoutView.Layout()
        With dgvItem
            .ShowFindPanel()
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        End With

        ''Grid quét
        Dim LayoutViewSub As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "S", .GridView = dgvScan}
        LayoutViewSub.Layout()
        With dgvScan
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        'CmbStoreID
        Dim StoreList As New CL.CL_cmbStoreList
        ' Field(Of Byte) requires the iStore column to be typed Byte, otherwise the cast throws;
        ' rows with iStore 2, 3, 4 or 9 are left out of the combo.
        Dim StoreRows As EnumerableRowCollection(Of DataRow) = From row As DataRow In JS_dtStore Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) Select row
        With StoreList
            .IsAllow = True
            .Combo = cmbStoreID
            .DataSet(JS_Data.JS_Linq2Table(StoreRows, JS_dtStore))
        End With

        'SLookUp VT Tồn kho
        Dim LocalList As New CL.CL_slkLocalList
        With LocalList
            .Search = slkLocalID
            ' The lookup gets its own copy of JS_dtLocal rather than the shared table.
            .DataSet(JS_dtLocal.Copy)
        End With

        ScanCount = 0
    End Sub

    Private Sub ItemLoad()
        ' After SaveAndNew clears the identity box, the box is empty while the grid still has
        ' rows, so this branch empties List.ListData instead of querying again.
        If txtIdentityID.Text.Equals("") AndAlso dgvItem.RowCount > 0 Then
            List.ListData.Rows.Clear()
        Else
            With List
                .IdentityID = txtIdentityID.Text
                .BranchID = BranchID
                .ObjectID1 = ObjectID1
                .ObjectID2 = ObjectID2
                .StageID = StageID
                .TransIV = TransIV
                .Rget()
            End With
            dgcItem.DataSource = List.ListBind
            ' The branch filter is applied on the view, so ListBind may still count rows from
            ' other branches.
            dgvItem.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[BranchID] = ?", BranchID)
        End If
        ' A single bound row is picked automatically; otherwise the user must click a row.
        If List.ListBind.Count = 1 Then
            SelectedRow = dgvItem.GetDataRow(0)
        Else
            SelectedRow = Nothing
        End If

        Call ItemSelect()
        Call NetWeight()
    End Sub

    ''' <summary>
    ''' iStep 1 clears only the row-specific editors; any other value also clears the find filter
    ''' and the header fields, including the identity box.
    ''' </summary>
    Private Sub ItemClear(iStep As Byte)
        SelectedRow = Nothing

        cmbStoreID.Text = ""
        slkLocalID.Text = ""
        txtRdRowID.Text = ""
        txtItemID.Text = ""
        txtItemName1.Text = ""
        txtAbcID.Text = ""
        lblUMID1.Text = ""
        lblUMID2.Text = ""
        lblUMID3.Text = ""
        chkIsAbc.Checked = False
        nudKgGross.Value = 0
        nudKgPack.Value = 0
        nudKgPack1.Value = 0
        nudKgPack2.Value = 0
        nudQtyUM1.Value = 0
        nudQtyUM2.Value = 0
        nudQtyUM3.Value = 0

        If iStep = 1 Then Exit Sub

        dgvItem.ClearFindFilter()

        txtIdentityID.Text = ""
        txtEntryID.Text = ""
        cldEntryDate.Text = ""
        txtObjectName1.Text = ""
        txtMemo1.Text = ""
    End Sub

    ''' <summary>
    ''' Polling resumes first. For a row, a gross weight of 0 in the editor before the row is copied
    ''' pauses polling so the weight can be typed, because the check runs before nudKgGross is
    ''' overwritten below.
    ''' </summary>
    Private Sub ItemSelect()
        Call Pausing(False)
        If SelectedRow Is Nothing Then
            ItemClear(0)
        Else
            If nudKgGross.Value = 0 Then Call Pausing(True)
            With SelectedRow
                txtEntryID.Text = .Item("EntryID")
                cldEntryDate.Text = .Item("EntryDate")
                txtObjectName1.Text = .Item("ObjectName1")
                txtMemo1.Text = .Item("Memo1")
                txtRdRowID.Text = .Item("RdRowID")

                cmbStoreID.Text = .Item("StoreID")
                slkLocalID.Text = .Item("LocalID")

                txtItemID.Text = .Item("ItemID")
                txtAbcID.Text = .Item("AbcID")
                txtItemName1.Text = .Item("ItemName1")
                chkIsAbc.Checked = .Item("IsAbc")

                lblUMID1.Text = .Item("UMID1")
                lblUMID2.Text = .Item("UMID2")
                lblUMID3.Text = .Item("UMID3")

                nudKgGross.Value = .Item("KgGross")
                nudKgPack1.Value = .Item("KgPack1")
                nudKgPack2.Value = .Item("KgPack2")
                ' KgNet is kept on List rather than in an editor; ScanSave recomputes it from the
                ' weights anyway.
                List.KgNet = .Item("KgNet")
                nudQtyUM1.Value = .Item("QtyUM1")
                nudQtyUM2.Value = .Item("QtyUM2")
                nudQtyUM3.Value = .Item("QtyUM3")


            End With
        End If
        ' Units labelled KG (in any case) are locked because NetWeight fills them from the net
        ' weight.
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals("KG")
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals("KG")
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals("KG")

        Call SaveEnable()

    End Sub

    ''' <summary>
    ''' List.Scan refreshes ScanData, which is then rebound to the scan grid.
    ''' </summary>
    Private Sub ScanList()
        With List
            .Scan()
        End With
        dgcScan.DataSource = List.ScanData
    End Sub

    ''' <summary>
    ''' Clears earlier error marks and recomputes quantities first. The checks do not stop at the
    ''' first failure, so every bad field is marked in a single pass.
    ''' </summary>
    Private Function BefSave() As Boolean
        Call JS_Common.JS_ErrorPro.Clear()
        Dim ReturnBool As Boolean = True

        Call NetWeight()

        Dim iLoop As Boolean = False

        ' Or does not short-circuit, so both validators run and both controls can be marked.
        iLoop = JS_ErrorValidate(cmbStoreID, "") Or JS_ErrorValidate(txtItemID, "")

        If iLoop Then ReturnBool = False


        ' A location is required only when the chosen store's IsLocal column is true; 0 is the
        ' default when no store row is selected.
        If cmbStoreID.GetColumnValue("IsLocal", 0) Then
            If JS_ErrorValidate(slkLocalID, "") Then ReturnBool = False
        End If

        iLoop = JS_ErrorValidate(nudQtyUM1, "") Or JS_ErrorValidate(nudQtyUM2, "") Or JS_ErrorValidate(nudQtyUM3, "")
        If iLoop Then ReturnBool = False

        ' The store must belong to the form's BranchID; "" is the default when no store row is
        ' selected.
        If Not cmbStoreID.GetColumnValue("BranchID", "").Equals(BranchID) Then
            JS_ErrorPro.SetError(cmbStoreID, "Mã đơn vị và Mã kho không tương ứng.")
            ReturnBool = False
        End If


        ' Gross must be strictly greater than the pack total. For example, gross 10 with packs 0.5
        ' + 0.3 = 0.8 passes, while gross 0.8 fails.
        If Not nudKgGross.Value > nudKgPack.Value Then
            JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.")
            ReturnBool = False
        End If


        If Not nudKgGross.Value > 0 Then
            JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.")
            ReturnBool = False
        End If

        ' When QtyUM1MX is above 0, the quantity already saved (QtyUM1SS) plus this scan must not
        ' exceed it; MX 100, SS 95 and a scan of 6 give 101, which fails. An MX of 0 means no
        ' limit. The error is set on the row's QtyUM1RM column.
        With SelectedRow
            If .Item("QtyUM1MX") > 0 AndAlso .Item("QtyUM1SS") + nudQtyUM1.Value > .Item("QtyUM1MX") Then
                .SetColumnError("QtyUM1RM", "Chứng từ này đã nhập kho đủ số lượng yêu cầu.")
                ReturnBool = False
            End If

        End With

        If Not ReturnBool Then Call SaveEnable()

        Return ReturnBool

    End Function

    ''' <summary>
    ''' Copies the row keys, session, store/location, weights and quantities into List, then saves;
    ''' ScanCount counts only successful saves.
    ''' </summary>
    Private Function ScanSave() As Boolean
        If Not BefSave() Then Return False
        With List

            .TransID = SelectedRow.Item("TransID")
            .RdRowID = SelectedRow.Item("RdRowID")
            .ViewI3ID = SelectedRow.Item("ViewI3ID")

            .SessionID = SessionID

            .StoreID = cmbStoreID.Text
            .LocalID = slkLocalID.Text


            .AbcID = txtAbcID.Text

            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            .KgGross = nudKgGross.Value
            ' Net is gross minus both packs, the same value NetWeight puts in KG units; for
            ' example, 10 - 0.5 - 0.3 = 9.2.
            .KgNet = .KgGross - .KgPack1 - .KgPack2

            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value


        End With
        If List.Save() Then
            ScanCount += 1
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' After a save, everything including the identity is cleared, so ItemLoad takes its clearing
    ''' branch. The scan grid is then refreshed and focus returns to the identity box for the next
    ''' code.
    ''' </summary>
    Private Sub SaveAndNew()
        If ScanSave() Then
            Call ItemClear(0)
            Call ItemLoad()
            Call ScanList()
            Call SaveEnable()
            txtIdentityID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Add and Save need all three quantities above 0 and a row id; Close is always enabled.
    ''' </summary>
    Private Sub SaveEnable()
        With JS_ActionBar1
            .AddEnable = nudQtyUM1.Value > 0 AndAlso nudQtyUM2.Value > 0 AndAlso nudQtyUM3.Value > 0 AndAlso Not txtRdRowID.Text.Equals("")
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With
    End Sub

    ''' <summary>
    ''' Opens the port only when PortName is set and the port is not already open. The result is
    ''' True only if this call opened it; an already-open port returns False.
    ''' </summary>
    Private Function SetConnected() As Boolean
        SetConnected = False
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
                    ' The tick handler is attached here rather than with Handles, so timer ticks
                    ' read the scale only after the port has opened.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    SetConnected = True
                End If
            Catch ex As Exception
                ' An open failure is shown as a message, and the result stays False.
                JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Error, JS_MsgButton.OK)
            End Try


        End If
        IsConnected = SetConnected
        ' With IsPause1, failing to connect leaves polling paused for manual entry; without it,
        ' polling always runs.
        If Setup.IsPause1 Then
            Call Pausing(Not SetConnected)
        Else
            Call Pausing(False)
        End If

    End Function

    ''' <summary>
    ''' The timer is stopped first so that no tick reads the port while it is closing; both buffers
    ''' are discarded before Close.
    ''' </summary>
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

    ''' <summary>
    ''' True stops polling, marks List as paused and enables Run. False starts polling every 1000
    ''' ms. Stop and BA are enabled only while running with IsPause1.
    ''' </summary>
    Private Sub Pausing(ByVal arg As Boolean)
        Timer1.Interval = 1000
        Timer1.Enabled = Not arg
        List.IsPaused = arg
        btnRun.Enabled = arg
        btnStop.Enabled = Not arg And Setup.IsPause1
        btnBA.Enabled = Not arg And Setup.IsPause1

        ' Gross weight can be typed only while paused and IsPause1 is on; otherwise it is always
        ' read-only.
        If Setup.IsPause1 Then
            nudKgGross.ReadOnly = Not arg
        Else
            nudKgGross.ReadOnly = True
        End If


    End Sub

    Private Sub ComReceived()
        ' IsLoading is raised around ItemLoad by the identity box, so readings are skipped during
        ' a load.
        If IsLoading Then Exit Sub
        With SerialPort1
            If .IsOpen Then

                ' ReadExisting takes everything buffered since the last tick.
                Dim str As String = .ReadExisting.ToLower

                If str Is Nothing Then Exit Sub
                If str.Equals("") Then Exit Sub

                lblScale.Text = String.Format("Tín hiệu cân nhận được: {0}", str)
                Application.DoEvents()
                Dim i() As String = str.Split(Setup.SplitID)
                Dim d As String = "0"
                Dim s As Double
                Select Case i.Count

                    Case 1
                        d = i(0)
                    Case Is > 1
                        ' i.Count / 2 is a Double that is rounded to an index (half to even): 2
                        ' pieces give 1, 3 give 1.5 → 2, and 5 give 2.5 → 2.
                        d = i(i.Count / 2)
                End Select

                If Setup.IsRightToLeft Then d = Setup.Reverse(d)

                ' A text that does not parse as a number sets gross to 0, as does a closed port
                ' below.
                If Double.TryParse(d, s) Then
                    nudKgGross.Value = s
                Else
                    nudKgGross.Value = 0
                End If


            Else
                nudKgGross.Value = 0
            End If

        End With
    End Sub

    ''' <summary>
    ''' Example: gross 25 with packs 1 and 0.5 gives a pack total of 1.5 and net 23.5, which goes
    ''' into every unit labelled KG; other units stay editable.
    ''' </summary>
    Private Sub NetWeight()
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        Dim tmpValue As Decimal = nudKgGross.Value - nudKgPack.Value

        If lblUMID1.Text.ToUpper.Equals("KG") Then
            nudQtyUM1.Value = tmpValue
            nudQtyUM1.Enabled = False
        Else
            nudQtyUM1.Enabled = True
        End If

        If lblUMID2.Text.ToUpper.Equals("KG") Then
            nudQtyUM2.Value = tmpValue
            nudQtyUM2.Enabled = False
        Else
            nudQtyUM2.Enabled = True
        End If

        If lblUMID3.Text.ToUpper.Equals("KG") Then
            nudQtyUM3.Value = tmpValue
            nudQtyUM3.Enabled = False
        Else
            nudQtyUM3.Enabled = True
        End If

        Call SaveEnable()
    End Sub

    ''' <summary>
    ''' Only the first KG unit, checked in order 1, 2, 3, drives the others. Unit 2 = unit 1 ×
    ''' Factor1 and unit 3 = unit 1 × Factor3, rounded to that unit's decimals. With unit 1 at 23.5,
    ''' Factor1 2 and iDecUM2 0, unit 2 becomes 47.
    ''' </summary>
    Private Sub ItemCalc()
        If SelectedRow Is Nothing Then Exit Sub
        Call NetWeight()

        With SelectedRow
            If lblUMID1.Text.ToUpper.Equals("KG") Then
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
            ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                ' With unit 2 as KG, unit 1 is derived by dividing by Factor1 and becomes 0 when
                ' Factor1 is 0; unit 3 is then computed from the new unit 1.
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then If .Item("Factor1") <> 0 Then nudQtyUM1.Value = Decimal.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1")) Else nudQtyUM1.Value = 0
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
            ElseIf lblUMID3.Text.ToUpper.Equals("KG") Then
                ' With unit 3 as KG, unit 1 comes from dividing by Factor3, with 0 when that
                ' factor is 0, and unit 2 follows from unit 1.
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then If .Item("Factor3") <> 0 Then nudQtyUM1.Value = Decimal.Round(nudQtyUM3.Value / .Item("Factor3"), .Item("iDecUM1")) Else nudQtyUM1.Value = 0
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
            End If
        End With
    End Sub
#End Region


#Region "Các FORM EVENT"

    ''' <summary>
    ''' The port is opened once the form is shown; the identity box then gets focus for the first
    ''' code.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call SetConnected()
        txtIdentityID.Focus()
    End Sub

    ''' <summary>
    ''' MenuID must be set before IniGrid because the grid layout IDs are built from it.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        MenuAllow.MenuID = "SSR"

        With Setup
            .UserID = JS_Common.JS_LoginID
            .DataGet()
        End With

        Call IniGrid()
        Call SaveEnable()

        ' A width of 0 hides the row id box, while SaveEnable still reads its text.
        txtRdRowID.Width = 0

    End Sub

    ''' <summary>
    ''' Releases the serial port when the form closes.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Call DisConnected()
    End Sub

    ''' <summary>
    ''' F2 resumes polling and F6 returns to the identity box; F3 and F5 do nothing.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                Call Pausing(False)
            Case Keys.F3
            Case Keys.F5
            Case Keys.F6
                txtIdentityID.Focus()
        End Select
    End Sub

#End Region


#Region "Các Control EVENT"
    ''' <summary>
    ''' Fires every second while polling, to read the latest scale text.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        Call ComReceived()
        Application.DoEvents()
    End Sub

    Private Sub txtIdentityID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdentityID.KeyDown
        If e.KeyData <> Keys.Enter Then Exit Sub

        ' Enter in an empty box does nothing.
        If txtIdentityID.Text.Equals("") Then

        Else
            IsLoading = True
            Call ItemLoad()
            IsLoading = False
        End If
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Call Pausing(False)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Call Pausing(True)
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Call ItemCalc()
    End Sub

    Private Sub txtItemID_EditValueChanged(sender As Object, e As EventArgs) Handles txtItemID.EditValueChanged
        Call NetWeight()
    End Sub

    ''' <summary>
    ''' Gross weight changes are ignored until an item is shown.
    ''' </summary>
    Private Sub nudKgGross_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        If txtItemID.Text.Equals("") Then Exit Sub
        Call NetWeight()
    End Sub

    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack1.EditValueChanged, nudKgPack2.EditValueChanged
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value()
        Call NetWeight()
    End Sub

    ''' <summary>
    ''' Under Option Compare Text the Case match on names ignores case. When a non-KG unit changes,
    ''' its value is copied to the other units with exactly the same label (Equals is
    ''' case-sensitive), so if units 1 and 3 are both "PCS", typing 4 in unit 1 sets unit 3 to 4.
    ''' </summary>
    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM3.ValueChanged
        Call SaveEnable()
        Select Case sender.Name
            Case nudQtyUM1.Name
                If lblUMID1.Text.ToUpper.Equals("KG") Then
                Else
                    If lblUMID2.Text.Equals(lblUMID1.Text) Then nudQtyUM2.Value = nudQtyUM1.Value
                    If lblUMID3.Text.Equals(lblUMID1.Text) Then nudQtyUM3.Value = nudQtyUM1.Value
                End If
            Case nudQtyUM2.Name
                If lblUMID2.Text.ToUpper.Equals("KG") Then
                Else
                    If lblUMID1.Text.Equals(lblUMID2.Text) Then nudQtyUM1.Value = nudQtyUM2.Value
                    If lblUMID3.Text.Equals(lblUMID2.Text) Then nudQtyUM3.Value = nudQtyUM2.Value
                End If
            Case nudQtyUM3.Name
                If lblUMID3.Text.ToUpper.Equals("KG") Then
                Else
                    If lblUMID1.Text.Equals(lblUMID3.Text) Then nudQtyUM1.Value = nudQtyUM3.Value
                    If lblUMID2.Text.Equals(lblUMID3.Text) Then nudQtyUM2.Value = nudQtyUM3.Value
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Restricts the location list to the selected store each time before it opens.
    ''' </summary>
    Private Sub slkLocalID_BeforePopup(sender As Object, e As EventArgs) Handles slkLocalID.BeforePopup
        slkLocalID.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("StoreID = ?", cmbStoreID.Text)
    End Sub

    ''' <summary>
    ''' A click shows the focused row; a double-click also saves at once and prepares the next scan.
    ''' </summary>
    Private Sub dgvItem_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvItem.RowCellClick
        SelectedRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        Call ItemSelect()
        If e.Clicks > 1 Then Call SaveAndNew()
    End Sub

    ''' <summary>
    ''' Add saves and keeps the form open; Save below closes the form with OK after a successful
    ''' save.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Call SaveAndNew()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If ScanSave() Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' An item must be shown first; if the dialog returns OK, its store and location are copied
    ''' back.
    ''' </summary>
    Private Sub btnLocal_Click(sender As Object, e As EventArgs) Handles btnLocal.Click

        If JS_ErrorValidate(txtItemID, "") Then
            Exit Sub
        End If

        With New SS_frmIdentityBal_Local
            .IdentityID = txtIdentityID.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                cmbStoreID.Text = .StoreID
                slkLocalID.Text = .LocalID
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Requires run rights on menu "ADS" for the current user and branch. Only Setup is reloaded
    ''' afterwards; SetConnected is not called, so an open port keeps the settings it was opened
    ''' with.
    ''' </summary>
    Private Sub btnSetup_Click(sender As Object, e As EventArgs) Handles btnSetup.Click
        Dim SetupAllow As New JS_MenuAllow
        With SetupAllow
            .MenuID = "ADS"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            If Not .IsRun Then
                JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Error, JS_MsgButton.OK)
            Else
                With New SS_frmSetup1
                    .MenuAllow = SetupAllow
                    .ShowDialog()
                End With
                Setup.DataGet()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Polling is paused so later ticks do not overwrite the loaded weight. Only the first returned
    ''' row is used; with no rows nothing changes except the pause.
    ''' </summary>
    Private Sub btnBA_Click(sender As Object, e As EventArgs) Handles btnBA.Click
        Pausing(True)
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", txtItemID.Text)
            .SqlParaAdd("@IdentityID", txtIdentityID.Text)

            Dim tmpDataTable As DataTable = .ReturnDataTable

            If tmpDataTable.Rows.Count > 0 Then
                cmbStoreID.Text = tmpDataTable.Rows(0).Item("StoreID")
                slkLocalID.Text = tmpDataTable.Rows(0).Item("LocalID")

                ' Gross weight takes the quantity of the unit labelled KG; if none is KG, gross is
                ' left as it is.
                If lblUMID1.Text.ToUpper.Equals("KG") Then
                    nudKgGross.Value = tmpDataTable.Rows(0).Item("QtyUM1")
                ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                    nudKgGross.Value = tmpDataTable.Rows(0).Item("QtyUM2")
                ElseIf lblUMID3.Text.ToUpper.Equals("KG") Then
                    nudKgGross.Value = tmpDataTable.Rows(0).Item("QtyUM3")
                End If
                nudQtyUM1.Value = tmpDataTable.Rows(0).Item("QtyUM1")
                nudQtyUM2.Value = tmpDataTable.Rows(0).Item("QtyUM2")
                nudQtyUM3.Value = tmpDataTable.Rows(0).Item("QtyUM3")

            End If
        End With
    End Sub
#End Region


End Class
