' Handlers on this form fill the shared item table List.ItemData from several sources: barcode
' scans, issue/receipt entries, identity-scan sessions, inherited entries and Excel imports. After
' each load they rebind the export and import grids to List.ItemExp and List.ItemImp. Each loader
' points List.SessionID at the source before calling a List method, since those methods read the
' session rather than taking it as an argument. The RS, SB and inherit loaders then copy account,
' job, project and cost defaults from slkIEmodeID1 (export) or slkIEmodeID2 (import) onto the
' rows. Most actions check iStatus, and dialogs opened from a popup switch its CloseOnOuterClick
' off until they return. Option Compare Text makes Select Case string matches case-insensitive,
' while the .Equals and .Contains calls stay case-sensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.CL
Imports Welvotro.SVR

Partial Public Class IM_frmAlter
    Inherits JS_Form

#Region "Barcode"
    ''' <summary>
    ''' Only "IR" and "IS" entries are handled. The entry is loaded only when the scanner tag and
    ''' transaction agree: "Exp" with "IS" or "Imp" with "IR". Any other pairing leaves the item
    ''' table cleared and empty.
    ''' </summary>
    Private Sub BarScan1_EntryLoad() Handles BarScan1.EntryLoad
        If {"IR", "IS"}.Contains(BarScan1.TransID1) Then
            List.SessionID = BarScan1.EntryID
            List.ItemData.Rows.Clear()
            If BarScan1.Tag.Equals("Exp") AndAlso BarScan1.TransID1.Equals("IS") Then
                txtISID.Text = BarScan1.EntryID
                RS_Load("IS")
            ElseIf BarScan1.Tag.Equals("Imp") AndAlso BarScan1.TransID1.Equals("IR") Then
                txtIRID.Text = BarScan1.EntryID
                RS_Load("IR")
            End If

            ' Runs after RS_Load so the loaded lines keep their item details but start at zero.
            ' Later scans in BarScan1_Barcode then add into them; for example, a loaded line with
            ' QtyUM1 10 becomes 0, and two scans of 1 bring it to 2.
            EntryClear()
        End If
    End Sub

    ''' <summary>
    ''' Zeroes the three quantity columns on every row without calling AcceptChanges, so the rows
    ''' stay marked as modified.
    ''' </summary>
    Private Sub EntryClear()
        For Each _row As DataRow In List.ItemData.Rows
            _row("QtyUM1") = 0
            _row("QtyUM2") = 0
            _row("QtyUM3") = 0
        Next
    End Sub

    ''' <summary>
    ''' Ignores scans with an empty ItemID. When an entry is loaded (EntryID not empty), each scan
    ''' adds into a matching row of that entry. With no entry loaded, each scan appends a new line
    ''' to the export or import grid according to BarScan1.Tag.
    ''' </summary>
    Private Sub BarScan1_Barcode() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        Dim _Item As DataRow
        If Not BarScan1.EntryID.Equals("") Then
            'Them vao hang cu
            List.ItemData.AcceptChanges()
            For Each _Item In List.ItemData.Rows
                With BarScan1
                    ' Rows match on ItemID alone, and the first matching row handles the scan.
                    If _Item("ItemID").Equals(.ItemID) = False Then Continue For
                    ' A scan that carries an IdentityID, on a row whose QtyUM1 is already nonzero,
                    ' becomes a separate copied line. Otherwise the matched row takes the scan's
                    ' identifiers and its quantities grow by the scanned amounts. Example: a row
                    ' at 0 scanned with identity A and quantity 1 becomes A/1; a second scan with
                    ' identity B adds a new B/1 line. Scans without identity of 2 and 3 sum to 5.
                    If Not .IdentityID.Equals("") AndAlso _Item("QtyUM1") <> 0 Then
                        Dim _newRow As DataRow = List.ItemData.NewRow
                        ' The copy keeps every other column of the matched row, such as accounts
                        ' and prices; only the lines below are replaced.
                        JS_Data.JS_CopyRow(_Item, _newRow)

                        _newRow("IdentityID") = .IdentityID
                        _newRow("StoreID") = .StoreID
                        _newRow("LocalID") = .LocalID
                        _newRow("ItemID") = .ItemID
                        _newRow("ColorID") = .ColorID
                        _newRow("SizeID") = .SizeID
                        _newRow("AbcID") = .AbcID

                        _newRow("QtyUM1") = .QtyUM1
                        _newRow("QtyUM2") = .QtyUM2
                        _newRow("QtyUM3") = .QtyUM3


                        List.ItemData.Rows.Add(_newRow)
                    Else

                        _Item("IdentityID") = .IdentityID
                        _Item("StoreID") = .StoreID
                        _Item("LocalID") = .LocalID
                        _Item("ItemID") = .ItemID
                        _Item("ColorID") = .ColorID
                        _Item("SizeID") = .SizeID
                        _Item("AbcID") = .AbcID

                        ' The quantity columns are Object values, so these additions are
                        ' late-bound.
                        _Item("QtyUM1") += .QtyUM1
                        _Item("QtyUM2") += .QtyUM2
                        _Item("QtyUM3") += .QtyUM3

                    End If
                    JS_ActionBar1.MsgClear()
                    ' Leaving at the first match stops the For Each before a row added to the
                    ' collection is enumerated. It also skips the empty-row cleanup at the end of
                    ' the method.
                    Exit Sub
                End With
            Next
            ' Reached only when no row of the loaded entry has the scanned ItemID. The scan is
            ' then dropped and a message is shown.
            JS_ActionBar1.MsgSet = "Không tìm thấy Mã trong danh sách mặt hàng."
        Else
            ' Removes lines with an empty ItemID before appending, so blank placeholder lines do
            ' not pile up ahead of the new one.
            JS_Data.JS_DelRow(List.ItemData, "ItemID", "", JS_Enum.CompareDeCimal)

            Dim _newRow As DataRow
            ' Passes False for the "Exp" tag and True for any other tag, matching the grid chosen
            ' just below.
            If BarScan1.Tag.Equals("Exp") Then
                _newRow = ItemAddRow(False)
            Else
                _newRow = ItemAddRow(True)
            End If

            If BarScan1.Tag.Equals("Exp") Then
                With dgvExp
                    ' Takes the last row of the view as the line ItemAddRow just created. ItemID
                    ' and QtyUM1 are written through the view, so the grid's cell-change handling
                    ' runs as it would for typed input.
                    Dim rowHandle As Integer = .GetRowHandle(.RowCount - 1)
                    .FocusedRowHandle = rowHandle
                    .SetRowCellValue(rowHandle, "ItemID", BarScan1.ItemID)
                    .SetRowCellValue(rowHandle, "QtyUM1", BarScan1.QtyUM1)

                    .IsEnterFocus = False
                    ' Closes any open cell editor so it cannot write its old text back over the
                    ' scanned values.
                    .HideEditor()
                End With
            Else
                With dgvImp
                    Dim rowHandle As Integer = .GetRowHandle(.RowCount - 1)
                    .FocusedRowHandle = rowHandle
                    .SetRowCellValue(rowHandle, "ItemID", BarScan1.ItemID)
                    .SetRowCellValue(rowHandle, "QtyUM1", BarScan1.QtyUM1)

                    .IsEnterFocus = False
                    .HideEditor()
                End With
            End If

            ' The scan's fields are then written straight to the DataRow, overriding anything the
            ' grid handlers above set for these columns.
            With BarScan1
                _newRow("IdentityID") = .IdentityID
                _newRow("StoreID") = .StoreID
                _newRow("LocalID") = .LocalID
                _newRow("ItemID") = .ItemID
                _newRow("ColorID") = .ColorID
                _newRow("SizeID") = .SizeID
                _newRow("AbcID") = .AbcID
                _newRow("QtyUM1") = .QtyUM1

                _newRow("QtyUM2") = .QtyUM2
                _newRow("QtyUM3") = .QtyUM3
            End With

            ' Marks the new line as unchanged, the same way the loaders treat rows they fill.
            _newRow.AcceptChanges()

        End If

        ' Runs on the append path and on the not-found path. A matched scan returns earlier and
        ' skips it.
        JS_Data.JS_DelRow(List.ItemData, "ItemID", "", JS_Enum.CompareDeCimal)

    End Sub
