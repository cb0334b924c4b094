' Handles the quote form's grid, tab and header-control events. Item-grid edits copy lookup data
' into the row and send quantity, price, discount and VAT changes through CalcSM, whose
' IsCalculating flag keeps a recalculation from starting inside another. ShowingEditor limits
' which columns can be edited according to each row's iLocked level. The commission grid
' recalculates through SM_ComCalc, and IsCheckCom compares its total with the item grid's pre-VAT
' total. Most edit handlers do nothing while iStatus is 1 or less, and dgvList_DataSourceChanged
' resets iStatus to 0 or 1 whenever the list is rebound. Option Compare Text makes the = and Like
' string comparisons in this file case-insensitive, but .Equals is not affected.
Option Compare Text
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPivotGrid.PivotGridGroupInterval
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.SS
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository


Partial Public Class SM_frmQuote
    Inherits JS_Form

#Region "Item Event"
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        ' Changes made while iStatus is 1 or less, such as when a saved document is loaded into
        ' the grid, are ignored, so no lookup or recalculation runs.
        If iStatus <= 1 Then Exit Sub
        Dim r As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If r Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                ' The ItemID editor must be a JS_SearchX; its lookup row supplies the name, the
                ' four unit IDs, their decimal counts and the conversion factors copied below.
                Dim c As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If c Is Nothing Then Exit Sub
                Dim iVal As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim iRow As Object = c.GetRowByKeyValue(iVal)
                If iRow Is Nothing Then Exit Sub
                With r
                    .Item("ItemName1") = iRow.Item("ItemName1")

                    .Item("UMID") = iRow.Item("UMID")
                    .Item("UMID1") = iRow.Item("UMID1")
                    .Item("UMID2") = iRow.Item("UMID2")
                    .Item("UMID3") = iRow.Item("UMID3")
                    ' The row's VatID is filled from the lookup's VatID2 column, not from a column
                    ' named VatID.
                    .Item("VatID") = iRow.Item("VatID2")

                    .Item("iDecUM") = iRow.Item("iDecUM")
                    .Item("iDecUM1") = iRow.Item("iDecUM1")
                    .Item("iDecUM2") = iRow.Item("iDecUM2")
                    .Item("iDecUM3") = iRow.Item("iDecUM3")
                    .Item("Factor") = iRow.Item("Factor")
                    .Item("Factor1") = iRow.Item("Factor1")
                    .Item("Factor3") = iRow.Item("Factor3")

                    ' The item's store is copied only when no default store is configured, so a
                    ' set default is never replaced by the item's own store.
                    If AP_Shared.DefaultSM.StoreID.Equals("") Then .Item("StoreID") = iRow.Item("StoreID")
                End With

                'nếu bán với đơn vị Carton thì thay UnitUM = 0 để tính lại giá trên cot UnitUM
                If AP_Shared.SetupSM.IsUseSPM Then
                    ' The currency code and rate are set on CalcSM.OrglCalc before CalcAmt runs,
                    ' because the calculation reads them from there; UnitUM is zeroed first so the
                    ' price is derived again for the new item.
                    With r
                        .Item("UnitUM") = 0
                        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

                        CalcSM.CalcAmt(r, "UnitUM")
                    End With
                End If

                ItemNew(0)
            Case "StoreID", "ColorID", "SizeID", "UMID"
                ' For a StoreID change, this lookup only checks that the value exists;
                ' recalculation happens for the other three columns.
                Dim cBox As JS_ComboX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If cBox Is Nothing Then Exit Sub
                Dim iVal As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim iRow As Object = cBox.GetDataSourceRowByKeyValue(iVal)
                If iRow Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "ColorID", "SizeID", "UMID"
                        'nếu bán với đơn vị Carton thì thay UnitUM = 0 để tính lại giá trên cot UnitUM
                        If AP_Shared.SetupSM.IsUseSPM Then
                            With r
                                .Item("UnitUM") = 0
                                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value


                                CalcSM.CalcAmt(r, "UnitUM")

                            End With
                        End If
                End Select
            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3", "UnitUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat"
                ' Any runtime error jumps to ExitCalculating, and the normal path also falls
                ' through to it, so the IsCalculating flag is cleared either way.
                On Error GoTo ExitCalculating
                ' A change that arrives while a recalculation is already running returns here
                ' instead of starting a second one.
                If CalcSM.IsCalculating Then Exit Sub
                CalcSM.IsCalculating = True

                'nếu bán với đơn vị Carton thì thay UnitUM = 0 để tính lại giá trên cot UnitUM

                If AP_Shared.SetupSM.IsUseSPM AndAlso e.Column.Name.Equals("QtyUM") Then
                    r.Item("UnitUM") = 0
                End If

                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value


                CalcSM.CalcQty(r, e.Column.Name)


                ' Refreshing the footer totals matters because IsCheckCom reads the BaseAmtBefVat
                ' summary value.
                dgbItem.UpdateSummary()
                ItemNew(0)
