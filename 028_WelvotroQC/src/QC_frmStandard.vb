' Maintains quality-control inspection standards: a searchable list of header records (ID, two
' names, locked flag) and, for the current record, an editable grid of detail rows. iStatus drives
' everything: 0 means no records, 1 browsing, 2 adding and 3 editing, and the ActionBar's
' StatusChanged handler then switches editors and grids between read-only and editable. The find
' bar loads the list through DataFind. Moving to a record, or opening the document page while
' browsing, reloads its detail through DetailLoad. Saving runs BefSave's validation, then writes
' the detail before the header under a fresh session ID.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Public Class QC_frmStandard
    Inherits JS_Form
    ''' <summary>
    ''' Holds the header binding source, header table and detail table that every handler reads and
    ''' writes; the text boxes, both grids and the ActionBar are all bound to its members.
    ''' </summary>
    Private Property List As QC_clsStandard = New QC_clsStandard
#Region "Chuẩn"

#Region "List"
    Private Sub GridList()
        ' The layout is keyed by the menu ID, so the list grid keeps its own saved column setup
        ' separate from the detail grid's MenuID & "D" layout.
        Dim layout As JS_GridLayout = New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvList}
        layout.GridLayout()
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub FindBarLoad()
        ' A fixed condition IsLocked = 0 is added as a default, so the first search hides locked
        ' standards until the user changes the filter.
        Dim Fix As New JS_Find
        Fix.DataField = "IsLocked"
        Fix.DataFunc = "="
        Fix.DataValue = 0
        With JS_FindBar1
            .IsCustomImp = True
            .FindDefaultAdd(Fix)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region

#Region "DataBind"
    Private Sub DataBind()
        ' The final True enables formatting, so nulls and typed values convert through the bound
        ' control's formatting instead of failing the binding.
        txtStandardID.DataBindings.Add(New Binding("Text", List.ListBind, "StandardID", True))
        txtStandardName1.DataBindings.Add(New Binding("Text", List.ListBind, "StandardName1", True))
        txtStandardName2.DataBindings.Add(New Binding("Text", List.ListBind, "StandardName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Reloads the header list with the find bar's WHERE text and rebinds both the grid and the
    ''' ActionBar; the grid's DataSourceChanged handler then resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' _Step = 1 checks only the header fields and is used before detail work begins (first grid
    ''' click, Excel import); any other value also checks detail rows and ID uniqueness for a real
    ''' save.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' The current status is passed on so the standard object knows whether it is handling a
        ' new or an existing record.
        List.iSave = iStatus
        If JS_ErrorValidate(txtStandardID, "") Or JS_ErrorValidate(txtStandardID, "") Or JS_ErrorValidate(txtStandardName1, "") Then Return False
        If _Step = 1 Then Return True

        ' Moving focus to a plain text box closes any open editor, and the two EndCurrentEdit
        ' calls then commit pending header and detail edits, so the checks below see the values on
        ' screen.
        txtStandardName2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.DetailData).EndCurrentEdit()

        If dgvDetail.RowCount <= 0 OrElse dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết công việc."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False

        ' Runs after the detail checks, so a duplicate ID is reported only once every row is
        ' valid.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtStandardID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtStandardID, "Mã tiêu chuẩn kiểm tra bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region

#End Region

#Region "Chi tiết"

#Region "List"
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        ' The "D" suffix gives the detail grid its own saved layout under the same menu.
        Dim layout As JS_GridLayout = New JS_GridLayout With {.GridID = MenuAllow.MenuID & "D", .GridView = dgvDetail}
        layout.GridLayout()

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            ' Sorting is disabled so rows stay in entry order, which DetailAddRow relies on when
            ' it treats the last row as the one being typed.
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
#End Region

#Region "Bind"
    Private Sub DetailLoad()
        ' Skipped until the form has been shown, because binding events fire during Load before
        ' any detail should be fetched.
        If Not IsShowed Then Return

        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    'Thêm dòng 
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Return
        If List.DetailData Is Nothing Then Return
        ' Accepting changes first commits the grid's pending row states before the row count is
        ' read.
        List.DetailData.AcceptChanges()

        dgvDetail.UpdateTotalSummary()
        If dgvDetail.RowCount > 0 Then
            If dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then Return

            If JS_IsNull(dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "Target").Equals(""), "") Then Return
        End If

        Dim iRow As DataRow = List.DetailNewRow()
    End Sub

    'Kiểm tra dòng nhập vào lưới có rỗng không
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        List.DetailData.AcceptChanges()

        For Each iRow As DataRow In List.DetailData.Rows
            iRow.ClearErrors()
            ' Rows with an empty Target count as unused blank lines and are not validated.
            If iRow("Target").Equals("") Then Continue For

            If iRow("Method").Equals("") Then
                iRow.SetColumnError("Method", "Ô (Cell) này bắt buộc nhập.")
                ' An erroring column is made visible even if the user had hidden it, so the error
                ' icon can be seen.
                dgvDetail.Columns("Method").Visible = True
            End If

            If iRow("Standard").Equals("") Then
                iRow.SetColumnError("Standard", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("Standard").Visible = True
            End If

            If iRow("Margin").Equals("") Then
                iRow.SetColumnError("Margin", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("Margin").Visible = True
            End If

            If iRow("Frequency").Equals("") Then
                iRow.SetColumnError("Frequency", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("Frequency").Visible = True
            End If

            ' SamplePer is numeric, so zero or a negative value counts as missing.
            If iRow("SamplePer") <= 0 Then
                iRow.SetColumnError("SamplePer", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("SamplePer").Visible = True
            End If

            If iRow.HasErrors Then iRow.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If List.DetailData.HasErrors Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' On the first click into an empty detail grid during add or edit, the header is validated
    ''' before the first row is created, so detail cannot be entered under a blank ID or name.
    ''' </summary>
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Return
        If dgvDetail.RowCount <= 0 Then
            If Not BefSave(1) Then Return
        End If
        DetailAddRow()
    End Sub
#End Region

#End Region

#Region "Form"
    ''' <summary>
    ''' Selects every page of the outer tab control from last to first and, for each one, cycles
    ''' both inner tab controls the same way, leaving index 0 selected on all three.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        For Tab As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = Tab
            For tabCom = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = tabCom
            Next

            For tabDet = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = tabDet
            Next
        Next
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        FindBarLoad()

        DataBind()
        ' Adds a Copy entry under the Add button; its tag "Copy" is what MenuClick checks.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' While browsing, moving to another record changes the bound ID text, which reloads that
    ''' record's detail, but only when the document page is visible.
    ''' </summary>
    Private Sub txtStandardID_TextChanged(sender As Object, e As EventArgs) Handles txtStandardID.TextChanged
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter stays active only while browsing; during add or edit it is
                ' switched off so the new or changed row cannot be filtered out.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns Object, which is converted back to the status number: 1 if the loaded list
        ' has rows, otherwise 0.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Opens the ID-change dialog with the current ID and length limit; on OK the new ID goes back
    ''' into the header and the detail is reloaded under it. StatusChanged enables the button only
    ''' while browsing.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim _Search As New CL_frmReID With {
            .CLID = MenuAllow.MenuID,
            .CLName = Me.Text,
            .ID1 = txtStandardID.Text,
            .MaxLen = txtStandardID.Properties.MaxLength
        }
        If _Search.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtStandardID.Text = _Search.ID2
            List.ListWrite()
            DetailLoad()
        End If
    End Sub

#End Region

#Region "JS_ActionBar1"

#Region "ClickAdd"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is switched off before the row is added so the blank new row stays visible.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
#End Region

#Region "ClickDel"
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender blocks the action.
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)

            ' Keeps the cursor near the removed row: with 5 rows, deleting position 2 leaves 4 and
            ' stays at 2 (the next row); deleting position 4 makes 4 < 4 false, so the cursor
            ' moves to the last row, position 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
