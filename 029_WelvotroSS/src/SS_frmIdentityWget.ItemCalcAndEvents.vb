' Handles the events of a weighing and identity-entry form and converts an item's quantity between
' its three units of measure. Load reads the setup and builds the grids, tags and pack list. Shown
' and Closing bracket the device connection with SetConnected and DisConnected. Edits to the
' gross, pack and quantitative values all feed NetWeight. Pack-grid edits are totalled into two
' pack weights, whose change handler sums them and recalculates the net weight again. Option
' Compare Text makes the string Select Case matches in this file case-insensitive, while the
' Equals calls stay exact.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common

Partial Public Class SS_frmIdentityWget
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Only the first of the three unit labels that reads KG, checked in order 1, 2, 3, drives the
    ''' conversion, and nothing happens when no label is KG. Factor1 links unit 1 to unit 2 and
    ''' Factor3 links unit 1 to unit 3. Example: unit 1 is KG, Factor1 is 0.5 and iDecUM2 is 2, so
    ''' 12.345 gives 6.1725, which rounds to 6.17. Each assignment also raises QtyUM_ValueChanged.
    ''' </summary>
    Private Sub ItemCalc()
        If SelectedRow Is Nothing Then Exit Sub
        ' NetWeight runs first, so that any KG box it sets is current before the conversion reads
        ' it.
        NetWeight()
        With SelectedRow
            If lblUMID1.Text.ToUpper.Equals("KG") Then
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = Decimal.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
            ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    ' A zero factor yields 0 instead of a division by zero.
                    If .Item("Factor1") <> 0 Then
                        nudQtyUM1.Value = Decimal.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1"))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                ' Unit 3 is derived from the unit 1 value that was just recomputed, not from the
                ' KG box.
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

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        SetConnected()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The menu ID is set before anything else runs, and btnDaily later derives its dialog's ID
        ' from it.
        MenuAllow.MenuID = "SSW"
        Setup.UserID = JS_LoginID
        ' Setup must be loaded before IniGrid and the later calls, and before IsPause2 decides
        ' whether the stop button is enabled.
        Setup.DataGet()
        IniGrid()
        IniTags()
        PackLoad()
        SaveEnable()
        btnDaily.Enabled = TransIV.Equals("MF")
        btnStop.Enabled = Setup.IsPause2
        ' A zero width keeps this box on the form while leaving it without visible space.
        txtRdRowID.Width = 0
    End Sub

    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        DisConnected()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                Pausing(False)

            Case Keys.F3
                ' Pausing is refused unless the setup allows it. btnStop applies the same check.
                If Not Setup.IsPause2 Then Exit Sub
                Pausing(True)
                nudKgGross.Focus()

            ' F5 is accepted but has no action.
            Case Keys.F5

            Case Keys.F6
                txtOrderID.Focus()
            Case Keys.F7
                txtEntryID.Focus()
            Case Keys.F11 'print
                RePrint()
        End Select
    End Sub

    Private Sub Tags_Click(sender As Object, e As EventArgs)
        ' Filters the pack grid by the clicked tag's caption text.
        dgvPack.ApplyFindFilter(sender.Text)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' Reads whatever the device has sent on each tick. DoEvents then processes pending window
        ' messages, so the form keeps repainting between ticks.
        ComReceived()
        Application.DoEvents()
    End Sub

    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEntryID.KeyDown, txtOrderID.KeyDown
        If e.KeyData <> Keys.Enter Then Exit Sub
        ' Enter with both the order and entry boxes empty does nothing. At least one of them is
        ' needed to load items.
        If txtOrderID.Text.Equals("") AndAlso txtEntryID.Text.Equals("") Then Exit Sub
        IsLoading = True
        ItemLoad()
        IsLoading = False
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If Not Setup.IsPause2 Then Exit Sub
        Pausing(True)
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ItemCalc()
    End Sub

    Private Sub btnDaily_Click(sender As Object, e As EventArgs) Handles btnDaily.Click
        ' The daily list opens only after BefSave(1) passes.
        If Not BefSave(1) Then Exit Sub
        Dim frm As New SS_frmDailyList
        With frm
            .DepartID = ObjectID1
            .WorkDate = cldWorkDate.DateTime
            .ShiftSub = optShift.EditValue.ToString
            .MenuAllow = MenuAllow.Clone
            ' The dialog's menu ID is this form's ID plus "D". With the ID set in Me_Load, "SSW"
            ' becomes "SSWD".
            .MenuAllow.MenuID = MenuAllow.MenuID & "D"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtEntryID.Text = .MOID
                txtOrderID.Text = .SOID
                slkMachineID.Text = .MachineID

                IsLoading = True
                ItemLoad()
                ' After the chosen order is reloaded, the item grid is rebound and filtered down
                ' to the item picked in the dialog.
                dgcItem.DataSource = List.ListBind
                dgvItem.ActiveFilterCriteria = CriteriaOperator.Parse("[ItemID] = ?", .ItemID)
                IsLoading = False
            End If
        End With
    End Sub

    Private Sub txtItemID_EditValueChanged(sender As Object, e As EventArgs) Handles txtItemID.EditValueChanged
        NetWeight()
    End Sub

    Private Sub nudKgGross_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        NetWeight()
    End Sub

    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack2.EditValueChanged, nudKgPack1.EditValueChanged
        ' The included and excluded pack weights are summed, for example 1.5 + 0.3 = 1.8, before
        ' the net weight is recomputed.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        NetWeight()
    End Sub

    Private Sub nudQuantitative_EditValueChanged(sender As Object, e As EventArgs) Handles nudQuantitative.EditValueChanged
        NetWeight()
    End Sub

    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM3.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM1.ValueChanged
        SaveEnable()
        ' Changing one quantity copies it into any other box whose unit label matches exactly, so
        ' two identical units stay equal. A box in KG copies nothing.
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

    Private Sub slkLocalID_BeforePopup(sender As Object, e As EventArgs) Handles slkLocalID.BeforePopup
        ' The filter is rebuilt each time the list opens, so locations follow the store selected
        ' at that moment.
        slkLocalID.Filter = CriteriaOperator.Parse("StoreID = ?", cmbStoreID.Text)
    End Sub

    Private Sub slkEmp1ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp1ID.BeforePopup
        ' Each employee lookup shows only staff whose DepartID3 equals ObjectID1.
        slkEmp1ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", ObjectID1)
    End Sub

    Private Sub slkEmp2ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp2ID.BeforePopup
        slkEmp2ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", ObjectID1)
    End Sub

    Private Sub slkEmp3ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp3ID.BeforePopup
        slkEmp3ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", ObjectID1)
    End Sub

    Private Sub slkEmp4ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp4ID.BeforePopup
        slkEmp4ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", ObjectID1)
    End Sub

    Private Sub slkMachineID_BeforePopup(sender As Object, e As EventArgs) Handles slkMachineID.BeforePopup
        Dim vDr As DataRow = dgvItem.GetFocusedDataRow
        ' With no focused item row, the previous filter is left as it was.
        If vDr Is Nothing Then Exit Sub
        ' An item with an empty ModelID lists the department's machines. Otherwise only machines
        ' of that model are listed.
        If vDr.Item("ModelID").Equals("") Then
            slkMachineID.Filter = CriteriaOperator.Parse("DepartID = ?", ObjectID1)
        Else
            slkMachineID.Filter = CriteriaOperator.Parse("ModelID = ?", vDr.Item("ModelID"))
        End If
    End Sub

    Private Sub slkMachineID2_BeforePopup(sender As Object, e As EventArgs) Handles slkMachineID2.BeforePopup
        Dim vDr As DataRow = dgvItem.GetFocusedDataRow
        If vDr Is Nothing Then Exit Sub
        If vDr.Item("ModelID").Equals("") Then
            slkMachineID2.Filter = CriteriaOperator.Parse("DepartID = ?", ObjectID1)
        Else
            slkMachineID2.Filter = CriteriaOperator.Parse("ModelID = ?", vDr.Item("ModelID"))
        End If
    End Sub

    Private Sub optShift_EditValueChanged(sender As Object, e As EventArgs) Handles optShift.EditValueChanged
        ' Night-shift output (2D1 or 2D2) entered up to 14:59 belongs to the previous day's shift.
        ' Example: choosing 2D1 at 02:00 sets the work date to yesterday.
        If {"2D1", "2D2"}.Contains(optShift.EditValue) AndAlso Now.Hour <= 14 Then
            cldWorkDate.DateTime = Today.AddDays(-1)
        Else
            cldWorkDate.DateTime = Today
        End If
    End Sub

    Private Sub dgvPack_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvPack.CellValueChanged
        Dim vDr As DataRow = dgvPack.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            ' Editing the pack count recomputes the row's total from its unit weight, for example
            ' 4 × 0.25 = 1.0 kg.
            Case "PackQty"
                vDr.Item("TotalKG") = vDr.Item("PackQty") * vDr.Item("WeightKG")
        End Select

        Dim vKG1 As Decimal = Nothing, vKG2 As Decimal = Nothing
        ' Totals are rebuilt from every row of Pack.PackData. Rows flagged IsExclude go to the
        ' second pack weight and all other rows go to the first.
        For Each drv As DataRow In Pack.PackData.Rows
            If drv.Item("IsExclude") Then vKG2 += drv.Item("TotalKG") Else vKG1 += drv.Item("TotalKG")
        Next
        ' Setting these two boxes raises nudKgPack12_EditValueChanged, which updates the pack
        ' total and the net weight.
        nudKgPack1.Value = vKG1
        nudKgPack2.Value = vKG2
    End Sub

    Private Sub dgvPack_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvPack.ShowingEditor
        Dim vDr As DataRow = dgvPack.GetDataRow(dgvPack.FocusedRowHandle)
        ' A row with a positive unit weight is entered by count, and its TotalKG is derived. A row
        ' with no unit weight is entered directly as TotalKG, and its count is locked.
        Select Case dgvPack.FocusedColumn.Name
            Case "PackQty"
                If vDr.Item("WeightKG") <= 0 Then e.Cancel = True
            Case "TotalKG"
                If vDr.Item("WeightKG") > 0 Then e.Cancel = True
        End Select
    End Sub

    Private Sub dgvPack_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvPack.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are group or special rows, which have no DataRow to read.
        If e.RowHandle < 0 Then Exit Sub
        Dim vDr As DataRow = dgvPack.GetDataRow(e.RowHandle)
        ' Grays out exactly the cells that ShowingEditor refuses to edit.
        Select Case e.Column.Name
            Case "PackQty"
                If vDr.Item("WeightKG") <= 0 Then
                    e.Appearance.BackColor = Color.DarkGray
                    e.Appearance.BackColor2 = Color.DarkGray
                End If
            Case "TotalKG"
                If vDr.Item("WeightKG") > 0 Then
                    e.Appearance.BackColor = Color.DarkGray
                    e.Appearance.BackColor2 = Color.DarkGray
                End If
        End Select
    End Sub

    Private Sub dgvItem_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvItem.RowCellClick
        SelectedRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ItemSelect()
        ' A single click only selects the item. A double click also saves and starts a new entry.
        If e.Clicks <= 1 Then Exit Sub
        SaveAndNew()
    End Sub

    Private Sub grbPack_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbPack.CustomButtonClick
        ' The setup dialog needs the "ADS" right for the current user and branch. Without it, a
        ' notice is shown and the dialog does not open.
        Dim vMenuAllow As New JS_MenuAllow
        With vMenuAllow
            .MenuID = "ADS"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            If Not .IsRun Then
                JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
                Exit Sub
            End If
        End With
        Dim frm As New SS_frmSetup1
        With frm
            .MenuAllow = vMenuAllow
            .ShowDialog()
        End With
        ' Setup is reloaded after the dialog closes, so later reads such as IsPause2 see the
        ' edited values.
        Setup.DataGet()
    End Sub

    Private Sub grbOrder_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        RePrint()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        SaveAndNew()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Printing and closing happen only after a successful save. When the form is shown
        ' modally, setting DialogResult closes it and returns OK.
        If Not IdentitySave() Then Exit Sub
        Print(List.IdentityID)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ToolTipController1_GetActiveObjectInfo(sender As Object, e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        Dim El = TryCast(e.SelectedControl, JS_RadioGroup)
        If El Is Nothing Then Exit Sub
        Dim vRG = CType(e.SelectedControl, JS_RadioGroup)
        If vRG Is Nothing Then Exit Sub
        Dim vCount As Integer = vRG.Properties.Items.Count - 1
        ' Finds the radio item under the mouse and explains its shift code: day (1N) or night
        ' (2D), regular (1) or overtime (2) hours. Passing the item index as the tooltip's object
        ' makes the tip change when the mouse moves to another item.
        For i As Integer = 0 To vCount
            If vRG.GetItemRectangle(i).Contains(e.ControlMousePosition) Then
                Select Case vRG.Properties.Items(i).Value.ToString
                    Case "1N1" : e.Info = New DevExpress.Utils.ToolTipControlInfo(i, "Sản lượng được SX trong giờ Làm ca, của ca Ngày")
                    Case "1N2" : e.Info = New DevExpress.Utils.ToolTipControlInfo(i, "Sản lượng được SX trong giờ Tăng ca, của ca Ngày")
                    Case "2D1" : e.Info = New DevExpress.Utils.ToolTipControlInfo(i, "Sản lượng được SX trong giờ Làm ca, của ca Đêm")
                    Case "2D2" : e.Info = New DevExpress.Utils.ToolTipControlInfo(i, "Sản lượng được SX trong giờ Tăng ca, của ca Đêm")
                End Select
                Exit For
            End If
        Next
    End Sub

End Class
