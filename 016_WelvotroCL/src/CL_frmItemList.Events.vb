' Handles the events of the item list form: browsing items in the grid, and adding, editing,
' saving, deleting and undoing rows through the List object. It also keeps the unit-of-measure
' fields consistent with each other. The iStatus field drives most handlers: 0 when there are no
' rows, 1 while browsing, 2 after Add and 3 after Edit, and most change handlers act only when it
' is above 1. The base unit cmbUMID1 is compared with cmbUMID2, cmbUMID3 and cmbUMID, each paired
' with a factor spinner, and FactorText rebuilds the readable conversion lines after units,
' factors or dialog results change. When shown modally the form works as a picker: it preloads a
' search from MenuAllow.EntryID and hands the chosen item ID back through the same field with
' DialogResult OK.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class CL_frmItemList
    Inherits JS_Form


    ''' <summary>
    ''' Rebuilds the three conversion texts against base unit cmbUMID1. Zero factors are first reset
    ''' to 1, so the reciprocal never divides by zero. A unit equal to the base gets an empty text.
    ''' Example: base "Box", cmbUMID2 "Pc" and nudFactor1 12 give "1 Box = 12.00 Pc; 1 Pc = 0.08
    ''' Box", because N2 rounds 1/12 to two decimals.
    ''' </summary>
    Private Sub FactorText()
        If nudFactor.Value = 0 Then nudFactor.Value = 1
        If nudFactor1.Value = 0 Then nudFactor1.Value = 1
        If nudFactor3.Value = 0 Then nudFactor3.Value = 1
        If cmbUMID1.Text.Equals(cmbUMID2.Text) Then
            txtFactor2.Text = ""
        Else
            Dim sTextFactor1 As String = "1 " & cmbUMID1.Text & " = " & nudFactor1.Value.ToString("N2") & " " & cmbUMID2.Text
            Dim sTextFactor2 As String = "1 " & cmbUMID2.Text & " = " & (1 / nudFactor1.Value).ToString("N2") & " " & cmbUMID1.Text
            txtFactor2.Text = sTextFactor1 & "; " & sTextFactor2
        End If
        If cmbUMID1.Text.Equals(cmbUMID3.Text) Then
            txtFactor3.Text = ""
        Else
            Dim sTextFactor1 As String = "1 " & cmbUMID1.Text & " = " & nudFactor3.Value.ToString("N2") & " " & cmbUMID3.Text
            Dim sTextFactor2 As String = "1 " & cmbUMID3.Text & " = " & (1 / nudFactor3.Value).ToString("N2") & " " & cmbUMID1.Text
            txtFactor3.Text = sTextFactor1 & "; " & sTextFactor2
        End If
        If cmbUMID1.Text.Equals(cmbUMID.Text) Then
            txtFactor.Text = ""
        Else
            Dim sTextFactor1 As String = "1 " & cmbUMID1.Text & " = " & nudFactor.Value.ToString("N2") & " " & cmbUMID.Text
            Dim sTextFactor2 As String = "1 " & cmbUMID.Text & " = " & (1 / nudFactor.Value).ToString("N2") & " " & cmbUMID1.Text
            txtFactor.Text = sTextFactor1 & "; " & sTextFactor2
        End If
    End Sub

    ''' <summary>
    ''' Applies the caller's preset item ID as the starting search: the find bar's default filters
    ''' are replaced with ItemID Like that value, the saved search for this menu is loaded, and the
    ''' search is run. It does nothing when no ID was passed or while a row is being added or
    ''' edited.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim oFind As New JS_Find With {
            .DataField = "ItemID",
            .DataFunc = "Like",
            .DataValue = MenuAllow.EntryID
        }
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(oFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the ID makes a repeated call exit at the first check; the same field later
        ' carries the chosen ID back to the caller.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Until IsShowed is set, each activation selects every page of tabList and, inside each, every
    ''' page of tabItem. It goes from last to first and pumps the message queue after each switch,
    ''' so it ends with the first page of both tab controls selected.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If IsShowed Then Exit Sub
        For i = (tabList.TabPages.Count - 1) To 0 Step -1
            tabList.SelectedTabPageIndex = i
            Application.DoEvents()
            For j = (tabItem.TabPages.Count - 1) To 0 Step -1
                tabItem.SelectedTabPageIndex = j
                Application.DoEvents()
            Next
        Next

        ' In modal use the preset search is applied and focus goes to the grid, so Enter or a
        ' double-click can pick a row straight away.
        If Modal Then
            Thrilldown()
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Grid layouts and combos are built before the find bar is loaded and data is bound. The
    ''' property page shows only for four CZID codes, and the create button only for three of them.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pageProp.Visible = {"CPC", "GPP", "TDP", "JSK"}.Contains(AP_Shared.SetupAD.CZID)
        btnCreate.Visible = {"CPC", "GPP", "JSK"}.Contains(AP_Shared.SetupAD.CZID)
        GridList()
        GridPro()
        LoadCombo()
        FindBarLoad()
        DataBind()

        ' Adds a Copy entry under the Add button of the action bar.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' While adding or editing, pending edits are written and ItemGrpChanged runs. If the ID box is
    ''' enabled, the ID is seeded with the group code followed by the group's SplitID column, e.g.
    ''' group "NL" with SplitID "-" gives "NL-".
    ''' </summary>
    Private Sub cmbItemGrpID_TextChanged(sender As Object, e As EventArgs) Handles cmbItemGrpID.TextChanged
        If iStatus > 1 Then
            List.ListWrite()
            ItemGrpChanged()
            If txtItemID.Enabled Then txtItemID.Text = cmbItemGrpID.Text & cmbItemGrpID.GetColumnValue("SplitID")
        End If
    End Sub

    ''' <summary>
    ''' Places the caret at the end of the ID with nothing selected, so typing appends to the seeded
    ''' group prefix instead of replacing it.
    ''' </summary>
    Private Sub txtItemID_GotFocus(sender As Object, e As EventArgs) Handles txtItemID.GotFocus
        If txtItemID.Enabled Then
            txtItemID.SelectionStart = txtItemID.Text.ToString().Length
            txtItemID.SelectionLength = 0
            txtItemID.SelectedText = ""
        End If
    End Sub

    ''' <summary>
    ''' In add or edit mode nothing runs. With no rows only the conversion texts are rebuilt; while
    ''' browsing, the properties of the displayed item are reloaded as well.
    ''' </summary>
    Private Sub txtItemID_TextChanged(sender As Object, e As EventArgs) Handles txtItemID.TextChanged
        If iStatus > 1 Then Exit Sub
        FactorText()
        If iStatus = 0 Then Exit Sub
        PropLoad()
    End Sub

    ''' <summary>
    ''' The unit is copied to the base unit only while cmbUMID1 is enabled, which ClickEdit turns
    ''' off for locked items. Decimals reset to 2.
    ''' </summary>
    Private Sub cmbUMID_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID.TextChanged
        If iStatus > 1 Then
            If cmbUMID1.Enabled Then
                cmbUMID1.Text = cmbUMID.Text
                nudiDecUM.Value = 2
                FactorText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new base unit resets units 2 and 3 to the same unit, with factor 1 and 2 decimals, so
    ''' their texts stay empty until they differ. nudFactor, which belongs to cmbUMID, is not reset
    ''' here.
    ''' </summary>
    Private Sub cmbUMID1_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID1.TextChanged
        If iStatus > 1 Then
            cmbUMID2.Text = cmbUMID1.Text
            cmbUMID3.Text = cmbUMID1.Text
            nudiDecUM1.Value = 2
            nudiDecUM2.Value = 2
            nudiDecUM3.Value = 2
            nudFactor1.Value = 1
            nudFactor3.Value = 1
            FactorText()
        End If
    End Sub

    ''' <summary>
    ''' A unit 2 equal to the base is forced to factor 1, since a unit converts to itself one to
    ''' one.
    ''' </summary>
    Private Sub cmbUMID2_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID2.TextChanged
        If iStatus > 1 Then
            nudiDecUM2.Value = 2
            If cmbUMID1.Text.Equals(cmbUMID2.Text) Then nudFactor1.Value = 1
            FactorText()
        End If
    End Sub

    Private Sub cmbUMID3_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID3.TextChanged
        If iStatus > 1 Then
            nudiDecUM3.Value = 2
            If cmbUMID1.Text.Equals(cmbUMID3.Text) Then nudFactor3.Value = 1
            FactorText()
        End If
    End Sub

    ''' <summary>
    ''' Decimal counts cascade along the chain cmbUMID → 1 → 2 → 3 wherever adjacent units are
    ''' equal. Setting nudiDecUM1 here can raise its own handler and pass the value further down.
    ''' </summary>
    Private Sub nudiDecUM_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM.ValueChanged
        If iStatus > 1 Then
            If cmbUMID.Text.Equals(cmbUMID1.Text) Then
                nudiDecUM1.Value = nudiDecUM.Value
            End If
        End If
    End Sub

    Private Sub nudiDecUM1_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM1.ValueChanged
        If iStatus > 1 Then
            If cmbUMID1.Text.Equals(cmbUMID2.Text) Then
                nudiDecUM2.Value = nudiDecUM1.Value
            End If
        End If
    End Sub

    Private Sub nudiDecUM2_ValueChanged(sender As Object, e As EventArgs) Handles nudiDecUM2.ValueChanged
        If iStatus > 1 Then
            If cmbUMID2.Text.Equals(cmbUMID3.Text) Then
                nudiDecUM3.Value = nudiDecUM2.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name column of the selected row and runs in every status.
    ''' </summary>
    Private Sub cmbiItem_TextChanged(sender As Object, e As EventArgs) Handles cmbiItem.TextChanged
        txtiItemName.Text = cmbiItem.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the item page; in modal use RowCellClick also closes the form
    ''' with that row.
    ''' </summary>
    Private Sub dgbList_DoubleClick(sender As Object, e As EventArgs) Handles dgbList.DoubleClick
        tabList.SelectedTabPage = pageItem
    End Sub

    ''' <summary>
    ''' Any new data source leaves add/edit mode: status becomes 1 with rows, 0 without.
    ''' </summary>
    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' In modal use Enter returns the current row's ID, read from the bound txtItemID, and closes
    ''' the dialog.
    ''' </summary>
    Private Sub dgbList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgbList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Modal Then
                MenuAllow.EntryID = txtItemID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgbList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        If e.Clicks > 1 Then
            If Modal Then
                MenuAllow.EntryID = txtItemID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the search with the bar's where clause. The filter panel auto-hides only when rows came
    ''' back, so an empty result leaves it open for refining.
    ''' </summary>
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
        If iStatus = 0 Then Exit Sub
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' The menu entry is chosen by the sender's Tag, read late-bound. "Update" opens the Excel
    ''' update dialog keyed on ItemID for CL_tblItemList, using a template table name built from
    ''' JS_OutputName, and re-runs the search on OK to show the changed rows.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim frm As New AP_frmExcelUpdate With {
                    .MenuAllow = MenuAllow.Clone,
                    .MenuID = MenuAllow.MenuID,
                    .GridID = MenuAllow.MenuID,
                    .ColPrimary = "ItemID",
                    .TblUpdate = "CL_tblItemList",
                    .TblTempl = ("z" & JS_OutputName & "_CL_tmpItemList")
                }
                If frm.ShowDialog() = DialogResult.OK Then
                    JS_FindBar1.Find()
                    JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                End If
                frm = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Returns the current ID whether or not the form is modal.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtItemID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' IsCalculating stops re-entry: when one factor handler sets another spinner, that spinner's
    ''' handler exits at once, so factors 1 and 3 don't feed each other in a loop.
    ''' </summary>
    Dim IsCalculating As Boolean
    Private Sub nudFactor_ValueChanged(sender As Object, e As EventArgs) Handles nudFactor.ValueChanged
        If iStatus > 1 Then
            ' A zero value is skipped here; FactorText would otherwise reset it to 1 at once.
            If nudFactor.Value = 0 Then Exit Sub
            If IsCalculating Then Exit Sub
            IsCalculating = True
            FactorText()
            IsCalculating = False
        End If
    End Sub

    ''' <summary>
    ''' Factor 1 is mirrored into the factors of units equal to unit 2. Example: Box→Pc 12 with unit
    ''' 3 also "Pc" sets nudFactor3 to 12 as well.
    ''' </summary>
    Private Sub nudFactor1_ValueChanged(sender As Object, e As EventArgs) Handles nudFactor1.ValueChanged
        If iStatus > 1 Then
            If nudFactor1.Value = 0 Then Exit Sub
            If IsCalculating Then Exit Sub
            IsCalculating = True
            If cmbUMID2.Text.Equals(cmbUMID3.Text) Then nudFactor3.Value = nudFactor1.Value
            If cmbUMID2.Text.Equals(cmbUMID.Text) Then nudFactor.Value = nudFactor1.Value
            FactorText()
            IsCalculating = False
        End If
    End Sub

    ''' <summary>
    ''' Factor 3 mirrors only into factor 1, and only when units 2 and 3 match; nudFactor is not
    ''' touched.
    ''' </summary>
    Private Sub nudFactor3_ValueChanged(sender As Object, e As EventArgs) Handles nudFactor3.ValueChanged
        If iStatus > 1 Then
            If nudFactor3.Value = 0 Then Exit Sub
            If IsCalculating Then Exit Sub
            IsCalculating = True
            If cmbUMID2.Text.Equals(cmbUMID3.Text) Then nudFactor1.Value = nudFactor3.Value
            FactorText()
            IsCalculating = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the barcode popup; the second barcode box and its save button are enabled only while
    ''' it is open.
    ''' </summary>
    Private Sub btnBarcode_Click(sender As Object, e As EventArgs) Handles btnBarcode.Click
        If flpBarcode.IsPopupOpen Then
            flpBarcode.HidePopup()
            txtBarcode2.Enabled = False
            btnBarSave.Enabled = False
        Else
            flpBarcode.ShowPopup()
            txtBarcode2.Enabled = True
            btnBarSave.Enabled = True
            txtBarcode2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' In add mode pending edits are written first, the group must pass validation, and
    ''' List.ListLast supplies the next ID. While browsing, a rename dialog receives the current ID
    ''' and the box's MaxLength and applies the new ID on OK. In edit mode the button does nothing.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        If iStatus = 2 Then
            List.ListWrite()
            If JS_ErrorValidate(cmbItemGrpID, "") Then Exit Sub
            txtItemID.Text = List.ListLast()
        ElseIf iStatus = 1 Then
            Dim frm As New AP.CL_frmReID With {
                .CLID = MenuAllow.MenuID,
                .CLName = Me.Text,
                .ID1 = txtItemID.Text,
                .MaxLen = txtItemID.Properties.MaxLength
            }
            If frm.ShowDialog() = DialogResult.OK Then txtItemID.Text = frm.ID2
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the Color, Size and Abc buttons below: confirm, show the wait form around a
    ''' List update, and on success remind the user to rerun the inventory balance update. The wait
    ''' form closes only after the alert is dismissed.
    ''' </summary>
    Private Sub btnIvm_Click(sender As Object, e As EventArgs) Handles btnIvm.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        If List.SetIvmAcct() Then JS_ShowAlert(Me, "Đã chỉnh tài khoản tồn kho, anh/chị cần chạy thêm lệnh: Cập nhật số dư hàng tồn kho.", "Thông báo . . .")
        JS_WaitFormClose()
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        If List.SetColor() Then JS_ShowAlert(Me, "Đã chỉnh Mã màu, anh/chị cần chạy thêm lệnh: Cập nhật số dư hàng tồn kho.", "Thông báo . . .")
        JS_WaitFormClose()
    End Sub

    Private Sub btnSize_Click(sender As Object, e As EventArgs) Handles btnSize.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        If List.SetSize() Then JS_ShowAlert(Me, "Đã chỉnh Mã size, anh/chị cần chạy thêm lệnh: Cập nhật số dư hàng tồn kho.", "Thông báo . . .")
        JS_WaitFormClose()
    End Sub

    Private Sub btnAbc_Click(sender As Object, e As EventArgs) Handles btnAbc.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        JS_WaitFormShow()
        If List.SetAbc() Then JS_ShowAlert(Me, "Đã chỉnh Mã Abc, anh/chị cần chạy thêm lệnh: Cập nhật số dư hàng tồn kho.", "Thông báo . . .")
        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Reversing units is skipped when unit 1 equals unit 2, since there is nothing to swap; the
    ''' texts are rebuilt after success.
    ''' </summary>
    Private Sub btnUM_Click(sender As Object, e As EventArgs) Handles btnUMR.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        If cmbUMID1.Text.Equals(cmbUMID2.Text) Then Exit Sub
        If List.ListUZ() Then
            FactorText()
            JS_ShowAlert(Me, "Đảo ngược đơn vị tính thành công.", "Thông báo . . .")
        End If
    End Sub

    ''' <summary>
    ''' Edits the base unit in a dialog that starts from factor 1.
    ''' </summary>
    Private Sub btnUM1_Click(sender As Object, e As EventArgs) Handles btnUM1.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        Dim frm As New CL_frmItemListUM With {
            .ItemID = txtItemID.Text,
            .ItemName = txtItemName1.Text,
            .UMID1 = cmbUMID1.Text,
            .UMID = cmbUMID1.Text,
            .Factor = 1,
            .iUMID = 1
        }
        ' The dialog returns all three units and the factors in row 0 of its table. They are
        ' copied back and the conversion text is rebuilt.
        If frm.ShowDialog() = DialogResult.OK Then
            ' Units are written before factors: in add/edit mode setting cmbUMID1 raises its
            ' handler, which resets units 2 and 3 and their factors. The factor lines that follow
            ' then overwrite those resets with the dialog's values.
            Dim dt As DataTable = frm.Data
            cmbUMID1.Text = dt.Rows(0)("UMID1")
            cmbUMID2.Text = dt.Rows(0)("UMID2")
            cmbUMID3.Text = dt.Rows(0)("UMID3")
            nudFactor.Value = dt.Rows(0)("Factor")
            nudFactor1.Value = dt.Rows(0)("Factor1")
            nudFactor3.Value = dt.Rows(0)("Factor3")
            FactorText()
        End If
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Edits unit 2 starting from factor 1. nudFactor is not copied back, unlike the base-unit
    ''' dialog.
    ''' </summary>
    Private Sub btnUM2_Click(sender As Object, e As EventArgs) Handles btnUM2.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        Dim frm As New CL_frmItemListUM With {
            .ItemID = txtItemID.Text,
            .ItemName = txtItemName1.Text,
            .UMID1 = cmbUMID1.Text,
            .UMID = cmbUMID2.Text,
            .Factor = nudFactor1.Value,
            .iUMID = 2
        }
        If frm.ShowDialog() = DialogResult.OK Then
            Dim dt As DataTable = frm.Data
            cmbUMID1.Text = dt.Rows(0)("UMID1")
            cmbUMID2.Text = dt.Rows(0)("UMID2")
            cmbUMID3.Text = dt.Rows(0)("UMID3")
            nudFactor1.Value = dt.Rows(0)("Factor1")
            nudFactor3.Value = dt.Rows(0)("Factor3")
            FactorText()
        End If
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Edits unit 3 starting from factor 3, copying back the same fields as the unit 2 dialog.
    ''' </summary>
    Private Sub btnUM3_Click(sender As Object, e As EventArgs) Handles btnUM3.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        Dim frm As New CL_frmItemListUM With {
            .ItemID = txtItemID.Text,
            .ItemName = txtItemName1.Text,
            .UMID1 = cmbUMID1.Text,
            .UMID = cmbUMID3.Text,
            .Factor = nudFactor3.Value,
            .iUMID = 3
        }
        If frm.ShowDialog() = DialogResult.OK Then
            Dim dt As DataTable = frm.Data
            cmbUMID1.Text = dt.Rows(0)("UMID1")
            cmbUMID2.Text = dt.Rows(0)("UMID2")
            cmbUMID3.Text = dt.Rows(0)("UMID3")
            nudFactor1.Value = dt.Rows(0)("Factor1")
            nudFactor3.Value = dt.Rows(0)("Factor3")
            FactorText()
        End If
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Recalculates stored quantities in unit 2; btnQtyUM3 does the same for unit 3.
    ''' </summary>
    Private Sub btnQtyUM2_Click(sender As Object, e As EventArgs) Handles btnQtyUM2.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        If List.ListQty2() Then JS_ShowAlert(Me, "Tính lại Số lượng ĐVT 2 thành công.", "Thông báo . . .")
    End Sub

    Private Sub btnQtyUM3_Click(sender As Object, e As EventArgs) Handles btnQtyUM3.Click
        If Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        If List.ListQty3() Then JS_ShowAlert(Me, "Tính lại Số lượng ĐVT 3 thành công.", "Thông báo . . .")
    End Sub

    ''' <summary>
    ''' Header buttons work only while browsing. "Bal" fills a fresh session with one row per
    ''' selected grid row, clears that session first, and shows balances for it if the save
    ''' succeeds. "Pic" opens pictures for the current item.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabItem.CustomHeaderButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Tag
            Case "Bal"
                Dim cls As New CZ_clsItemList With {.SessionID = JS_NewID()}
                cls.DataDel()
                For i = 0 To dgbList.GetSelectedRows.Count - 1
                    Dim dr1 As DataRow = dgbList.GetDataRow(dgbList.GetSelectedRows(i))
                    Dim dr2 As DataRow = cls.DataAdd()
                    dr2("ItemID") = dr1("ItemID")
                Next
                If cls.DataSave Then Func.AP_ShowItemBal(cls.SessionID, MenuAllow.MenuID)
                cls = Nothing
            Case "Pic"
                Dim frmPic As New CL_frmItemPic With {
                    .MenuAllow = MenuAllow.Clone,
                    .ItemID = txtItemID.Text
                }
                frmPic.ShowDialog(Me)
                frmPic = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The grid's active filter is turned off so it cannot hide the new row. Focus goes to the
    ''' group, because the group seeds the new ID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgbList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabItem.SelectedTabPage = pageBasic
        cmbItemGrpID.Focus()
    End Sub

    ''' <summary>
    ''' After a successful delete the row at PositionOld is removed and changes are accepted, so the
    ''' deletion is not left pending. The cursor stays on the same index, or moves to the last row.
    ''' Example: deleting index 4 of 5 rows leaves 4 rows; 4 is not below 4, so it moves to index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locked items keep their units: the three unit combos are disabled, and nothing here
    ''' re-enables them.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        List.ListEdit()
        iStatus = 3
        tabItem.SelectedTabPage = pageBasic
        If List.ListLocked Then
            cmbUMID1.Enabled = False
            cmbUMID2.Enabled = False
            cmbUMID3.Enabled = False
        End If
        txtItemName1.Focus()
        PropLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Save order: BefSave, then the properties are saved, then PropCheck (True aborts), then the
    ''' row itself. On success properties reload and the form returns to browsing. oRow refers to
    ''' the same List object.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        Dim oRow As CL_clsItemList = List
        If Not List.PropSave() Then Exit Sub
        If oRow.PropCheck() Then Exit Sub
        If oRow.ListSave() Then
            PropLoad()
            iStatus = 1
        End If
        oRow = Nothing
    End Sub

    ''' <summary>
    ''' In add mode the unsaved new row is removed and the status drops to 0 or 1. In edit mode
    ''' ListEdit is called again and the form returns to browsing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select
        ' If the binding already sits on PositionOld, only PropLoad runs directly; otherwise the
        ' binding is moved back to PositionOld.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            PropLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

End Class
