' Drives an item form's action bar, barcode popup, tool popup and item-property grid.
' StatusChanged sets which controls are usable for the current iStatus, and the tool popup and the
' property editors recheck status and rights each time they are used. Copy and the Ctrl-N shortcut
' switch the form to add status and reload the property rows through PropLoad. btnCreate checks
' those rows with IsCheckProp, then asks List to save, check and return the next item, whose ID
' and name fill the header. Option Compare Text makes every "=" and Select Case string match here
' case-insensitive, so a ProperID kind of "l" counts as "L".
Option Compare Text
Imports Welvotro.Libs

Partial Public Class CL_frmItemList
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Runs on every status change and recomputes enabling from iStatus, CanClose and rights. Any
    ''' iStatus above 1 forces the item tab and unlocks the header and property fields, while the
    ''' list grid's filter only applies at 1 or below.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        If iStatus > 1 Then tabList.SelectedTabPage = pageItem
        dgcList.Enabled = CanClose
        dgbList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' The ID button is open in status 2 without conditions, but in status 1 only with edit
        ' rights.
        btnID.Enabled = (iStatus = 2) Or ((iStatus = 1) AndAlso (MenuAllow.IsEdit))
        btnBarcode.Enabled = ((iStatus = 1) AndAlso (MenuAllow.IsEdit))
        btnBarPrt.Enabled = btnBarcode.Enabled
        btnCreate.Enabled = (iStatus = 2)
        btnPrint.Enabled = (iStatus = 1)
        ' btnUMR reuses btnBarcode's result, so it must come after it; the unit, quantity, color,
        ' size and Abc buttons below copy btnUMR so the whole group switches together.
        btnUMR.Enabled = btnBarcode.Enabled AndAlso ((MenuAllow.iSPC = 10) OrElse (JS_IsAdmin))
        btnUM1.Enabled = btnUMR.Enabled
        btnUM2.Enabled = btnUMR.Enabled
        btnUM3.Enabled = btnUMR.Enabled
        btnQtyUM2.Enabled = btnUMR.Enabled
        btnQtyUM3.Enabled = btnUMR.Enabled
        btnIvm.Enabled = btnUMR.Enabled
        btnColor.Enabled = btnUMR.Enabled
        btnSize.Enabled = btnUMR.Enabled
        btnAbc.Enabled = btnUMR.Enabled

        txtRemark.Enabled = (iStatus > 1)
        txtItemID.Enabled = (iStatus = 2)

        ' The color, size and Abc flags also need their switch turned on in SetupAP.
        chkIsColor.Enabled = (iStatus > 1) AndAlso (SetupAP.IsColor)

        chkIsSize.Enabled = (iStatus > 1) AndAlso (SetupAP.IsSize)

        chkIsAbc.Enabled = (iStatus > 1) AndAlso (SetupAP.IsAbc)

        With dgvProp
            ' The property grid is read-only unless iStatus is above 1. Its filter and sort are
            ' cleared on every status change so no earlier filter or order hides rows.
            .OptionsBehavior.ReadOnly = IIf((iStatus > 1), False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut leads to the same Copy as the menu item tagged "Copy".
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Does nothing when adding is not allowed. It turns off the list filter, sets add status, lets
    ''' List make the copy, puts the cursor on the ID field and then reloads the property rows for
    ''' the copy.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        dgbList.ActiveFilterEnabled = False
        iStatus = EnumStatus.Add
        List.ListCopy()
        Me.txtItemID.Focus()
        PropLoad()
    End Sub
    ''' <summary>
    ''' Only the length is tested here: the text must have exactly 13 characters. BarChk returning
    ''' True stops the save; a successful BarSave copies the code into txtBarcode1 and closes the
    ''' popup.
    ''' </summary>
    Private Sub btnBarSave_Click(sender As Object, e As EventArgs) Handles btnBarSave.Click
        If txtBarcode2.Text.Length <> 13 Then
            JS_MsgBox("Mã vạch phải đúng định dạng EAN13", MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
            Exit Sub
        End If
        If List.BarChk(txtBarcode2.Text) = True Then Exit Sub
        If List.BarSave(txtBarcode2.Text) = True Then
            txtBarcode1.Text = txtBarcode2.Text
            Me.flpBarcode.HidePopup()
        End If
    End Sub
    Private Sub btnBarPrt_Click(sender As Object, e As EventArgs) Handles btnBarPrt.Click
        ' An empty txtBarcode1 means no barcode is stored yet, so there is nothing to print.
        If txtBarcode1.Text.Equals("") Then Exit Sub
        Dim bCopy As Integer
        ' The answer to the prompt, 1 by default, is converted to Integer and passed to BarPrint
        ' as the copy count.
        bCopy = System.Convert.ToInt32(JS_InputBox("Anh/Chị muốn in mấy bản?", "", 1))
        List.BarPrint(bCopy)
    End Sub
    Private Sub txtBarcode2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBarcode2.ButtonClick
        ' The editor button fills txtBarcode2 with a value from List.BarGet, which the user can
        ' then save with btnBarSave.
        txtBarcode2.Text = List.BarGet
    End Sub
    ''' <summary>
    ''' A button tagged "Task" opens the task panel for the current item ID, but only in View
    ''' status. Any other tag toggles the tool popup, with outer-click closing turned off during the
    ''' toggle and turned back on after it.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> EnumStatus.View Then Exit Sub
                Dim clsTask As New AP.AP_clsTasks
                With clsTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = Me.txtItemID.Text
                    .EntryID = Me.txtItemID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(clsTask)
            Case Else
                flpTool.Options.CloseOnOuterClick = False
                If flpTool.IsPopupOpen Then
                    flpTool.HidePopup()
                Else
                    flpTool.ShowPopup()
                    ' Popup buttons are re-evaluated on each opening. Lock also needs at least one
                    ' checked row in the list, and Reg is shown only when CZID is "MEY" or
                    ' JS_IsWelvotro holds.
                    btnFiles.Enabled = (iStatus = EnumStatus.View)
                    btnLock.Enabled = (iStatus = EnumStatus.View) AndAlso (MenuAllow.IsEdit) AndAlso (dgbList.CheckSelection.SelectedCount > 0)
                    btnReg.Enabled = MenuAllow.IsEdit
                    btnReg.Visible = (AP.AP_Shared.SetupAD.CZID.Equals("MEY")) Or (JS_IsWelvotro)
                End If
                flpTool.Options.CloseOnOuterClick = True
        End Select

    End Sub
    ''' <summary>
    ''' The attachment dialog is modal and keyed by the item ID. Outer-click closing stays off until
    ''' it returns, so the tool popup is not closed by the dialog.
    ''' </summary>
    Private Sub btnFiles_Click_1(sender As Object, e As EventArgs) Handles btnFiles.Click
        If iStatus <> EnumStatus.View Then Exit Sub
        flpTool.Options.CloseOnOuterClick = False
        Dim frm As New AP.AP_frmFileAttach
        With frm
            .MenuAllow = MenuAllow.Clone
            .MenuID = MenuAllow.MenuID
            .MRowID = Me.txtItemID.Text
            .TopLevel = True
            .ShowInTaskbar = True
            .ShowDialog()
        End With
        flpTool.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnReg_Click_1(sender As Object, e As EventArgs) Handles btnReg.Click

        ' Only one registration form may be open, so the click does nothing while CL_frmItemReg is
        ' already shown. The new form opens as a non-modal MDI child, and its MenuID is set to
        ' "CLIR" after the rights are cloned.
        If JS_IsOpenedForm("CL_frmItemReg") Then Exit Sub

        flpTool.Options.CloseOnOuterClick = False
        Dim f As New CL_frmItemReg
        With f
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "CLIR"
            .MdiParent = JS_Common.JS_MainForm
            .Show()
        End With
        flpTool.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnLock_Click_1(sender As Object, e As EventArgs) Handles btnLock.Click
        ' Needs checked rows in dgbList. On OK the list is searched again so it shows the new lock
        ' state.
        If dgbList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        flpTool.Options.CloseOnOuterClick = False
        Dim frm = New AP.CL_frmLock()
        With frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ColID = "ItemID"
            .GridBand = dgbList
            If .ShowDialog() = DialogResult.OK Then Me.JS_FindBar1.Find()
        End With
        flpTool.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The layout is stored under the menu ID plus "V", e.g. "ABC" gives "ABCV". Adding and
    ''' deleting rows is turned off, so rows only come from List. Every call attaches another pair
    ''' of handlers to ItemButtonEdit.
    ''' </summary>
    Private Sub GridPro()
        dgcPro.Dock = DockStyle.Fill
        Dim obj As New Libs.JS_GridLayout
        With obj
            .GridID = MenuAllow.MenuID & "V"
            .GridView = dgvProp
            .GridLayout()
        End With

        dgvProp.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        dgvProp.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False

        With ItemButtonEdit
            .Buttons.Item(0).Tag = "Search"
            .Buttons.Item(0).ToolTip = "Click để hiện danh sách chọn (F3, F4, Space)"
            .Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Search
            ' With the text editor hidden, a value can only be picked, not typed.
            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
        AddHandler ItemButtonEdit.ButtonClick, AddressOf ItemButtonEdit_ButtonClick
        AddHandler ItemButtonEdit.KeyDown, AddressOf ItemButtonEdit_KeyDown

        ' The number editor allows 0 and up and shows four decimal places.
        With Me.ItemCalcEdit
            .MinValue = 0
            .MaxValue = -1
            .FormatString = "N4"
        End With
    End Sub
    ''' <summary>
    ''' List loads the rows first; the grid is then bound to List.DetailBind.
    ''' </summary>
    Private Sub PropLoad()
        List.PropLoad()
        dgcPro.DataSource = List.DetailBind
    End Sub
    ''' <summary>
    ''' Returns False when a required value is missing and switches to the properties tab. Old
    ''' errors are cleared row by row so a corrected row passes. Rows with IsOption set are skipped.
    ''' The first letter of ProperID picks the test: for L, T or B the ValueID must not be "", and
    ''' for N it must not be 0, e.g. "N..." with ValueID 0 is marked.
    ''' </summary>
    Private Function IsCheckProp() As Boolean

        Dim bOK As Boolean = True
        Dim i As Integer = 0
        List.PropData.AcceptChanges()

        With List.PropData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If CBool(.Rows(i).Item("IsOption")) Then Continue For
                Dim strKind = .Rows(i).Item("ProperID").ToString.Substring(0, 1)

                If strKind = "L" OrElse strKind = "T" OrElse strKind = "B" Then
                    ' Này là list box
                    If .Rows(i).Item("ValueID").Equals("") Then
                        .Rows(i).SetColumnError("ValueID", "Ô (Cell) này bắt buộc nhập.")
                        dgvProp.Columns("ValueID").Visible = True
                    End If
                ElseIf strKind = "N" Then
                    If .Rows(i).Item("ValueID") = 0 Then
                        .Rows(i).SetColumnError("ValueID", "Ô (Cell) này bắt buộc nhập.")
                        dgvProp.Columns("ValueID").Visible = True
                    End If
                End If
                ' A cell error also sets a row error, so the table's HasErrors below reports the
                ' failure.
                If .Rows(i).HasErrors = True Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors = True Then
                bOK = False
                tabItem.SelectedTabPage = pageProp
            End If
        End With

        Return bOK
    End Function
    ''' <summary>
    ''' Opens the single-select CLIPR picker, limited to the row's ProperID with quotes doubled for
    ''' the filter text. On OK it writes the ID and name into the row, ends the edit and sets the
    ''' focused editor value.
    ''' </summary>
    Private Sub dgvPro_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvProp.ButtonEditClick
        If dgvProp.FocusedColumn.Name.Equals("ValueID") Then
            Dim dr As DataRow
            dr = dgvProp.GetDataRow(dgvProp.FocusedRowHandle)
            Dim frm As New AP.AP_frmPrintListed
            With frm
                .Listed.FilterID = "CLIPR"
                .Listed.ListID = "CLIPR"
                .Listed.Except = "(ProperID='" & dr.Item("ProperID").ToString().Replace("'", "''") & "')"
                .Listed.IsMultiSelect = False
                .IsFindWhenOpen = True
                .ShowDialog()
                If .DialogResult = DialogResult.OK Then
                    dr.Item("ValueID") = .EntryID
                    dr.Item("ValueName1") = .EntryText
                    dr.EndEdit()
                    dgvProp.SetFocusedValue(.EntryID)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Picks the ValueID editor per row: a ProperID starting with "N" gets the number editor, and
    ''' any other gets the search editor. An empty ProperID keeps the column's default editor.
    ''' </summary>
    Private Sub dgvPro_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles dgvProp.CustomRowCellEdit
        If Me.dgvProp.RowCount <= 0 Then Exit Sub
        If e.Column.Name.Equals("ValueID") = False Then Exit Sub
        Dim strProperID As String = CType(dgvProp.GetRowCellValue(e.RowHandle, "ProperID"), String)
        If JS_IsNull(strProperID, "").Equals("") Then Exit Sub
        If strProperID.StartsWith("N") Then
            e.RepositoryItem = Me.ItemCalcEdit
        Else
            e.RepositoryItem = Me.ItemButtonEdit
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the next row instead of the grid's default Enter handling.
    ''' </summary>
    Private Sub dgcPro_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles dgcPro.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            dgvProp.FocusedRowHandle += 1
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Input is ignored at View status or below, so the picker opens only while editing.
    ''' </summary>
    Private Sub ItemButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If iStatus <= EnumStatus.View Then Exit Sub
        dgvProp.ButtonClick(sender, e)
    End Sub
    Private Sub ItemButtonEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If iStatus <= EnumStatus.View Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F2, Keys.F3, Keys.F4, Keys.Space
                Dim btn As DevExpress.XtraEditors.ButtonEdit = TryCast(sender, DevExpress.XtraEditors.ButtonEdit)
                If btn Is Nothing Then Exit Sub
                ' Space is left as typing when the editor shows a normal text box. With the hidden
                ' editor set in GridPro, Space opens the picker like F2 to F4 through the first
                ' button.
                If e.KeyCode = Keys.Space AndAlso btn.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard Then Exit Sub
                Dim editArgs As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs = New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(btn.Properties.Buttons(0))
                dgvProp.ButtonClick(sender, editArgs)
        End Select
    End Sub
    ''' <summary>
    ''' Order matters: group check, a new SessionID, row checks, then PropSave (False stops) and
    ''' PropCheck (True stops). PropNext then returns the next item. Nothing clears the ID and name;
    ''' otherwise the item name goes into both the name and the remark.
    ''' </summary>
    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        If JS_ErrorValidate(cmbItemGrpID, "") Then Exit Sub
        List.SessionID = JS_NewID()
        If IsCheckProp() = False Then Exit Sub
        If List.PropSave() = False Then Exit Sub
        If List.PropCheck() = True Then Exit Sub

        Dim dr As DataRow

        dr = List.PropNext

        If dr Is Nothing Then
            txtItemID.Text = ""
            txtItemName1.Text = ""
        Else
            txtItemID.Text = dr("ItemID")
            txtItemName1.Text = dr("ItemName")
            txtRemark.Text = dr("ItemName")
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Printing needs at least one property row and uses the current item ID.
        If dgvProp.RowCount <= 0 Then Exit Sub
        List.PropPrint(txtItemID.Text)
    End Sub

End Class