#End Region

#Region "ListButton"
    ''' <summary>
    ''' Dispatches the entry-tab header buttons, but only in an editing status and when BefSave(1)
    ''' passes. "Exp"/"Imp" toggle the barcode popup, and the tag is stored on BarScan1 for the scan
    ''' handlers to read. "SS", "SB1" and "SB2" open identity-scan dialogs and load their results
    ''' only when at least one scan was made.
    ''' </summary>
    Private Sub SB_Form(ByVal menuid As String)
        If iStatus <= JS_Enum.View Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        Select Case menuid
            Case "Exp", "Imp"
                flpBarcode.Options.CloseOnOuterClick = False
                If flpBarcode.IsPopupOpen Then
                    flpBarcode.HidePopup()
                Else
                    flpBarcode.ShowPopup()
                    ' Tag carries "Exp" or "Imp", which BarScan1_EntryLoad and BarScan1_Barcode
                    ' use to pick the side.
                    With BarScan1
                        .EnableEntry = True
                        .BranchID = cmbBranchID.Text
                        .TransID2 = List.Trans.TransID
                        .Tag = menuid
                        .Setfocus()
                    End With
                End If
                flpBarcode.Options.CloseOnOuterClick = True
            Case "SS"
                With New SS_frmIdentityWget
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = ""

                    ' Each dialog starts with a fresh session ID. Afterwards the form adopts the
                    ' dialog's SessionID so SB_Load reads the scans made there. "SS" and "SB2"
                    ' load as import, "SB1" as export.
                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()

                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load(True)
                    End If
                End With

            Case "SB1"
                With New SS_frmIdentityRget
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = ""

                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()

                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load(False)
                    End If
                End With

            Case "SB2"
                With New SS_frmIdentityRget
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = ""

                    .SessionID = JS_Funs.JS_NewID
                    .ShowDialog()

                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load(True)
                    End If
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Uses On Error. Any failure jumps to lblError, which puts the previous IR/IS IDs back and
    ''' shows the error. A normal run also falls through lblError with Err.Number 0, so the wait
    ''' form closes on both paths.
    ''' </summary>
    Private Sub SB_Load(ByVal IsImp As Boolean)
        On Error GoTo lblError

        JS_Funs.JS_WaitFormShow()
        Dim _oldIRID As String = txtIRID.Text
        Dim _oldISID As String = txtISID.Text

        'Load the bang sp
        If IsImp Then
            ' Only one side's ID is filled and the other is cleared, so ListInfo describes just
            ' the side being loaded.
            txtIRID.Text = List.ItemSS_Get(IsImp)
            txtISID.Text = ""
        Else
            txtIRID.Text = ""
            txtISID.Text = List.ItemSS_Get(IsImp)
        End If
        List.ListInfo(txtISID.Text, txtIRID.Text)
        ' Applies lookup defaults to every row. OffAcctID and JobID change only when the lookup
        ' gives a non-empty value, so existing row values survive. ProjID and CostID are always
        ' overwritten, even with "". AcceptChanges keeps these defaults from counting as user
        ' edits.
        For Each _row As DataRow In List.ItemData.Rows
            With _row
                If IsImp Then
                    If Not slkIEmodeID2.GetColumnValue("OffAcctID", "").Equals("") Then
                        .Item("OffAcctID") = slkIEmodeID2.GetColumnValue("OffAcctID", "")
                    End If

                    If Not slkIEmodeID2.GetColumnValue("JobID", "").Equals("") Then
                        .Item("JobID") = slkIEmodeID2.GetColumnValue("JobID", "")
                    End If
                    .Item("ProjID") = slkIEmodeID2.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID2.GetColumnValue("CostID", "")

                Else
                    If Not slkIEmodeID1.GetColumnValue("OffAcctID", "").Equals("") Then
                        .Item("OffAcctID") = slkIEmodeID1.GetColumnValue("OffAcctID", "")
                    End If
                    If Not slkIEmodeID1.GetColumnValue("JobID", "").Equals("") Then
                        .Item("JobID") = slkIEmodeID1.GetColumnValue("JobID", "")
                    End If
                    .Item("ProjID") = slkIEmodeID1.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID1.GetColumnValue("CostID", "")
                End If
            End With
            _row.AcceptChanges()
        Next
        ' Rebinding after the load shows the split export and import views of the refreshed item
        ' table.
        dgcExp.DataSource = List.ItemExp
        dgcImp.DataSource = List.ItemImp

lblError:
        Dim _errMsg As String = If(Err.Number <> 0, Err.Description, "")
        JS_Funs.JS_WaitFormClose()
        If Not _errMsg.Equals("") Then
            txtIRID.Text = _oldIRID
            txtISID.Text = _oldISID
            MsgBox(_errMsg, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' "Reload" refreshes the item lookup list and reloads items. Every other header tag goes to
    ''' SB_Form as a menu ID.
    ''' </summary>
    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                With New CL_slkItemList
                    .DataLoad()
                    Item_Load()
                End With
            Case Else
                SB_Form(CStr(e.Button.Tag))
        End Select
    End Sub

    ''' <summary>
    ''' Anchors the tools popup to the currently selected detail page and toggles it. On opening,
    ''' the item-balance button works from View status upward, while the editing tools need a status
    ''' above View.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            btnItemBal.Enabled = iStatus >= JS_Enum.View
            btnExcel.Enabled = iStatus > JS_Enum.View
            txtISID.Enabled = iStatus > JS_Enum.View
            btnISID.Enabled = iStatus > JS_Enum.View
            txtIRID.Enabled = iStatus > JS_Enum.View
            btnIRID.Enabled = iStatus > JS_Enum.View

            btnCalc.Enabled = iStatus > JS_Enum.View
            btnDown.Enabled = iStatus > JS_Enum.View
            btnUp.Enabled = iStatus > JS_Enum.View
            btnGet.Enabled = iStatus > JS_Enum.View
            ' Focus lands on the issue ID box, so typing an ID and pressing Enter loads it through
            ' txtISID_KeyDown.
            txtISID.Focus()
        End If
    End Sub

#End Region

#Region "Calc Button"
    ''' <summary>
    ''' Works only in an editing status. Recomputes quantities from QtyUM1 through CalcIM.CalcQty
    ''' for rows whose IsScale is false and leaves scale rows as they are, then refreshes both grid
    ''' summaries.
    ''' </summary>
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= JS_Enum.View Then Exit Sub

        List.ItemData.AcceptChanges()
        For Each _Item As DataRow In List.ItemData.Rows
            With _Item
                If CBool(.Item("IsScale")) Then
                Else
                    CalcIM.CalcQty(_Item, "QtyUM1")
                End If
            End With
        Next
        dgvExp.UpdateSummary()
        dgvImp.UpdateSummary()
    End Sub

    ''' <summary>
    ''' In an editing status the current items are saved under a new session ID first, and the
    ''' balance is not shown if that save fails. In view status the session is the saved record ID
    ''' from txtMRowID.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If iStatus > JS_Enum.View Then
            'Tao new session
            List.SessionID = JS_Funs.JS_NewID()
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        flpTools.Options.CloseOnOuterClick = False
        Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True

    End Sub