ExitCalculating:
                CalcSM.IsCalculating = False
        End Select

    End Sub

    Private Sub dgvItem_RowCopied(ByVal sender As Object, ByVal e As EventArgs) _
Handles dgbItem.RowCopied, dgbOther.RowCopied

        ' The sender is treated as the newly copied DataRow. Clearing RowID and setting iLocked to
        ' 0 makes the copy a new, unlocked row that ShowingEditor does not restrict, and EndEdit
        ' commits both values.
        Dim r As DataRow = TryCast(sender, DataRow)
        With r
            .Item("RowID") = ""
            .Item("iLocked") = 0
            .EndEdit()
        End With
    End Sub

    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub

        ' On an empty item grid, BefSave(1) must succeed before a row is started; if it fails,
        ' nothing else happens.
        If dgbItem.RowCount = 0 Then
            If Not BefSave(1) Then Exit Sub
        End If

        ItemNew(0)

    End Sub

    Private Sub dgvOther_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
 Handles dgbOther.ButtonEditClick
        ' The remark dialog edits the focused cell's text. On OK, the result is written to both
        ' the grid editor and the DataRow so that the displayed value and the stored value agree.
        Dim r As DataRow = dgbOther.GetDataRow(dgbOther.FocusedRowHandle)
        If r Is Nothing Then Exit Sub

        Dim frm As New AP_Remark

        With frm
            .Remark = r.Item(dgbOther.FocusedColumn.Name)

            If .ShowDialog() = DialogResult.OK Then
                dgbOther.SetFocusedValue(.Remark)
                r.Item(dgbOther.FocusedColumn.Name) = .Remark
            End If
        End With
    End Sub

    Private Sub dgvOther_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbOther.RowCellClick
        ' The delivery-date dialog opens only on a left double-click in the DevDate column of a
        ' real row, while iStatus is exactly 1, cmbiClosed is "0" and the menu allows editing.
        If e.Clicks <> 2 Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        If Not cmbiClosed.Text.Equals("0") Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If Not MenuAllow.IsEdit Then Exit Sub
        If Not e.Button = MouseButtons.Left Then Exit Sub
        If Not New String() {"DevDate"}.Contains(e.Column.Name) Then Exit Sub
        Dim rDoc As DataRow = dgbOther.GetDataRow(e.RowHandle)
        Dim c As New AP_frmDevDate
        With c
            ' Both dates start at the row's current DevDate, and only the second one can be
            ' changed. Today is the lower limit, so a past date cannot be chosen. After OK,
            ' List.DevDate receives the updated row.
            .LtdDate1 = Today
            .LtdDate2 = New DateTime(2030, 12, 31)
            .DevDate1 = rDoc.Item("DevDate")
            .DevDate2 = rDoc.Item("DevDate")
            .Date1Enable = False

            If .ShowDialog() = DialogResult.OK Then
                rDoc.Item("DevDate") = .DevDate2
                List.DevDate(rDoc)
            End If
        End With

    End Sub
