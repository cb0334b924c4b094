' Handles the semi-finished (S) and cost (J) detail grids of the norm form, the action bar
' commands and the pop-up entry bar. The shared iStatus field gates every edit: values of 1 or
' less block grid edits and row auto-append. Add and Edit raise it to 2 or 3. Save and Undo return
' it to 1. Save runs DetailM, DetailS, DetailJ and then List.TreeSave under one new session ID and
' stops at the first failure. StatusChanged then re-syncs the enabled state of the controls from
' iStatus, CanClose and the menu permissions.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs.JS_Form
Imports DevExpress.Utils
Imports Welvotro.CL
Imports DevExpress.XtraEditors

Partial Public Class MM_frmNorm
    Inherits JS_Form

#Region "DetailS"
    ''' <summary>
    ''' Validates the S rows before saving. AcceptChanges and ErrorReset clear earlier marks, and
    ''' ClearErrors resets each row, so only errors from this pass remain. When a required value is
    ''' missing, the code sets a column error and makes that column visible again so the error icon
    ''' can be seen. For example, a row with IsColor true and an empty SColorID gets an error on
    ''' SColorID, the column is shown, and the function returns False.
    ''' </summary>
    Private Function IsCheckDetailS() As Boolean
        IsCheckDetailS = True
        DetailS.DataList.AcceptChanges()
        dgvItemS.ErrorReset()
        For Each rowS As DataRow In DetailS.DataList.Rows
            rowS.ClearErrors()
            ' A row whose SItemID equals the empty string is skipped completely, so the trailing
            ' blank row that DetailSAdd appends never fails validation.
            If rowS("SItemID").Equals("") Then Continue For
            If CBool(rowS("IsColor")) Then
                If JS_IsNull(rowS("SColorID"), "").Equals("") Then
                    rowS.SetColumnError("SColorID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemS.Columns("SColorID").Visible = True
                End If
            End If
            If CBool(rowS("IsSize")) Then
                If JS_IsNull(rowS("SSizeID"), "").Equals("") Then
                    rowS.SetColumnError("SSizeID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemS.Columns("SSizeID").Visible = True
                End If
            End If
            ' ScrapID is required on every row that has an item, whatever its IsColor and IsSize
            ' flags are.
            If JS_IsNull(rowS("ScrapID"), "").Equals("") Then
                rowS.SetColumnError("ScrapID", "Ô (Cell) này bắt buộc nhập.")
                dgvItemS.Columns("ScrapID").Visible = True
            End If
            ' A row-level message is set as well, so the grid also flags the row and not only the
            ' cell.
            If rowS.HasErrors Then rowS.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If DetailS.DataList.HasErrors Then IsCheckDetailS = False
    End Function

    ''' <summary>
    ''' Appends a blank S row only while editing, and only when the grid is empty or the focus is on
    ''' the last row with an SItemID filled in. For example, with 3 rows and the focus on handle 1,
    ''' the check 1 &lt; 2 returns without adding. With the focus on handle 2 and an item chosen,
    ''' the code reaches DataNewRow.
    ''' </summary>
    Private Sub DetailSAdd()
        If iStatus <= 1 Then Return
        If DetailS.DataList Is Nothing Then Exit Sub
        ' Commits pending edits before the focused-row checks, and UpdateTotalSummary refreshes
        ' the footer totals.
        DetailS.DataList.AcceptChanges()
        dgvItemS.UpdateTotalSummary()
        If dgvItemS.RowCount > 0 Then
            If dgvItemS.FocusedRowHandle < dgvItemS.RowCount - 1 Then Return
            If JS_IsNull(dgvItemS.GetRowCellValue(dgvItemS.FocusedRowHandle, "SItemID"), "").Equals("") Then Return
        End If
        Dim row As DataRow = DetailS.DataNewRow
    End Sub

    ''' <summary>
    ''' When SItemID changes, copies the chosen item's names, units, decimal settings and
    ''' IsColor/IsSize flags from the combo's source row into the data row. These flags later decide
    ''' which cells IsCheckDetailS requires. The method then tries to append the next blank row.
    ''' </summary>
    Private Sub dgvItemS_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgvItemS.GetDataRow(e.RowHandle)
        Dim s As String = e.Column.Name
        If s = "SItemID" Then
            Dim cbo As JS_ComboX = TryCast(dgvItemS.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
            If cbo Is Nothing Then Exit Sub
            Dim sValue As String = CStr(dgvItemS.GetRowCellValue(e.RowHandle, e.Column.Name))
            Dim rowD As Object = cbo.GetDataSourceRowByKeyValue(sValue)
            ' A key that the combo source cannot match leaves the row unchanged and adds no new
            ' row.
            If rowD Is Nothing Then Exit Sub
            row("ItemName1") = rowD.Item("ItemName1")
            row("UMID1") = rowD.Item("UMID1")
            row("UMID2") = rowD.Item("UMID2")
            row("iDecUM1") = rowD.Item("iDecUM1")
            row("iDecUM2") = rowD.Item("iDecUM2")
            row("IsColor") = rowD.Item("IsColor")
            row("IsSize") = rowD.Item("IsSize")
            DetailSAdd()
        End If
    End Sub

    Private Sub dgvItemS_RowCopied(sender As Object, e As EventArgs) Handles dgvItemS.RowCopied
        Dim row As DataRow = TryCast(sender, DataRow)
        ' Clears RowID so the copy does not carry the source row's RowID.
        row("RowID") = ""
    End Sub

    ''' <summary>
    ''' Clicking an empty grid first runs BefSave(1). If that fails, no first row is created.
    ''' </summary>
    Private Sub dgvItemS_Click(sender As Object, e As EventArgs) Handles dgvItemS.Click
        If iStatus <= 1 Then Return
        If dgvItemS.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        DetailSAdd()
    End Sub

#End Region

#Region "DetailJ"
    ''' <summary>
    ''' Sets up the J grid. The saved layout is keyed by the menu ID with "J" appended. The editing
    ''' options allow in-place editing, adding and deleting rows, and multi-cell selection. The
    ''' three column combos are loaded with filtered lookup lists.
    ''' </summary>
    Private Sub GridJ()
        dgcItemJ.Dock = DockStyle.Fill
        'Grid Layout
        Dim clsGridLayout As New JS_GridLayout()
        With clsGridLayout
            .GridID = MenuAllow.MenuID & "J"
            .GridView = dgvItemJ
            .GridLayout()
        End With
        'End Grid Layout

        With dgvItemJ
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        'StepID
        Dim cboStepID As Libs.JS_ComboX = TryCast(dgvItemJ.Columns("StepID").ColumnEdit, Libs.JS_ComboX)
        ' The StepID combo lists only steps with IsLocked=0.
        Dim clscmbStepID As New CL_cmbPMStep() With {.ComboX = cboStepID, .Where = " WHERE (IsLocked=0)"}
        clscmbStepID.DataLoad()
        'AcctID
        Dim cboAcctID As Libs.JS_ComboX = TryCast(dgvItemJ.Columns("AcctID").ColumnEdit, Libs.JS_ComboX)
        ' The account list keeps only unlocked leaf accounts (IsParent=0) whose ID starts with 62
        ' but not with 621. For example, 6271 passes and 6211 is excluded.
        Dim clscmbAcctID As New CL_cmbAccountList() With {.ComboX = cboAcctID, .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '62%') AND (AccountID NOT LIKE '621%'))"}
        clscmbAcctID.DataLoad()
        'CostID
        Dim cboCostID As Libs.JS_ComboX = TryCast(dgvItemJ.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        Dim clscmbCostID As New CL_cmbCostList() With {.ComboX = cboCostID, .Where = " WHERE (IsLocked=0)"}
        clscmbCostID.DataLoad()
    End Sub

    ''' <summary>
    ''' Same pattern as IsCheckDetailS. Rows with an empty StepID are skipped, and AcctID is the
    ''' only required cell on the other rows. The function returns False if any row ends up with an
    ''' error.
    ''' </summary>
    Private Function IsCheckDetailJ() As Boolean
        IsCheckDetailJ = True
        DetailJ.DataList.AcceptChanges()
        dgvItemJ.ErrorReset()
        For Each rowS As DataRow In DetailJ.DataList.Rows
            rowS.ClearErrors()
            If rowS("StepID").Equals("") Then Continue For
            If JS_IsNull(rowS("AcctID"), "").Equals("") Then
                rowS.SetColumnError("AcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvItemJ.Columns("AcctID").Visible = True
            End If
            If rowS.HasErrors Then rowS.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If DetailJ.DataList.HasErrors Then IsCheckDetailJ = False
    End Function

    ''' <summary>
    ''' Mirrors DetailSAdd but keys on StepID. A new row is reached only while editing and when the
    ''' grid is empty or the focused last row already has a step.
    ''' </summary>
    Private Sub DetailJAdd()
        If iStatus <= 1 Then Return
        If DetailJ.DataList Is Nothing Then Exit Sub
        DetailJ.DataList.AcceptChanges()
        dgvItemJ.UpdateTotalSummary()
        If dgvItemJ.RowCount > 0 Then
            If dgvItemJ.FocusedRowHandle < dgvItemJ.RowCount - 1 Then Return
            If JS_IsNull(dgvItemJ.GetRowCellValue(dgvItemJ.FocusedRowHandle, "StepID"), "").Equals("") Then Return
        End If
        Dim row As DataRow = DetailJ.DataNewRow
    End Sub

    ''' <summary>
    ''' Choosing a StepID copies the step name from the combo source row, then tries to append the
    ''' next blank J row.
    ''' </summary>
    Private Sub dgvItemJ_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemJ.CellValueChanged
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgvItemJ.GetDataRow(e.RowHandle)
        Dim s As String = e.Column.Name
        If s = "StepID" Then
            Dim cbo As JS_ComboX = TryCast(dgvItemJ.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
            If cbo Is Nothing Then Exit Sub
            Dim sValue As String = CStr(dgvItemJ.GetRowCellValue(e.RowHandle, e.Column.Name))
            Dim rowD As Object = cbo.GetDataSourceRowByKeyValue(sValue)
            If rowD Is Nothing Then Exit Sub
            row("StepName1") = rowD.Item("StepName1")
            DetailJAdd()
        End If
    End Sub

    Private Sub dgvItemJ_RowCopied(sender As Object, e As EventArgs) Handles dgvItemJ.RowCopied
        Dim row As DataRow = TryCast(sender, DataRow)
        ' The copied J row loses its RowID in the same way as in the S grid.
        row("RowID") = ""
    End Sub

    ''' <summary>
    ''' As in the S grid, an empty grid needs BefSave(1) to succeed before the first row is added.
    ''' </summary>
    Private Sub dgvItemJ_Click(sender As Object, e As EventArgs) Handles dgvItemJ.Click
        If iStatus <= 1 Then Return
        If dgvItemJ.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        DetailJAdd()
    End Sub
#End Region

#Region "ActionBar"
    ''' <summary>
    ''' Adding a norm needs a tree row whose iItem is 7 or 8. Any other value shows the message
    ''' through the action bar and the status stays unchanged. On success the form enters status 2,
    ''' adds a tree entry and loads empty details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgbList.ActiveFilterEnabled = False
        Me.tabList.SelectedTabPage = Me.pageItem
        Dim row As DataRow = List.TreePosition()
        If row Is Nothing Then Exit Sub
        If Not ({7, 8}.Contains(CInt(row("iItem")))) Then
            With JS_Msg
                .Msg1 = "Mã này không phải (Bán) Thành phẩm. Nên không thể nhập định mức"
                .Msg2 = "This Item not is an product. You can not input norm."
            End With
            JS_ActionBar1.Msg = JS_Msg
            Exit Sub
        End If
        iStatus = 2
        List.TreeAdd()
        DetailLoad("")
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A sender Tag of "Deny" cancels the delete. After a successful TreeDel, the current NormBind
    ''' entry is removed when the row now at the tree position is a root, and then the tree is
    ''' reloaded.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.TreeDel Then
            Dim rowR As DataRow = List.TreePosition()
            If CBool(rowR("IsRoot")) Then List.NormBind.RemoveCurrent()
            TreeList()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Applies the same iItem 7/8 rule as Add. An item with no VerID yet has no norm to edit, so it
    ''' falls through to the add path (status 2, empty details). Otherwise status 3 keeps the loaded
    ''' details for editing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        Me.tabList.SelectedTabPage = Me.pageItem
        Dim row As DataRow = List.TreePosition()
        If row Is Nothing Then Exit Sub
        If Not ({7, 8}.Contains(CInt(row("iItem")))) Then
            With JS_Msg
                .Msg1 = "Mã này không phải (Bán) Thành phẩm. Nên không thể nhập định mức"
                .Msg2 = "This Item is not Product. You can not input Norm for it."
            End With
            JS_ActionBar1.Msg = JS_Msg
            Exit Sub
        End If
        If JS_IsNull(row("VerID"), "").Equals("") Then
            iStatus = 2
            List.TreeAdd()
            DetailLoad("")
            Exit Sub
        End If
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' The current MRowID is passed only when at most one list row is selected or the list page
        ' is shown. Otherwise it stays empty. ListPrt returns the session ID that NormPrint then
        ' uses.
        If (dgbList.GetSelectedRows.Count <= 1) OrElse (tabList.SelectedTabPage.Name.Equals(pageList.Name)) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgbList, MRowID)
        List.NormPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' The save order matters because DetailS, DetailJ and List reuse the session ID created for
    ''' DetailM. A failed step exits before the later ones run. The tree position is saved first so
    ''' that it can be restored after TreeList reloads the tree.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        Dim curPosition As Integer = List.TreeBind.Position

        With DetailM
            .SessionID = JS_NewID()
            If Not .DataSave() Then Exit Sub
        End With

        With DetailS
            .SessionID = DetailM.SessionID
            If Not .DataSave() Then Exit Sub
        End With

        With DetailJ
            .SessionID = DetailM.SessionID
            If Not .DataSave() Then Exit Sub
        End With

        With List
            .SessionID = DetailM.SessionID
            If .TreeSave() Then
                Dim row As DataRow = List.TreePosition()
                ' After saving a root norm, txtMRowID takes the value of txtTRowID, so both the
                ' reload and the entry bar message use that ID.
                If CBool(row("IsRoot")) Then txtMRowID.Text = txtTRowID.Text
                iStatus = 1
                TreeList()
                .TreeBind.Position = curPosition
                DetailLoad(txtTRowID.Text)
                With EntryBar
                    ' The entry bar is told about the save only when the transaction reports
                    ' IsMsg. It is passed this menu, the branch and MRowID.
                    If List.Trans.IsMsg Then
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                        .OnMsgClicked()
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Discards edits by returning to status 1 and reloading the tree and the details for the
    ''' current txtTRowID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        iStatus = 1
        TreeList()
        DetailLoad(txtTRowID.Text)
    End Sub
    ''' <summary>
    ''' Re-syncs the controls on each status change. The list, tree and find bar follow CanClose,
    ''' and the remark box follows its opposite. Add and Delete need status 1, Edit accepts 1 or
    ''' less, and all three need the menu permission and at least one NormList row.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        flpEntryBar.HidePopup()
        txtRemark.Enabled = Not CanClose
        dgcList.Enabled = CanClose
        TreeList1.Enabled = CanClose
        btnAP.Enabled = IIf(iStatus = 1, True, False)
        ' The color and size filters are turned off when the setup does not use those features.
        If Not JS_Common.SetupAP.IsColor Then cmbFColorID.Enabled = False
        If Not JS_Common.SetupAP.IsSize Then cmbFSizeID.Enabled = False

        JS_ActionBar1.AddEnable = iStatus = 1 AndAlso MenuAllow.IsAdd AndAlso List.NormList.Rows.Count > 0
        JS_ActionBar1.EditEnable = iStatus <= 1 AndAlso MenuAllow.IsEdit AndAlso List.NormList.Rows.Count > 0
        JS_ActionBar1.DelEnable = iStatus = 1 AndAlso MenuAllow.IsDel AndAlso List.NormList.Rows.Count > 0
        ' The version fields unlock only while editing, and only if SetupMM.IsNormVer is on.
        If iStatus > 1 Then
            cmbVerID.Enabled = SetupMM.IsNormVer
            cldVerDate1.Enabled = SetupMM.IsNormVer
        End If

        ' The three grids are editable only when iStatus is above 1. Filters and sorting are
        ' cleared on every change, so a sorted or filtered view does not carry over into the next
        ' status.
        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemJ
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        cmbFColorID.Focus()
    End Sub

    ''' <summary>
    ''' The Copy menu item runs only in status 1, so a copy cannot start during an add or edit.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim tagID As Object = Sender.Tag
        If tagID = "Copy" Then
            If iStatus <> 1 Then Exit Sub
            NormCopy()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current norm as a new one. Status 2 and TreeCopy set up a new tree entry, and
    ''' RowID is blanked on every row of the M, S and J tables so the copied rows carry no source
    ''' IDs. EndEdit commits each change to its row.
    ''' </summary>
    Private Sub NormCopy()
        Me.tabList.SelectedTabPage = Me.pageItem
        iStatus = 2
        List.TreeCopy()

        For i = 0 To DetailM.DataList.Rows.Count - 1
            DetailM.DataList.Rows(i).Item("RowID") = ""
            DetailM.DataList.Rows(i).EndEdit()
        Next

        For i = 0 To DetailS.DataList.Rows.Count - 1
            DetailS.DataList.Rows(i).Item("RowID") = ""
            DetailS.DataList.Rows(i).EndEdit()
        Next

        For i = 0 To DetailJ.DataList.Rows.Count - 1
            DetailJ.DataList.Rows(i).Item("RowID") = ""
            DetailJ.DataList.Rows(i).EndEdit()
        Next

    End Sub
#End Region

#Region "EntryBar"

    ''' <summary>
    ''' Puts EntryBar inside the flpEntryBar popup, which is anchored to the left of tabList and
    ''' slides in. It also wires the entry bar's button and status events. The popup closes on an
    ''' outside click by default.
    ''' </summary>
    Private Sub EntryBarLoad()
        With Me.EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
        End With

        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With flpEntryBar
            .Controls.Add(EntryBar)
            .Location = New Point(164, 0)
            .Name = "flpEntryBar"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Left
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' Stops an outside click from closing the popup while an entry bar button action runs.
    ''' ButtonAftClick switches this back on afterwards.
    ''' </summary>
    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        Me.flpEntryBar.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        Me.flpEntryBar.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
    End Sub

#End Region

End Class
