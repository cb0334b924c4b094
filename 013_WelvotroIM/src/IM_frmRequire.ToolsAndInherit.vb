' Fills and manages the item grid of the require form from several sources: a balance view, an
' Excel import, inheritance from another entry, a multi-item picker, barcode scans, and source
' documents (SO, PO, MO/OO, EO and OSS) picked in lookup dialogs or typed into ID boxes. Each
' source handler first sets List.SessionID and then calls a matching *_Load routine. That routine
' fetches header and item data into List, rebinds dgcItem to List.ItemBind, stamps a default
' StoreID and reruns quantity calculation row by row. Handlers that open dialogs turn off the
' tools flyout's close-on-outer-click while the dialog runs and turn it back on afterwards.
Option Compare Text

Imports Welvotro.Libs

Partial Public Class IM_frmRequire
    Inherits JS_Form

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' When iStatus is above 1, the current grid items are saved under a freshly generated
        ' session ID and that ID is handed to the balance view; if the save fails, nothing is
        ' shown. Otherwise the entry's row ID from txtMRowID is used as the session.
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        flpTools.Options.CloseOnOuterClick = False

        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Excel import is allowed only when iStatus is above 1 and no transaction type is chosen
        ' in cmbTransRQ.
        If iStatus <= 1 Then Exit Sub
        If Not cmbTransRQ.Text.Equals("") Then Exit Sub

        ' Any runtime error jumps to L0 so the flyout's outer-click closing is still restored and
        ' the error is shown.
        On Error GoTo L0
        flpTools.Options.CloseOnOuterClick = False

        ' The import dialog is given "ISD.xlsx" as its Excel name; List.ItemExcel is called only
        ' when the dialog returns OK.
        Dim oForm As New AP_ImportExcel With {.Excel = "ISD.xlsx"}
        If oForm.ShowDialog() = DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()

            List.ItemExcel() : dgcItem.DataSource = List.ItemBind

            JS_Funs.JS_WaitFormClose()
        End If
L0:
        flpTools.Options.CloseOnOuterClick = True
        ' The normal path also falls through to L0, where Err.Number is 0 and nothing more
        ' happens; after a failure, the wait form is closed in case it was opened before the
        ' error.
        If Err.Number <> 0 Then JS_Funs.JS_WaitFormClose() : MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        ' BefSave(1) must pass before another entry can be inherited.
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim oForm As New AP.AP_frmItemInherit
        With oForm
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The chosen entry ID becomes the session and is also written to txtMemo2, while
                ' the dialog's DataID selects what Inherit_Load copies in.
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                Call Inherit_Load(.DataID)
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        ' Same guards as the Excel import, plus an existing ItemData table, because the loop below
        ' indexes into its rows.
        If iStatus <= 1 Then Exit Sub
        If Not cmbTransRQ.Text.Equals("") Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        ' Unlike btnExcel, an error here goes to L0 only to restore the flyout; no message is
        ' shown.
        On Error GoTo L0
        Dim oForm As New AP.AP_frmItemMulti : With oForm
            ' The picker's list, filter and menu IDs are all set to "CLI", and the expression
            ' below is passed as its Except value.
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem>0)"

            If oForm.ShowDialog = DialogResult.OK Then
                With .SelectedList
                    For i = 0 To .Count - 1
                        ' ItemNew appends a row, and the new item ID is written through the grid
                        ' at the handle of the last data index so the grid's cell-change handling
                        ' runs for it.
                        ItemNew()
                        dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", .Item(i))
                    Next
                End With

                ' After the selected items are appended, JS_DelRow runs on ItemData with the
                ' ItemID column and an empty value, the same call the barcode handler makes around
                ' each scan.
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If

            .Dispose()
        End With
