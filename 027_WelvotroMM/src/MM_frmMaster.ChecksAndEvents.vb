' Partial form class behind a master/detail plan screen: it validates the detail rows, reacts to
' edits in the detail grid, sets up the grids, and wires the form, tab and action-bar events. The
' field iStatus holds the shared mode. It is 0 when the list is empty, 1 when browsing, and above
' 1 while adding or editing. Most handlers return early unless that mode fits. Detail data is
' reloaded through DetailLoad when txtMRowID changes, the document tab is opened, or an add, edit
' or delete starts. The Gantt control loads only while its tab is selected. Delete runs in two
' steps: ClickDelBef can mark the sender's Tag "Deny", and ClickDel checks that mark before
' deleting.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports System.ComponentModel

Partial Public Class MM_frmMaster
    Inherits JS_Form

#Region "Check"
    ''' <summary>
    ''' Returns False if any detail row has a column error after all the checks. Each check that
    ''' fails marks the offending cell and makes its column visible, so the error can be seen even
    ''' if the user had hidden that column. Errors left over from an earlier run are removed row by
    ''' row by ClearErrors, after the grid's own error state is reset.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItemR.ErrorReset()
        List.MasterRData.AcceptChanges()
        For Each r As DataRow In List.MasterRData.Rows
            r.ClearErrors()
            ' Only rows whose ItemID equals an empty string are skipped, which is the blank entry
            ' row. Every other row is checked.
            If r.Item("ItemID").Equals("") Then Continue For
            If CBool(r.Item("IsColor")) Then
                If JS_IsNull(r.Item("ColorID"), "").Equals("") Then
                    r.SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemR.Columns.Item("ColorID").Visible = True
                End If
            End If
            If CBool(r.Item("IsSize")) Then
                If JS_IsNull(r.Item("SizeID"), "").Equals("") Then
                    r.SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemR.Columns.Item("SizeID").Visible = True
                End If
            End If
            'Phải cách bảng so sánh phía dưới, vì tác dụng Fill tự động cho CHECK
            'Nếu QtyUM1, tiếp theo Checkmột cái Key bên dưới => đệ quy ->Bối rối.
            If r.Item("QtyUM1") <= 0 Then
                r.SetColumnError("QtyUM1", "Số lượng phải > 0.")
                dgvItemR.Columns.Item("QtyUM1").Visible = True
            End If

            'Check Định mức
            If r.Item("iApp") <= 0 Then
                r.SetColumnError("ItemID", "Sản phẩm này chưa có định mức.")
                dgvItemR.Columns.Item("ItemID").Visible = True
            ElseIf r.Item("iApp") <= 2 Then
                r.SetColumnError("ItemID", "Sản phẩm này đã có định mức, nhưng chưa Duyệt.")
                dgvItemR.Columns.Item("ItemID").Visible = True
            End If

            'Compare  Date
            If DateDiff(DateInterval.Day, cldMasterDate.DateTime, CDate(r.Item("DevDate"))) < 0 Then
                r.SetColumnError("DevDate", "Thời hạn sản xuất phải >= Ngày lập kế hoạch.")
                dgvItemR.Columns.Item("DevDate").Visible = True
            End If
            ' Only rows linked to a sales-order line must also have DevDate on or before
            ' DevDateSO. Both date checks write to the DevDate cell, so when both fail, this
            ' second message replaces the first.
            If Not r.Item("SODRowID").Equals("") Then
                If DateDiff(DateInterval.Day, CDate(r.Item("DevDate")), CDate(r.Item("DevDateSO"))) < 0 Then
                    r.SetColumnError("DevDate", "Thời hạn sản xuất phải <= Thời hạn giao hàng.")
                    dgvItemR.Columns.Item("DevDate").Visible = True
                End If
            End If

            ' A row-level message is set as well, so the grid marks the whole row and not only the
            ' cell.
            If r.HasErrors Then r.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' DataTable.HasErrors is true when at least one row carries a row or column error.
        If List.MasterRData.HasErrors Then IsCheckDetail = False
    End Function

    ''' <summary>
    ''' Reloads the detail data and rebinds the grid before checking. Only rows whose iItem is 7 or
    ''' 8 are tested, against the same iApp norm thresholds as IsCheckDetail. Returns False when any
    ''' such row is flagged.
    ''' </summary>
    Private Function IsChecNorm() As Boolean
        IsChecNorm = True
        List.ItemRLoad(True)
        dgvItemR.ErrorReset()
        dgcItemR.DataSource = List.MasterRData
        For Each r As DataRow In List.MasterRData.Rows
            With r
                If {7, 8}.Contains(.Item("iItem")) Then
                    If .Item("iApp") <= 0 Then
                        .SetColumnError("ItemID", "Sản phẩm này chưa có định mức.")
                        dgvItemR.Columns.Item("ItemID").Visible = True
                    ElseIf .Item("iApp") <= 2 Then
                        .SetColumnError("ItemID", "Sản phẩm này đã có định mức, nhưng chưa Duyệt.")
                        dgvItemR.Columns.Item("ItemID").Visible = True
                    End If

                    If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next

        If List.MasterRData.HasErrors Then IsChecNorm = False
    End Function