#End Region

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemNew(0)

    End Sub

    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter, Keys.Return
                ' Tab or Enter in the memo box moves focus into the item grid, with IsEnterFocus
                ' set before SetFocus.
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    Private Sub dgvItem_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) _
    Handles dgbItem.ShowingEditor

        'Bọc đoạn này để bỏ ra code cơ bản của form thì vẫn ok

        Dim r As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If r Is Nothing Then Exit Sub
        ' A row with iLocked of 0 or less skips every lock check. For example, iLocked 2 on ItemID
        ' cancels the edit, iLocked 1 on QtyUM allows it, and iLocked 2 on UnitUM depends on
        ' Frw.tChangeUnit() returning something other than 0.
        If r.Item("iLocked") <= 0 Then GoTo ExitGo

        Select Case dgbItem.FocusedColumn.Name
            Case "ItemID", "ColorID", "SizeID", "AbcID", "UMID"
                If r.Item("iLocked") > 1 Then GoTo ExitCancel
            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                If r.Item("iLocked") = 1 Then GoTo ExitGo
                If Frw.tChangeQty() = 0 Then GoTo ExitCancel
            Case "UnitUM", "OrglAmt", "BaseAmt"
                If r.Item("iLocked") = 1 Then GoTo ExitGo
                If Frw.tChangeUnit() = 0 Then GoTo ExitCancel
        End Select
ExitGo:

        Select Case dgbItem.FocusedColumn.Name
            Case "AbcID"
                ' The AbcID lookup is limited to entries whose ItemID is "" or equal to the row's
                ' item. For item X, this shows the general entries plus those for X.
                Dim cSearch As JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)

                cSearch.Filter = New InOperator("ItemID", New String() {"", r.Item("ItemID")})
        End Select

        Exit Sub