#End Region

#Region "RS Button"
    ''' <summary>
    ''' Stops when JS_ErrorValidate returns True for the typed issue ID. Unlike the barcode entry
    ''' path, no EntryClear follows, so the loaded quantities stay as they are.
    ''' </summary>
    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        If JS_Funs.JS_ErrorValidate(txtISID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtISID.Text
        RS_Load("IS")
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnIRID_Click(sender As Object, e As EventArgs) Handles btnIRID.Click
        If JS_Funs.JS_ErrorValidate(txtIRID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtIRID.Text
        RS_Load("IR")
        flpTools.Options.CloseOnOuterClick = True

    End Sub

    ''' <summary>
    ''' Rebuilds the import side from the export side. First every import row is deleted. Then each
    ''' remaining row with an ItemID is copied as a new, unlocked import line with blank row IDs.
    ''' Rows.Count - 1 is evaluated once, so only rows present at the start are copied. Example:
    ''' three export rows, one blank, give two import rows. ItemSplit then regenerates the two
    ''' views.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ' With an empty export grid nothing is deleted, so existing import rows stay.
        If dgvExp.RowCount <= 0 Then Exit Sub
        JS_Data.JS_DelRow(List.ItemData, "IsImp", True, JS_Enum.Compare1Byte)
        List.ItemData.AcceptChanges()
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            If List.ItemData.Rows(i)("ItemID").Equals("") Then Continue For

            With JS_Data.JS_CopyRow(List.ItemData, i)
                .Item("RowID") = ""
                .Item("IRSRowID") = ""
                .Item("iLocked") = 0
                .Item("IsImp") = 1
            End With
        Next
        List.ItemData.AcceptChanges()
        List.ItemSplit()
        dgcExp.DataSource = List.ItemExp
        dgcImp.DataSource = List.ItemImp
    End Sub

    ''' <summary>
    ''' Mirror of btnDown_Click. It deletes every export row and copies each import row with an
    ''' ItemID back as an unlocked export line.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If dgvImp.RowCount <= 0 Then Exit Sub
        JS_Data.JS_DelRow(List.ItemData, "IsImp", False, JS_Enum.Compare1Byte)
        List.ItemData.AcceptChanges()
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            If List.ItemData.Rows(i)("ItemID").Equals("") Then Continue For

            With JS_Data.JS_CopyRow(List.ItemData, i)
                .Item("RowID") = ""
                .Item("IRSRowID") = ""
                .Item("iLocked") = 0
                .Item("IsImp") = 0

            End With
        Next
        List.ItemData.AcceptChanges()
        List.ItemSplit()
        dgcExp.DataSource = List.ItemExp
        dgcImp.DataSource = List.ItemImp
    End Sub

#End Region

#Region "Get Button"
    ''' <summary>
    ''' Requires BefSave(1) to pass. On OK the chosen entry becomes both the session and the
    ''' txtMemo2 reference. Loading waits until the popup's outer-click closing is restored.
    ''' </summary>
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub
        Dim bLoad = False
        flpTools.Options.CloseOnOuterClick = False
        Dim _frmInherit As New AP_frmItemInherit
        With _frmInherit
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                bLoad = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
        If bLoad Then Inherit_Load(_frmInherit.DataID)
    End Sub
#End Region

#Region "txtRSID_ButtonClick"
    ''' <summary>
    ''' Picks an issue entry for the current object and document date. On OK the entry ID and the
    ''' dialog's session are taken over before RS_Load reads them.
    ''' </summary>
    Private Sub txtISID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtISID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        With New IM_frmAlterGRS
            .TransID1 = "IS"
            .ObjectID = slkObjectID.Text
            .RSDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                RS_Load("IS")
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Same as the issue picker but for receipt entries.
    ''' </summary>
    Private Sub txtIRID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        With New IM_frmAlterGRS
            .TransID1 = "IR"
            .ObjectID = slkObjectID.Text
            .RSDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtIRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                RS_Load("IR")
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Passes both current IDs to ListInfo before fetching the chosen side. Unlike SB_Load, each
    ''' row picks its defaults from its own IsImp flag, not from the side being loaded.
    ''' </summary>
    Private Sub RS_Load(ByVal IRS As String)
        JS_Funs.JS_WaitFormShow()
        List.ListInfo(txtISID.Text, txtIRID.Text)
        List.ItemRS_Get(IRS)
        If List.ItemData.Rows.Count > 0 Then
            For Each _row As DataRow In List.ItemData.Rows
                With _row
                    If CBool(.Item("IsImp")) Then
                        If Not slkIEmodeID2.GetColumnValue("OffAcctID", "").Equals("") Then
                            .Item("OffAcctID") = slkIEmodeID2.GetColumnValue("OffAcctID", "")
                        End If
                        If Not slkIEmodeID2.GetColumnValue("JobID", "").Equals("") Then
                            .Item("JobID") = slkIEmodeID2.GetColumnValue("JobID", "")
                        End If
                        .Item("ProjID") = slkIEmodeID2.GetColumnValue("ProjID", "")
                        .Item("CostID") = slkIEmodeID2.GetColumnValue("CostID", "")
                    Else
                        If Not slkIEmodeID1.GetColumnValue("OffAcctID", "").Equals("") Then
                            .Item("OffAcctID") = slkIEmodeID1.GetColumnValue("OffAcctID", "")
                        End If
                        If Not slkIEmodeID1.GetColumnValue("JobID", "").Equals("") Then
                            .Item("JobID") = slkIEmodeID1.GetColumnValue("JobID", "")
                        End If
                        .Item("ProjID") = slkIEmodeID1.GetColumnValue("ProjID", "")
                        .Item("CostID") = slkIEmodeID1.GetColumnValue("CostID", "")
                    End If
                End With
                _row.AcceptChanges()
            Next
        End If
        dgcExp.DataSource = List.ItemExp
        dgcImp.DataSource = List.ItemImp
        JS_Funs.JS_WaitFormClose()
    End Sub

#End Region

#Region " Inherit_Load "

    ''' <summary>
    ''' Fetches the inherited entry's items by _DataID and applies the same per-row defaults as
    ''' RS_Load, choosing by each row's IsImp.
    ''' </summary>
    Private Sub Inherit_Load(ByVal _DataID As String)
        JS_Funs.JS_WaitFormShow()
        List.Inherit_Get(_DataID)
        If List.ItemData.Rows.Count > 0 Then
            For Each _row As DataRow In List.ItemData.Rows
                With _row
                    If CBool(.Item("IsImp")) Then
                        If Not slkIEmodeID2.GetColumnValue("OffAcctID", "").Equals("") Then
                            .Item("OffAcctID") = slkIEmodeID2.GetColumnValue("OffAcctID", "")
                        End If
                        If Not slkIEmodeID2.GetColumnValue("JobID", "").Equals("") Then
                            .Item("JobID") = slkIEmodeID2.GetColumnValue("JobID", "")
                        End If
                        .Item("ProjID") = slkIEmodeID2.GetColumnValue("ProjID", "")
                        .Item("CostID") = slkIEmodeID2.GetColumnValue("CostID", "")
                    Else
                        If Not slkIEmodeID1.GetColumnValue("OffAcctID", "").Equals("") Then
                            .Item("OffAcctID") = slkIEmodeID1.GetColumnValue("OffAcctID", "")
                        End If
                        If Not slkIEmodeID1.GetColumnValue("JobID", "").Equals("") Then
                            .Item("JobID") = slkIEmodeID1.GetColumnValue("JobID", "")
                        End If
                        .Item("ProjID") = slkIEmodeID1.GetColumnValue("ProjID", "")
                        .Item("CostID") = slkIEmodeID1.GetColumnValue("CostID", "")
                    End If
                End With
                _row.AcceptChanges()
            Next
        End If
        dgcExp.DataSource = List.ItemExp
        dgcImp.DataSource = List.ItemImp

        JS_Funs.JS_WaitFormClose()
    End Sub
#End Region

    ''' <summary>
    ''' The import template name is the menu ID plus "D.xlsx"; for example, menu "IM05" gives
    ''' "IM05D.xlsx". After List.ItemExcel the grids are rebound, and EndEdit commits any row still
    ''' being edited.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID & "D.xlsx"
            If .ShowDialog = DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                List.ItemExcel()
                dgcExp.DataSource = List.ItemExp
                dgcImp.DataSource = List.ItemImp

                For i As Integer = 0 To List.ItemData.Rows.Count - 1
                    List.ItemData.Rows(i).EndEdit()
                Next

                JS_Funs.JS_WaitFormClose()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Enter in the receipt box acts like clicking its load button.
    ''' </summary>
    Private Sub txtIRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnIRID_Click(btnIRID, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the issue box acts like clicking its load button.
    ''' </summary>
    Private Sub txtISID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnISID_Click(btnISID, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' The background worker's DoWork calls CallPost on the worker thread.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub

    ''' <summary>
    ''' When called off the UI thread, CallPost re-invokes itself on the UI thread and blocks the
    ''' worker until posting finishes there. Only then are the wait form closed and
    ''' List.ListPosition posted.
    ''' </summary>
    Private Sub CallPost()
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
        Else
            JS_Funs.JS_WaitFormClose()
            Try
                ' Any exception from posting is shown to the user here.
                Dev.EntryPost(List.ListPosition)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If

    End Sub
End Class