#End Region

#Region "ClickEdit"
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        tabList.SelectedTabPage = pageDoc
        ' The ID text box is disabled for status 3 in StatusChanged, so an edit cannot change the
        ' key.
        iStatus = 3
    End Sub
#End Region

#Region "ClickSave"
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return
        With List
            .SessionID = JS_NewID()
            .iSave = iStatus
            ' Detail is saved first; if that fails, the header is not saved and the form stays in
            ' add or edit mode.
            If Not .DetailSave() Then Return
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
#End Region

#Region "ClickUndo"
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The status is decided before the unsaved new row is removed: if that row was the
                ' only one, the list becomes empty (status 0).
                If List.ListCount <= 1 Then iStatus = 0 Else iStatus = 1
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the cursor is already at the old position, no record change happens, so detail is
        ' reloaded here; otherwise moving the cursor changes the bound ID text and TextChanged
        ' reloads it.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
#End Region

#Region "StatusChanged"
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The find bar and list grid are enabled only when CanClose allows it, which keeps them
        ' out of reach while a record is being changed.
        JS_FindBar1.Enabled = CanClose
        dgcList.Enabled = CanClose

        btnID.Enabled = iStatus = 1
        With dgvDetail
            ' Detail cells are editable only in add or edit mode (iStatus above 1).
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                txtStandardID.Enabled = True
                txtStandardID.Focus()
            Case 3
                txtStandardID.Enabled = False
                txtStandardName1.Focus()
        End Select
    End Sub
#End Region

#Region "ClickPrint"
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
#End Region

#Region "MenuClick"
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim iName = Sender.Tag
        If iName = "Copy" Then Copy()
    End Sub
#End Region

#Region "ControlShortcut"
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copying starts from a saved record while browsing, only if Add is allowed; status 2 is set
    ''' before ListCopy so the copied record is handled as a new one.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <> 1 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#End Region

#Region "Languages"

#End Region

    ''' <summary>
    ''' Toggles the tools popup from the detail tab's header button tagged "Tool"; the Excel import
    ''' inside it is enabled only during add or edit.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Dim btnTag = CType(e.Button, EditorButton).Tag
        Select Case btnTag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                End If
        End Select
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The header must pass the header-only check before rows are imported under it.
        If Not BefSave(1) Then Return
        tabDetail.SelectedTabPage = pageDetail
        ' Outer-click closing is turned off while the import dialog is open so the popup survives,
        ' then restored once the import ends.
        flpTools.Options.CloseOnOuterClick = False
        Dim Import As New Welvotro.Libs.AP_ImportExcel
        With Import
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If Import.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An error while loading jumps to the label, skipping the rebind; the wait form is
            ' still closed and the popup option restored afterwards.
            On Error GoTo Err_Handler
            JS_WaitFormShow()
            List.Excel_Load()
            dgcDetail.DataSource = List.DetailData
Err_Handler:
        End If
        JS_WaitFormClose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