ExitCancel:
        e.Cancel = True

    End Sub
    Private Sub GridCom()
        dgcCom.Dock = DockStyle.Fill
        Dim gl As New JS_GridLayout
        With gl
            ' The saved layout for this grid is keyed by the menu ID with "C" appended.
            .GridID = MenuAllow.MenuID & "C"
            .GridView = dgvCom
            .Layout()
        End With

        With dgvCom
            ' Commission rows cannot be added, deleted or sorted from the grid; cells are edited
            ' in place and can be multi-selected.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Function IsCheckCom() As Boolean
        IsCheckCom = True

        dgvCom.ErrorReset()
        ' Changes are accepted before validation, and each row's errors are cleared so that only
        ' the ReceiverID check below can mark it.
        List.ComData.AcceptChanges()
        With List.ComData
            For i As Integer = 0 To .Rows.Count - 1
                With .Rows(i)
                    .ClearErrors()
                    '1. ReceiverID
                    If .Item("ReceiverID").Equals("") Then .SetColumnError("ReceiverID", "Ô (Cell) này bắt buộc nhập.")
                    If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With
            Next
            If .HasErrors Then IsCheckCom = False
        End With

        'BaseAmtBefVat: tổng cột tiền trước VAT
        Dim decAmount As Decimal = dgbItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue
        'BaseAmt tính commission: tổng cột tiền chưa VAT
        Dim decComAmt As Decimal = dgvCom.Columns("BaseAmt").SummaryItem.SummaryValue

        ' A zero commission total skips this check. For example, item total 1000 with commission
        ' total 900 fails, while 1000 and 1000 passes.
        If decComAmt <> 0 AndAlso decAmount <> decComAmt Then
            JS_Msg.Msg1 = "Doanh số Báo giá đã thay đổi. Anh/Chị phải tính lại Chi phí bán hàng."
            JS_Msg.Msg2 = "The sales amount has changed. Please recalculate the commission."
            JS_ActionBar1.Msg = JS_Msg

            IsCheckCom = False
        End If

        ' Any failure switches to the commission tab so the marked cells or the message are
        ' visible.
        If Not IsCheckCom Then tabDetail.SelectedTabPage = pageCom
    End Function

    Private Sub dgvCom_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvCom.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim r As DataRow = dgvCom.GetDataRow(e.RowHandle)
        If r Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ReceiverID"
                Dim c As JS_SearchX = TryCast(dgvCom.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If c Is Nothing Then Exit Sub
                Dim iVal As String = dgvCom.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim iRow As Object = c.GetRowByKeyValue(iVal)
                If iRow Is Nothing Then Exit Sub

                With r
                    ' The receiver's name comes from the lookup's ObjectName1 column.
                    .Item("ReceiverName") = iRow.Item("ObjectName1")
                End With
            Case "UnitCom1", "UnitCom2", "PerCom", "ComAmt"
                ' CalcCom recalculates the row from the column that changed. The summary is then
                ' refreshed so the BaseAmt total that IsCheckCom reads is current.
                Dim c As New SM_ComCalc
                With c
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True

                    .CalcCom(r, e.Column.Name)

                End With
                dgvCom.UpdateSummary()
                c.IsCalculating = False
        End Select
    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Thrilldown runs every time the form is activated, not only the first time.
        Thrilldown()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Each page of the three tab controls is selected once, from last to first, so every
        ' control ends with its first page selected.
        For j As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = j
            For i As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = i
            Next

            For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The transaction settings for this menu are loaded and shared with List before any grid
        ' is built.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        ' The grids are configured first, lookup and combo data are loaded next, and binding comes
        ' last, after both are ready.
        GridList()
        GridItem()
        GridOther()
        GridCom()

        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        ComboLoad()

        FindBarLoad()

        DataBind()

        ' These two text boxes stay bound but take no visible space.
        txtMRowID.Width = 0
        txtDevAddrID.Width = 0

        'Sao chép phiếu có sẵn
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy",
                                  My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtMRowID.TextChanged
        ' The detail reloads only when not editing and only while the document page is shown, so
        ' moving through the list on the list page, or during an edit, does not reload it.
        If iStatus >= 2 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad(False)
        ControlLock()
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) _
    Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies on the list page only when not editing; on the document
                ' page it is always turned off.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                ControlLock()
        End Select
    End Sub


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles dgvList.DataSourceChanged
        ' The list is marked 1 when it has rows and 0 when it is empty, which also ends any edit
        ' state.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) _
    Handles dgvList.CustomDrawCell
        ' QuoteID cells are colored according to each row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "QuoteID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
Handles slkObjectID.EditValueChanged
        ' The customer name is always refreshed. The customer's payment terms, currency, address,
        ' phone and staff become defaults only while editing.
        txtObjectName1.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Exit Sub

        cmbPaymentID.Text = slkObjectID.GetColumnValue("PaymentID", "")
        cmbOrglID.Text = slkObjectID.GetColumnValue("OrglID", "")

        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")

        ' The customer's own staff is used only when no default staff is configured.
        If AP_Shared.DefaultSM.StaffID.Equals("") Then
            slkStaffID.Text = JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
        End If


    End Sub


    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) _
            Handles cmbOrglID.TextChanged
        ' For "VND" the rate box is always disabled. For any other currency it is enabled unless
        ' CanClose is true.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        If iStatus <= 1 Then Exit Sub
        ' Outside edit states the stored rate is kept; while editing, the currency's FixedRate
        ' replaces it.
        nudOrglRate.Value = CDec(cmbOrglID.GetColumnValue("FixedRate"))
    End Sub

    Private Sub slkStaffID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkStaffID.EditValueChanged
        txtStaffName.Text = slkStaffID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
Handles cmbiApp.TextChanged
        ' The code name is shown next to the approval code, and below next to the closed code.
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

End Class