L0:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnOSS_Click(sender As Object, e As EventArgs) Handles btnOSS.Click
        If Not BefSave(1) Then Exit Sub
        ' OSS import also requires slkTransIV to be "IT"; any other value leaves the handler
        ' silently.
        If Not slkTransIV.Text.Equals("IT") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim oForm As New IM_frmRequireOSS With {
            .TransID2 = MenuAllow.MenuID, .ObjectID = slkObjectID.Text,
            .PODate = cldDocumentDate.DateTime}

        With oForm
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The selected entry ID goes to txtPOID, but OSS_Load reads items only through the
                ' dialog's SessionID and fetches no header.
                txtPOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                Call OSS_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
#Region "Import Data"
    Private Sub btnSOID_Click(sender As Object, e As EventArgs) Handles btnSOID.Click
        ' Or, not OrElse, is used, so both combos are validated and both can be flagged in a
        ' single click even when the first already fails.
        If JS_Funs.JS_ErrorValidate(cmbTransRQ, "") Or JS_Funs.JS_ErrorValidate(slkTransIV, "") Then Exit Sub
        If Not cmbTransRQ.Text.Equals("SO") Then Exit Sub
        If JS_Funs.JS_ErrorValidate(txtSOID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtSOID.Text
        Call SO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnPOID_Click(sender As Object, e As EventArgs) Handles btnPOID.Click
        If JS_Funs.JS_ErrorValidate(cmbTransRQ, "") Or JS_Funs.JS_ErrorValidate(slkTransIV, "") Then Exit Sub
        If Not cmbTransRQ.Text.Equals("PO") Then Exit Sub
        If JS_Funs.JS_ErrorValidate(txtPOID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtPOID.Text
        Call PO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        If JS_Funs.JS_ErrorValidate(cmbTransRQ, "") Or JS_Funs.JS_ErrorValidate(slkTransIV, "") Then Exit Sub
        If Not (cmbTransRQ.Text.Equals("MO") Or cmbTransRQ.Text.Equals("OO")) Then Exit Sub
        If JS_Funs.JS_ErrorValidate(txtMOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtMOID.Text
        Call MO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnEOID_Click(sender As Object, e As EventArgs) Handles btnEOID.Click
        If JS_Funs.JS_ErrorValidate(cmbTransRQ, "") Or JS_Funs.JS_ErrorValidate(slkTransIV, "") Then Exit Sub
        If Not cmbTransRQ.Text.Equals("EO") Then Exit Sub
        If JS_Funs.JS_ErrorValidate(txtEOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtEOID.Text
        Call EO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtSOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        If Not cmbTransRQ.Text.Equals("SO") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        ' The lookup dialog depends on the menu: "IS" opens the SSI lookup and every other menu
        ' opens the RST lookup, but both feed the same SO_Load.
        If MenuAllow.MenuID.Equals("IS") Then
            Dim oForm As New IM_frmRequireSSI With {.ObjectID = slkObjectID.Text, .SODate = cldDocumentDate.DateTime}
            With oForm
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtSOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                    Call SO_Load()
                End If
            End With
        Else
            Dim oForm As New IM_frmRequireRST With {.ObjectID = slkObjectID.Text, .SODate = cldDocumentDate.DateTime}
            With oForm
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtSOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                    Call SO_Load()
                End If
            End With
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtPOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPOID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        If Not cmbTransRQ.Text.Equals("PO") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        ' Menu "IR" opens the RPI lookup and every other menu opens SPT; in both cases the result
        ' is loaded by PO_Load.
        If MenuAllow.MenuID.Equals("IR") Then
            Dim oForm As New IM_frmRequireRPI With {.ObjectID = slkObjectID.Text, .PODate = cldDocumentDate.DateTime}
            With oForm
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                    Call PO_Load()
                End If
            End With
        Else
            Dim oForm As New IM_frmRequireSPT With {.ObjectID = slkObjectID.Text, .PODate = cldDocumentDate.DateTime}
            With oForm
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                    Call PO_Load()
                End If
            End With
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        If Not cmbTransRQ.Text.Equals("MO") AndAlso Not cmbTransRQ.Text.Equals("OO") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        ' The pressed button's Tag picks the path, and under Option Compare Text this Select Case
        ' compares case-insensitively. A Tag other than MO1 or MO2 does nothing apart from
        ' toggling the flyout.
        Select Case e.Button.Tag
            Case "MO1"
                Dim oForm As New IM_frmRequireCMO
                With oForm
                    ' The MO1 path gives the dialog MenuAllow.Clone together with the transaction
                    ' codes, and it loads the result through CM_Load rather than MO_Load.
                    .MenuAllow = MenuAllow.Clone

                    .TransID1 = cmbTransRQ.Text
                    .TransID2 = MenuAllow.MenuID : .TransIV = slkTransIV.Text
                    .ObjectID = slkObjectID.Text : .MODate = cldDocumentDate.DateTime

                    If .ShowDialog(Me) = DialogResult.OK Then
                        txtMOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                        Call CM_Load()
                    End If
                End With

            Case "MO2"
                ' Under MO2 the dialog is chosen by the slkTransIV pair (ME/OE, MI/OI, MF/OF, OT);
                ' any other TransIV value opens no dialog.
                If {"ME", "OE"}.Contains(slkTransIV.Text) Then
                    Dim oForm As New IM_frmRequireSME
                    With oForm
                        .TransID1 = cmbTransRQ.Text : .TransIV = slkTransIV.Text
                        .ObjectID = slkObjectID.Text : .MODate = cldDocumentDate.DateTime

                        If .ShowDialog(Me) = DialogResult.OK Then
                            txtMOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                            Call MO_Load()
                        End If
                    End With
                ElseIf {"MI", "OI"}.Contains(slkTransIV.Text) Then
                    Dim oForm As New IM_frmRequireSMI
                    With oForm
                        .TransID1 = cmbTransRQ.Text : .TransIV = slkTransIV.Text
                        .ObjectID = slkObjectID.Text : .MODate = cldDocumentDate.DateTime

                        If .ShowDialog(Me) = DialogResult.OK Then
                            txtMOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                            Call MO_Load()
                        End If
                    End With
                ElseIf {"MF", "OF"}.Contains(slkTransIV.Text) Then
                    Dim oForm As New IM_frmRequireSMF
                    With oForm
                        .TransID1 = cmbTransRQ.Text : .TransIV = slkTransIV.Text
                        .ObjectID = slkObjectID.Text : .MODate = cldDocumentDate.DateTime

                        If .ShowDialog(Me) = DialogResult.OK Then
                            txtMOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                            Call MO_Load()
                        End If
                    End With
                ElseIf {"OT"}.Contains(slkTransIV.Text) Then
                    Dim oForm As New IM_frmRequireSOT
                    With oForm
                        ' The OT dialog receives only the object and date, with no TransID1 or
                        ' TransIV.
                        .ObjectID = slkObjectID.Text : .MODate = cldDocumentDate.DateTime

                        If .ShowDialog(Me) = DialogResult.OK Then
                            txtMOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                            Call MO_Load()
                        End If
                    End With
                End If
        End Select

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtEOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtEOID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        If Not cmbTransRQ.Text.Equals("EO") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' slkObjectID is passed to the EO lookup as its DepartID, not as an ObjectID.
        Dim oForm As New IM_frmRequireGEO With {.TransID2 = MenuAllow.MenuID, .DepartID = slkObjectID.Text, .EODate = cldDocumentDate.DateTime}
        With oForm
            If .ShowDialog(Me) = DialogResult.OK Then
                txtEOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
                Call EO_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
#Region "Key Down"
    Private Sub txtEOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnEOID_Click(btnEOID, New EventArgs)
    End Sub

    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs)
    End Sub

    Private Sub txtPOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnPOID_Click(btnPOID, New EventArgs)
    End Sub

    Private Sub txtSOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnSOID_Click(btnSOID, New EventArgs)
    End Sub
#End Region
#Region "Load Data"
    ''' <summary>
    ''' Inheritance rebinds the grid to the items copied for the given DataID and, unlike the
    ''' document loads, neither stamps a StoreID nor reruns quantity calculation.
    ''' </summary>
    Private Sub Inherit_Load(_DataID As String)
        JS_Funs.JS_WaitFormShow()
        List.ItemIhr(_DataID) : dgcItem.DataSource = List.ItemBind
        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub SO_Load()
        JS_Funs.JS_WaitFormShow()
        ' The header is read using the SO number in txtSOID before the items are read, and the
        ' grid is rebound right after the item fetch.
        List.InfoSO_Get(txtSOID.Text)
        List.ItemSO_Get() : dgcItem.DataSource = List.ItemBind
        ' The default store comes from the StoreID column of slkIEmodeID's selected row, with ""
        ' when there is none. For example, "K01" is written into every item row, while "" leaves
        ' each row's own StoreID unchanged.
        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            ' IsCalculating is set only for the length of each CalcQty call, which runs with
            ' QtyUM1 as its column, and is cleared after every row.
            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(oRow, "QtyUM1")
            QtyCalc.IsCalculating = False
        Next
        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub PO_Load()
        JS_Funs.JS_WaitFormShow()
        ' The same pattern as SO_Load, with the header read from the number in txtPOID.
        List.InfoPO_Get(txtPOID.Text)
        List.ItemPO_Get() : dgcItem.DataSource = List.ItemBind
        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(oRow, "QtyUM1")
            QtyCalc.IsCalculating = False
        Next
        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub MO_Load()
        JS_Funs.JS_WaitFormShow()
        ' MO and OO documents read the header from the number in txtMOID and the items through
        ' ItemMO_Get1.
        List.InfoMO_Get(txtMOID.Text)
        List.ItemMO_Get1() : dgcItem.DataSource = List.ItemBind
        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(oRow, "QtyUM1")
            QtyCalc.IsCalculating = False
        Next
        JS_Funs.JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Used only by the MO1 lookup. It shares the MO header fetch but reads items with ItemCM_Get
    ''' and rebinds the grid only after the row loop.
    ''' </summary>
    Private Sub CM_Load()
        JS_Funs.JS_WaitFormShow()
        List.InfoMO_Get(txtMOID.Text)
        List.ItemCM_Get()

        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            ' Unlike the other loads, CalcQty runs here without IsCalculating being set.
            QtyCalc.CalcQty(oRow, "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemBind
        JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub EO_Load()
        JS_Funs.JS_WaitFormShow()
        ' The header is read from the number in txtEOID before the items.
        List.InfoEO_Get(txtEOID.Text)

        List.ItemEO_Get() : dgcItem.DataSource = List.ItemBind
        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(oRow, "QtyUM1")
            QtyCalc.IsCalculating = False
        Next
        JS_Funs.JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' No header is fetched; items come only from the session ID that btnOSS set.
    ''' </summary>
    Private Sub OSS_Load()
        JS_Funs.JS_WaitFormShow()

        List.ItemOSS_Get() : dgcItem.DataSource = List.ItemBind
        Dim _StoreID As String = slkIEmodeID.GetColumnValue("StoreID", "")
        For Each oRow As DataRow In List.ItemData.Rows
            If Not _StoreID.Equals("") Then
                oRow("StoreID") = _StoreID
            End If

            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(oRow, "QtyUM1")
            QtyCalc.IsCalculating = False
        Next
        JS_Funs.JS_WaitFormClose()
    End Sub
#End Region
#Region "Barcode"
    Private Sub BarcodeButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' Barcode entry uses the same guards as the Excel import and also requires BefSave(1) and
        ' an existing ItemData table.
        If iStatus <= 1 Then Exit Sub
        If Not cmbTransRQ.Text.Equals("") Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub

        flpBarcode.Options.CloseOnOuterClick = False
        ' The header button toggles the barcode popup: a second click hides it, and only an
        ' opening click sets up the scanner.
        If flpBarcode.IsPopupOpen() Then
            flpBarcode.HidePopup()
        Else
            flpBarcode.ShowPopup() : With BarScan1
                .EnableEntry = True
                .BranchID = cmbBranchID.Text
                ' The scanner is given the branch from cmbBranchID and the transaction ID of
                ' List.Trans, and then takes focus.
                .TransID2 = List.Trans.TransID
                .Setfocus()
            End With
        End If
        flpBarcode.Options.CloseOnOuterClick = True
    End Sub

    Private Sub AP_ucBarcode1_Barcode() Handles BarScan1.ItemLoad
        ' A scan that resolved to no item is ignored.
        If BarScan1.ItemID.Equals("") Then Exit Sub

        JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
        Dim oRow As DataRow = ItemNew()

        oRow("ItemID") = BarScan1.ItemID
        oRow("ColorID") = BarScan1.ColorID
        oRow("SizeID") = BarScan1.SizeID
        oRow("AbcID") = BarScan1.AbcID
        oRow("QtyUM1") = BarScan1.QtyUM1
        oRow("QtyUM2") = BarScan1.QtyUM2
        oRow("QtyUM3") = BarScan1.QtyUM3

        With dgvItem
            ' The grid handle of the last data row is focused so that the cell writes below apply
            ' to the row just added.
            Dim rIndex As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
            .FocusedRowHandle = rIndex
            .SetRowCellValue(rIndex, "ItemID", BarScan1.ItemID)

            ' Only the first unit column whose unit is "KG", checked in the order UMID1, UMID2,
            ' UMID3, has its scanned quantity rewritten through the grid; if no unit is "KG", only
            ' the ItemID goes through the grid.
            If oRow("UMID1").Equals("KG") Then
                .SetRowCellValue(rIndex, "QtyUM1", BarScan1.QtyUM1)
            ElseIf oRow("UMID2").Equals("KG") Then
                .SetRowCellValue(rIndex, "QtyUM2", BarScan1.QtyUM2)
            ElseIf oRow("UMID3").Equals("KG") Then
                .SetRowCellValue(rIndex, "QtyUM3", BarScan1.QtyUM3)
            End If

            ' The editor opened by the cell writes is closed, so focus stays on the scanner and
            ' not in the grid.
            .IsEnterFocus = False : .HideEditor()
        End With
        ' Runs the same cleanup again after the grid writes.
        JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
    End Sub
#End Region
#Region "Print"
    Private Sub dgvList_MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.MenuClick
        ' sender is late-bound; a negative RowIndex means no list row was under the menu, so
        ' nothing is printed.
        If sender.RowIndex < 0 Then Exit Sub
        Dim oRow As DataRow = dgvList.GetDataRow(sender.RowIndex)

        ' Report parameters take the report ID from the menu item's Tag, a fresh session ID, the
        ' document date as Date1, and the branch and document ID of the clicked row. OptionText
        ' reuses the EntryID set earlier in the same initializer, giving the form title followed
        ' by that ID.
        Dim oPara As New JS_ParaFR With {
            .ReportID = sender.Tag, .SessionID = JS_Funs.JS_NewID, .PeriodID = JS_PeriodID, .Date1 = cldDocumentDate.DateTime, .Date2 = JS_EndDate,
            .BranchID = oRow("BranchID"), .EntryID = oRow("DocumentID"), .iData = 1, .iFilter = 0, .iReport = 1, .iReturn = Frw.vPrintMenu(), .IsChecked = False, .IsBranch = False, .IsReturn = False, .CanPrt = MenuAllow.IsPrt,
            .OptionText = Me.Text & ": " & .EntryID}

        ' Only the "IM42" tag prints. Menu "IS" uses RStrial42 and every other menu uses
        ' RStrial43; other tags do nothing.
        Select Case sender.Tag
            Case "IM42"
                If MenuAllow.MenuID.Equals("IS") Then
                    IM_Print.RStrial42(oPara)
                Else
                    IM_Print.RStrial43(oPara)
                End If
        End Select
    End Sub
#End Region
End Class
