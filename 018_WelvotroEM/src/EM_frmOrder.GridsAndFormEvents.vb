' Handles the order form's three editable grids (service details, items and machines) and its
' form-level events; Option Compare Text makes the string Select Case tests on column and page
' names ignore case. Each grid follows the same cycle: a cell change looks up the chosen code in
' the column's JS_SearchX editor and copies its fields into the row, then an add-row step appends
' a blank line, and an IsCheck function marks bad rows before saving. The header model in
' slkModelID is shared by all three grids, because rows store a ModelID that every IsCheck
' compares with slkModelID.Text. iStatus gates everything: values 0 and 1 come from
' dgvList_DataSourceChanged, and editing handlers only act above 1.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Math

Partial Public Class EM_frmOrder : Inherits JS_Form

#Region "Details"
    ''' <summary>
    ''' Returns False when the detail grid has no rows, showing the message in the action bar;
    ''' otherwise flags each row whose ServiceID is filled and returns False if any row got an
    ''' error. AcceptChanges runs first, so every row is Unchanged before its errors are set.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsCheck As Boolean = True
        Dim Row As DataRow
        List.DetailData.AcceptChanges()

        dgvDetail.ErrorReset()

        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        Else
            For Each Row In List.DetailData.Rows
                Row.ClearErrors()
                ' Object.Equals is used, so only a real "" skips the row; a DBNull ServiceID is
                ' not equal to "" and its row is checked.
                If Row("ServiceID").Equals("") Then
                    'Không kiểm tra
                Else
                    If JS_IsNull(Row("StructureText"), "").Equals("") Then
                        Row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                        dgvDetail.Columns("StructureText").Visible = True
                    End If
                    ' Both checks write to StructureText, so the model message replaces the
                    ' required message. Example: ServiceID "S1", StructureText empty, row ModelID
                    ' "M2", header "M1" gives the model message, a RowError and a False result.
                    If Not Row("ModelID").Equals(slkModelID.Text) Then
                        Row.SetColumnError("StructureText", "Vị trí máy này không đúng (Model).")
                        dgvMac.Columns("ModelID").Visible = True
                    End If
                    If Row.HasErrors Then
                        Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    End If
                End If
            Next

            If List.DetailData.HasErrors Then
                IsCheck = False
            End If
            Return IsCheck
        End If
    End Function
    ''' <summary>
    ''' After a ServiceID edit, copies ServiceName1 from the lookup row and calls DetailAddRow.
    ''' Nothing happens unless iStatus is above 1, the row exists and the code is found in the
    ''' editor.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If
        Dim drDetail As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        If drDetail Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ServiceID"
                Dim slk As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub

                Dim SearchValue As String = CStr(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' drFind is typed Object, so the .Item call below is bound late, at run time.
                Dim drFind As Object = slk.GetRowByKeyValue(SearchValue)
                If drFind Is Nothing Then Exit Sub

                With drDetail
                    .Item("ServiceName1") = drFind.Item("ServiceName1")
                End With

                DetailAddRow()
            Case Else
        End Select
    End Sub
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If Me.iStatus <= 1 Then Exit Sub
        ' A single-line nested If: when the grid is empty, BefSave(1) must return True before
        ' DetailAddRow runs.
        If dgvDetail.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        DetailAddRow()
    End Sub
    ''' <summary>
    ''' Opens EM_frmStructure in view mode on the current model, passing a MenuAllow from Clone with
    ''' MenuID "EMLS", and on OK writes the chosen node's text and ID into the focused row.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        Select Case dgvDetail.FocusedColumn.Name
            Case "StructureText", "StructureID"
                Dim clone As JS_MenuAllow = Me.MenuAllow.Clone
                With clone
                    .MenuID = "EMLS"
                    .EntryID = CStr(slkModelID.GetColumnValue("ModelID", ""))
                    .iStatus = 1
                End With

                Dim frm As New EM_frmStructure
                With frm
                    .IsView = True
                    .MenuAllow = clone
                End With

                If (frm.ShowDialog(Me) = DialogResult.OK) Then
                    Dim drSlk As DataRow = frm.ListRow
                    Dim drM As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
                    drM("StructureText") = drSlk.Item("ChildText1")
                    drM("StructureID") = drSlk.Item("ChildID")
                    ' The row keeps the model that was current when it was picked; if the header
                    ' model changes later, IsCheckDetail flags this row.
                    drM("ModelID") = slkModelID.Text
                End If
                frm.Dispose()
        End Select
    End Sub
    ''' <summary>
    ''' CopyDowned copies the structure text, ID and model together, so a copied row passes the same
    ''' model test as its source row.
    ''' </summary>
    Private Sub dgvDetail_CopyDowned(row1 As DataRow, row2 As DataRow) Handles dgvDetail.CopyDowned
        If row1 Is Nothing Then Exit Sub
        If row2 Is Nothing Then Exit Sub
        With row2
            .Item("StructureID") = row1.Item("StructureID")
            .Item("StructureText") = row1.Item("StructureText")
            .Item("ModelID") = row1.Item("ModelID")
        End With
    End Sub
#End Region


#Region "Item"
    ''' <summary>
    ''' Loads the saved layout of the item grid under the menu ID plus "I" (menu "ABC" gives
    ''' "ABCI"), then turns off the grid's own add and delete so rows are only added through
    ''' ItemAddRow.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim JSGirdLayout As New JS_GridLayout
        With JSGirdLayout
            .GridID = Me.MenuAllow.MenuID & "I" 'Mã Lưới
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With
    End Sub
    ''' <summary>
    ''' Appends a blank item row only when iStatus is above 1, no filter is active and ItemData
    ''' exists. With rows present, the focus must be on the last row and its ItemID filled. Example:
    ''' 3 rows with focus on handle 1 stops because 1 &lt; 2; focus on handle 2 with ItemID "A"
    ''' calls ItemNewRow. An empty grid gets its row directly.
    ''' </summary>
    Private Sub ItemAddRow()
        If Me.iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()
        If dgvItem.RowCount > 0 Then
            'Nếu con trỏ không ở dòng cuối cùng thì Exit Sub
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub

            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub

        End If
        List.ItemNewRow()
    End Sub

    ''' <summary>
    ''' Unlike IsCheckDetail, an empty item grid passes. Rows with ItemID "" are skipped; color and
    ''' size are required only when the row's IsColor or IsSize flag is set, and structure and model
    ''' are checked as in the detail grid.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim IsCheck As Boolean = True
        Dim Row As DataRow
        List.ItemData.AcceptChanges()
        dgvItem.ErrorReset()
        For Each Row In List.ItemData.Rows
            Row.ClearErrors()
            If Row("ItemID").Equals("") Then
                'Không kiểm tra
            Else
                If CBool(Row("IsColor")) Then
                    If JS_IsNull(Row("ColorID"), "").Equals("") Then
                        Row.SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("ColorID").Visible = True
                    End If
                End If
                If CBool(Row("IsSize")) Then
                    If JS_IsNull(Row("SizeID"), "").Equals("") Then
                        Row.SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("SizeID").Visible = True
                    End If
                End If
                If JS_IsNull(Row("StructureText"), "").Equals("") Then
                    Row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StructureText").Visible = True
                End If
                ' As in IsCheckDetail, a model mismatch overwrites any required-value message on
                ' StructureText.
                If Not Row("ModelID").Equals(slkModelID.Text) Then
                    Row.SetColumnError("StructureText", "Vị trí máy này không đúng (Model).")
                    dgvMac.Columns("ModelID").Visible = True
                End If
                If Row.HasErrors Then
                    Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End If
        Next

        If List.ItemData.HasErrors Then IsCheck = False

        Return IsCheck
    End Function
    ''' <summary>
    ''' After an ItemID edit, copies the name, unit and the IsColor and IsSize flags from the lookup
    ''' row; those flags decide what IsCheckItem requires. Then ItemAddRow may append a blank row.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drItem As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If drItem Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim slk As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub
                Dim SearchValue As String = CStr(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drFind As Object = slk.GetRowByKeyValue(SearchValue)
                If drFind Is Nothing Then Exit Sub
                With drItem
                    .Item("ItemName1") = drFind.Item("ItemName1")
                    .Item("UMID1") = drFind.Item("UMID1")
                    .Item("IsColor") = drFind.Item("IsColor")
                    .Item("IsSize") = drFind.Item("IsSize")
                End With
                ItemAddRow()
            Case Else
        End Select
    End Sub
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If Me.iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        ItemAddRow()
    End Sub
    ''' <summary>
    ''' Same structure picker as in the detail grid, for the StructureText column only.
    ''' SetFocusedValue also writes the chosen text through the view's focused cell.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        If dgvItem.FocusedColumn.Name.Equals("StructureText") Then
            Dim clone As JS_MenuAllow = Me.MenuAllow.Clone
            With clone
                .MenuID = "EMLS"
                .EntryID = CStr(slkModelID.GetColumnValue("ModelID", ""))
                .iStatus = 1
            End With

            Dim frm As New EM_frmStructure
            With frm
                .IsView = True
                .MenuAllow = clone
            End With

            If (frm.ShowDialog(Me) = DialogResult.OK) Then
                Dim drSlk As DataRow = frm.ListRow
                Dim drM As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
                drM("StructureText") = drSlk.Item("ChildText1")
                drM("StructureID") = drSlk.Item("ChildID")
                drM("ModelID") = slkModelID.Text
                dgvItem.SetFocusedValue(drSlk.Item("ChildText1"))

            End If
            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Copies the structure text, ID and model together, as dgvDetail_CopyDowned does.
    ''' </summary>
    Private Sub dgvItem_CopyDowned(row1 As DataRow, row2 As DataRow) Handles dgvItem.CopyDowned
        If row1 Is Nothing Then Exit Sub
        If row2 Is Nothing Then Exit Sub
        With row2
            .Item("StructureID") = row1.Item("StructureID")
            .Item("StructureText") = row1.Item("StructureText")
            .Item("ModelID") = row1.Item("ModelID")
        End With
    End Sub
#End Region


#Region "Lưới Máy/Thiết bị"
    ''' <summary>
    ''' Lays out the machine grid under the menu ID plus "M", and fills the MachineID editor only
    ''' with machines where IsLocked=0 and IsMaint=1. The Where clause is set before DataLoad, which
    ''' loads the editor's list.
    ''' </summary>
    Private Sub GridMac()
        dgcMac.Dock = DockStyle.Fill
        Dim JSGirdLayout As New JS_GridLayout
        With JSGirdLayout
            .GridID = Me.MenuAllow.MenuID & "M"
            .GridView = dgvMac
            .Layout()
        End With
        With dgvMac
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim slkMachine As JS_SearchX = TryCast(dgvMac.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim COL As New CL.EM_slkMachine
        With COL
            .SearchX = slkMachine
            .Where = " WHERE ((IsLocked=0) AND (IsMaint=1))"

            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Same add-row rule as ItemAddRow, keyed on MachineID and ending in List.MacNew.
    ''' </summary>
    Private Sub MacAdd()
        If Me.iStatus <= 1 Then Exit Sub
        If dgvMac.ActiveFilter.Count > 0 Then Exit Sub
        If List.MacData Is Nothing Then Exit Sub
        List.MacData.AcceptChanges()
        dgvMac.UpdateTotalSummary()
        If dgvMac.RowCount > 0 Then
            'Nếu con trỏ không ở dòng cuối cùng thì Exit Sub
            If dgvMac.FocusedRowHandle < dgvMac.RowCount - 1 Then Exit Sub

            If dgvMac.GetRowCellValue(dgvMac.FocusedRowHandle, "MachineID").Equals("") Then Exit Sub

        End If

        List.MacNew()
    End Sub
    ''' <summary>
    ''' JS_DelRow is called on MacData before the row count is tested, and an empty grid returns
    ''' False with a message. A row is skipped only when both MachineID and ModelID are "".
    ''' </summary>
    Private Function IsCheckMac() As Boolean
        Dim IsCheck As Boolean = True
        Dim Row As DataRow

        dgvMac.ErrorReset()
        Call JS_Data.JS_DelRow(List.MacData, "MachineID", "", 4)
        If dgvMac.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa chọn Máy cần bảo trì."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        Else
            '----Kiểm tra lỗi trong lưới
            List.MacData.AcceptChanges()
            For Each Row In List.MacData.Rows
                Row.ClearErrors()
                If Row("MachineID").Equals("") AndAlso Row("ModelID").Equals("") Then
                    'Không kiểm tra
                Else
                    ' The model comes from the machine lookup in dgvMac_CellValueChanged, so a
                    ' machine of another model is flagged on its MachineID cell.
                    If Not Row("ModelID").Equals(slkModelID.Text) Then
                        Row.SetColumnError("MachineID", "Mã máy này không đúng (Model).")
                        dgvMac.Columns("ModelID").Visible = True
                    End If
                    ' DateDiff in days from the order date to WorkDate must not be negative.
                    ' Example: order on day 10, work on day 9 gives -1 and an error; the same day
                    ' gives 0 and passes.
                    If DateDiff(DateInterval.Day, cldOrderDate.DateTime, CDate(Row("WorkDate"))) < 0 Then
                        Row.SetColumnError("WorkDate", "Ngày thực hiện phải từ/sau ngày lập lệnh")
                    End If
                    If Row.HasErrors Then
                        Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    End If
                End If
            Next

            If List.MacData.HasErrors Then
                IsCheck = False
            End If

            Return IsCheck
        End If
    End Function
    ''' <summary>
    ''' After a MachineID edit, copies the machine's name and ModelID from the lookup row; that
    ''' ModelID is what IsCheckMac compares with the header model. Then MacAdd may append a blank
    ''' row.
    ''' </summary>
    Private Sub dgvMac_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvMac.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drMac As DataRow = dgvMac.GetDataRow(e.RowHandle)
        If drMac Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "MachineID"
                Dim slk As JS_SearchX = TryCast(dgvMac.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub

                Dim SearchValue As String = CStr(dgvMac.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drFind As Object = slk.GetRowByKeyValue(SearchValue)
                If drFind Is Nothing Then Exit Sub

                With drMac
                    .Item("MachineName1") = drFind.Item("MachineName1")
                    .Item("ModelID") = drFind.Item("ModelID")
                End With

                MacAdd()
            Case Else
        End Select
    End Sub
    Private Sub dgvMac_Click(sender As Object, e As EventArgs) Handles dgvMac.Click
        If Me.iStatus <= 1 Then Exit Sub
        If dgvMac.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        MacAdd()
    End Sub
#End Region


#Region "Form Event"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every tabList page from last to first, and inside each every tabCommon and tabDetail
    ''' page. Because the loops count down, page 0 is left selected in each tab control when the
    ''' form first shows.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For iTabPage As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            Me.tabList.SelectedTabPageIndex = iTabPage
            For iTabCommon As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = iTabCommon
            Next
            For iTabDetail As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iTabDetail
            Next
        Next
    End Sub
    ''' <summary>
    ''' The order matters: the action bar's Trans is loaded and given to List first, then the four
    ''' grids are laid out, then the lookup data, combos, find bar and bindings are loaded.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        Me.List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridDetail()
        GridItem()
        GridMac()

        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()

        ComboLoad()

        FindBarLoad()

        DataBind()
        ' Width 0 hides the bound record ID box from view; its TextChanged event still drives
        ' DetailLoad.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reloads the document when the bound record changes, but only in states 0 and 1 and while the
    ''' document page is shown. ReadValue refreshes the branch combo from its binding before IsEdit
    ''' is read.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If Me.iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ' The auto-ID button is enabled only in state 1, for a branch whose IsEdit is set.
        cmbBranchID.DataBindings("Text").ReadValue()
        btnAutoID.Enabled = Me.iStatus = 1 AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
        DetailLoad()
    End Sub
    ''' <summary>
    ''' The list filter can only be used in states 0 and 1. Going to the document page turns it off
    ''' and, unless iStatus is above 1, loads the selected record through DetailLoad.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (Me.iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If Me.iStatus > 1 Then Exit Sub
                DetailLoad()
            Case Else
                'None
        End Select
    End Sub
    ''' <summary>
    ''' Sets the base state: 1 when the list has records, 0 when it is empty. Every handler that
    ''' tests iStatus &lt;= 1 depends on this.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Switching to pageDoc raises tabList_SelectedPageChanged, which loads the record that was
    ''' double-clicked.
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    ''' <summary>
    ''' For each drawn cell, the iColor helper colors the OrderID column from that row's iColor
    ''' value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' The text boxes in these handlers show the name of the code picked in their combo or lookup.
    ''' </summary>
    Private Sub slkObjectID_TextChanged(sender As Object, e As EventArgs) Handles slkObjectID.TextChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiWork_TextChanged(sender As Object, e As EventArgs) Handles cmbiWork.TextChanged
        txtiWork.Text = cmbiWork.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Changing the model during editing clears txtWorkID; outside editing, a bound model value
    ''' loading does not clear it.
    ''' </summary>
    Private Sub slkModelID_TextChanged(sender As Object, e As EventArgs) Handles slkModelID.TextChanged
        If Me.iStatus <= 1 Then Exit Sub
        txtWorkID.Text = ""
    End Sub
#End Region

End Class