#End Region

#Region "Valid"
    ''' <summary>
    ''' Edits are ignored unless the form is in add or edit mode (iStatus above 1). Every case ends
    ''' at label F1, which clears CalcR.IsCalculating again.
    ''' </summary>
    Private Sub dgvItemR_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItemR.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim r As DataRow = dgvItemR.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemID"
                ' The item's attributes are read from the row behind the chosen key in the
                ' column's combo editor. If the editor is not a JS_ComboX, or the key has no
                ' matching row, nothing is copied.
                Dim Sitem = TryCast(dgvItemR.Columns.Item(e.Column.Name).ColumnEdit, JS_ComboX)
                If Sitem Is Nothing Then Exit Sub
                Dim ID As String = CType(dgvItemR.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim Item = Sitem.GetDataSourceRowByKeyValue(ID)
                If Item Is Nothing Then Exit Sub
                With r
                    .Item("ItemName1") = Item.Item("ItemName1")
                    .Item("UMID1") = Item.Item("UMID1")
                    .Item("UMID2") = Item.Item("UMID2")
                    .Item("iDecUM1") = Item.Item("iDecUM1")
                    .Item("iDecUM2") = Item.Item("iDecUM2")
                    .Item("IsColor") = Item.Item("IsColor")
                    .Item("IsSize") = Item.Item("IsSize")
                    .Item("Factor1") = Item.Item("Factor1")
                End With
                ' After the item data is filled in, DetailAddRow is called, as it also is after a
                ' quantity edit.
                DetailAddRow()
            Case "Factor1"
                ' Any runtime error during the calculation jumps to F1. The flag is still cleared
                ' there, so later edits are not blocked by a flag left set.
                On Error GoTo F1
                ' A nested call that finds IsCalculating set leaves by Exit Sub and skips F1. Only
                ' the outermost call clears the flag.
                With CalcR
                    If .IsCalculating Then Exit Sub                    'Sử dụng để báo ngưng vòng qui, cho thuận tiện

                    .IsCalculating = True
                    ' A change to Factor1 recalculates quantities starting from QtyUM1, and the
                    ' grid totals are then refreshed.
                    .CalcQty(r, "QtyUM1")
                End With
                dgvItemR.UpdateSummary()
            Case "QtyUM1", "QtyUM2"
                On Error GoTo F1
                With CalcR
                    If .IsCalculating Then Exit Sub                    'Sử dụng để báo ngưng vòng qui, cho thuận tiện

                    .IsCalculating = True
                    ' The column that changed is passed as the starting point, so QtyUM1 and
                    ' QtyUM2 can each drive the other.
                    .CalcQty(r, e.Column.Name)
                End With
                DetailAddRow()
        End Select
F1:
        CalcR.IsCalculating = False
    End Sub


    ''' <summary>
    ''' The copied row's RowID is blanked, so the copy does not carry the identifier of the row it
    ''' came from.
    ''' </summary>
    Private Sub dgvItemR_RowCopied(sender As Object, e As EventArgs) Handles dgvItemR.RowCopied
        Dim r As DataRow = TryCast(sender, DataRow)

        r("RowID") = String.Empty
    End Sub

    ''' <summary>
    ''' In add or edit mode, a click on a grid with no rows must first pass BefSave(1). Any click in
    ''' edit mode then calls DetailAddRow.
    ''' </summary>
    Private Sub dgvItemR_Click(sender As Object, e As EventArgs) Handles dgvItemR.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItemR.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        DetailAddRow()
    End Sub

    Private Sub dgvItemR_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvItemR.ShowingEditor
        Dim r As DataRow = dgvItemR.GetDataRow(dgvItemR.FocusedRowHandle)

        If r Is Nothing Then Exit Sub
        If r.Item("SODRowID").Equals("") Then Exit Sub
        ' Rows with a SODRowID have item, colour and size locked. Rows without one returned above
        ' and stay editable.
        Select Case dgvItemR.FocusedColumn.Name
            Case "ItemID", "ColorID", "SizeID"
                e.Cancel = True
        End Select
    End Sub
#End Region


#Region "LoadData"
    ''' <summary>
    ''' The saved layout is restored under the key MenuID &amp; "P" before the editing options are
    ''' set. After that, the two unit columns are pinned to the right edge.
    ''' </summary>
    Private Sub GridP()
        dgcItemP.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "P"
            .GridView = dgvItemP
            .GridLayout()
        End With
        With dgvItemP
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            .Columns.Item("UMID2").Fixed = FixedStyle.Right
            .Columns.Item("UMID1").Fixed = FixedStyle.Right
        End With


    End Sub

    ''' <summary>
    ''' Sets up three grids with the same options. Each restores its own saved layout under MenuID
    ''' plus "PO", "MO" or "OO".
    ''' </summary>
    Private Sub GridSplit()
        dgcItemPO.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "PO"
            .GridView = dgvItemPO
            .GridLayout()
        End With
        With dgvItemPO
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        dgcItemMO.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "MO"
            .GridView = dgvItemMO
            .GridLayout()
        End With
        With dgvItemMO
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        dgcItemOO.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "OO"
            .GridView = dgvItemOO
            .GridLayout()
        End With
        With dgvItemOO
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ItemPTree()
        dgcTree.DataSource = List.TreeBind
    End Sub
#End Region


#Region "Form Events"

#Region "Form Show / Active"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Opens the flyout panel, then selects every tab page in turn from the last to the first, and
    ''' hides the panel again. The first page is left selected.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FlyoutPanel.ShowPopup()
        For idx As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = idx
        Next
        FlyoutPanel.HidePopup()
    End Sub
#End Region

#Region "Form Load"
    ''' <summary>
    ''' The Gantt control gets its own copy of MenuAllow before IniGrid runs. List.Trans is set only
    ''' after the transaction data has been fetched into the action bar.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ucGantt.Dock = DockStyle.Fill
        pageGantt.Controls.Add(ucGantt)
        ucGantt.MenuAllow = MenuAllow.Clone
        ucGantt.IniGrid()
        '--------------Declare-----------
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans '===>CheckInUseBefDel
        EntryBarLoad()  '===>Genarate EntryID
        GridList()      '===>Grid View List
        GridTree()
        GridR()
        GridP()
        GridSplit()
        ComboLoad()     '===>Combo Data
        FindBarLoad()   '===>Column FindBar
        ListBind()      '===>Bind Data List View
        TreeBind()

        ' Tells CalcR which detail columns hold the two quantities. CalcQty in
        ' dgvItemR_CellValueChanged is called with these same names.
        With CalcR
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
        End With

        ' These ID holders are given zero width. They keep their values for the handlers but take
        ' up no visible space.
        txtMRowID.Width = 0
        txtPRowID.Width = 0
        txtCRowID.Width = 0
        nudiTree.Width = 0
        nudiSource.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "txt_TextChanged"
    ''' <summary>
    ''' Reloads the detail only while browsing with the document tab shown, so row changes in the
    ''' list or find bar do nothing during an edit. btnAutoID is enabled only in browse mode.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub          '====>Unble Find bytxtMaster.TextChanged

        btnAutoID.Enabled = (iStatus = 1)

        DetailLoad(False)
        ' The Gantt data is loaded here only if its tab is already selected. Otherwise
        ' tabDetail_SelectedPageChanged loads it when that tab is opened.
        If tabDetail.SelectedTabPage.Name.Equals(pageGantt.Name) Then
            ucGantt.MRowID = txtMRowID.Text
            ucGantt.DataLoad()
        End If
    End Sub

    ''' <summary>
    ''' Runs on changes to txtCRowID. It splits the P data for that ID, rebinds dgcItemP to the
    ''' result, and refreshes the button states.
    ''' </summary>
    Private Sub txtPRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCRowID.TextChanged
        'Sự thay đổi txtPRowID ko đi kèm với thay đổi MRowID 
        'Load vào Grid Special dữ liệu
        'Banding....

        List.ItemPSplit(txtCRowID.Text)
        dgcItemP.DataSource = List.MasterPView
        ButtonLock()
    End Sub
#End Region

#Region "Tab SelectedPageChanged"
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only while browsing. Leaving the list for the document
                ' tab turns it off.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                DetailLoad(False)
                If tabDetail.SelectedTabPage.Name.Equals(pageGantt.Name) Then
                    ucGantt.MRowID = txtMRowID.Text
                    ucGantt.DataLoad()
                End If
        End Select
    End Sub


    Private Sub tabDetail_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabDetail.SelectedPageChanged
        If tabDetail.SelectedTabPage.Name.Equals(pageGantt.Name) Then
            ucGantt.MRowID = txtMRowID.Text
            ucGantt.DataLoad()
        End If
    End Sub
#End Region

#End Region

#Region "Support"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets the mode to 1 when the list has rows and to 0 when it is empty. Any edit mode is
        ' dropped whenever the list's data source is replaced.
        iStatus = IIf(List.ListCount > 0, 1, 0)    'iStatus = 0, 1
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    ''' <summary>
    ''' The colouring of each list cell is left to the shared iColor helper, which is given the
    ''' MasterID column and the iColor value column.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "MasterID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub


    ''' <summary>
    ''' In browse mode, this opens the re-ID dialog for the current record and copies the new ID
    ''' into txtMasterID only when the dialog returns OK. In every other mode, including an empty
    ''' list, BefSave(1) must pass before SetAutoID runs.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtMasterID.Text
                .MaxLen = txtMasterID.Properties.MaxLength

                If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                    txtMasterID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' Works only in browse mode. The tag "Task" opens the task panel for the current record. Any
    ''' other tag toggles the flyout, and the EntryBar data is loaded each time the flyout opens.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Task As New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMasterID.Text
                End With

                Call AP.Func.AP_ShowTaskPanel(Task)

            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub
#End Region


#Region "Action bar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False

        ' The mode is set to 2 before the new list row is created, so DetailLoad and SetActionBar
        ' see the form as editing.
        iStatus = 2
        List.ListAdd()

        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' A plan that already has detailed planning rows (any TreeBind entry) cannot be deleted.
        ' The Tag "Deny" is what JS_ActionBar1_ClickDel checks before it deletes.
        If List.TreeBind.Count > 0 Then
            JS_ShowAlert(Me, "Kế hoạch này đã tính hoạch định chi tiết. Không thể sửa/xóa.", "Thông báo . . .")
            Sender.Tag = "Deny"
            Exit Sub
        End If

        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub


    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Stops here when ClickDelBef has refused the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.MRowID = txtMRowID.Text
        If List.ListDel Then
            ' The row at the action bar's old position is removed, and AcceptChanges commits the
            ' removal in the list table. The mode is then recomputed from the remaining count.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the same index when one is still there, otherwise moves to the last row. For
            ' example, deleting index 4 of 5 rows leaves 4 rows, so 4 < 4 is false and the list
            ' moves to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' When the last record is gone, the detail is reloaded so the document page no longer
            ' shows the deleted plan.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    ''' <summary>
    ''' Before editing, the detail is reloaded only if the document tab is showing. The action bar
    ''' state is refreshed either way.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

#End Region

End Class
