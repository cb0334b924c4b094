' Sets up the account and commission grids of the delivery form, checks the commission grid before
' saving, and handles the button clicks on the item grid's cells. GridAcct and GridCom each load a
' saved layout under the menu ID plus a one-letter suffix, then turn on in-place editing with add
' and delete rows. GridAcct also fills the account, project and signal editors from filtered views
' of shared tables. IsCheckCom fails when any commission row has no receiver or when the
' commission base total no longer matches the item total before VAT. The button handler writes
' dialog results back into the focused item row.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Partial Public Class SM_frmDelivery
    Inherits Welvotro.Libs.JS_Form

#Region " Layout "
    ''' <summary>
    ''' Loads the saved layout before touching columns, so later settings override the stored ones.
    ''' </summary>
    Private Sub GridAcct()
        dgcAcct.Dock = DockStyle.Fill

        Dim lay1 As New JS_GridLayout
        With lay1
            ' The "A" suffix keeps this layout apart from the commission grid's "C" layout on the
            ' same menu.
            .GridID = MenuAllow.MenuID & "A"
            .GridView = dgvAcct
            .Layout()

            .CreateMax("FrameID")
        End With

        With dgvAcct
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' In quantity-only mode the three cost columns are hidden, leaving just quantities
            ' visible.
            If AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If
        End With

        Dim cmbAcct As New CL_cmbAccountList()
        With cmbAcct
            ' Each account editor is given its own filtered table built from the shared account
            ' list, so one column's filter never narrows another column's choices.
            .ComboX = TryCast(dgvAcct.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' Stock account choices: only rows whose iAccount is 5 or 7.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {5, 7}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_Common.JS_dtAcct))
        End With
        Dim cmbAccount1 As New CL_cmbAccountList()
        With cmbAccount1
            .ComboX = TryCast(dgvAcct.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            ' Offset account choices: IDs starting with "6", except those starting with "62" (for
            ' example "6421" stays and "6211" is dropped).
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("6") AndAlso Not row.Field(Of String)("AccountID").StartsWith("62") Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbAcct2 As New CL_cmbAccountList()
        With cmbAcct2
            .ComboX = TryCast(dgvAcct.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
            ' Sales account choices: iAccount 6 or 7, plus any ID starting with "3387" whatever
            ' its iAccount.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where ({6, 7}.Contains(row.Field(Of Byte)("iAccount")) OrElse row.Field(Of String)("AccountID").StartsWith("3387")) Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbAcct3 As New CL_cmbAccountList()
        With cmbAcct3
            .ComboX = TryCast(dgvAcct.Columns("DisAcctID").ColumnEdit, JS_ComboX)
            ' Discount account choices: only IDs starting with "521".
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("521") Select row), JS_Common.JS_dtAcct))
        End With

        With TryCast(dgvAcct.Columns("ProjID").ColumnEdit, JS_SearchX)
            Dim cmbProj As New CL_slkProjList()
            With cmbProj
                .SearchX = TryCast(dgvAcct.Columns("ProjID").ColumnEdit, JS_SearchX)
                ' The project list is given a copy, so changes made through the editor stay out of
                ' the shared project table.
                .DataSet(JS_Common.JS_dtProj.Copy())
            End With
        End With

        With TryCast(dgvAcct.Columns("SignalID").ColumnEdit, JS_ComboX)
            Dim cmbSig As New CL_cmbSignal
            With cmbSig
                .ComboX = TryCast(dgvAcct.Columns("SignalID").ColumnEdit, JS_ComboX)
                ' Only signals with IsLocked = 0 are loaded into the signal column.
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Same editing setup as the account grid, but with no column hiding or editor loading.
    ''' </summary>
    Private Sub GridCom()
        dgcCom.Dock = DockStyle.Fill

        Dim lay1 As New JS_GridLayout
        With lay1
            .GridID = MenuAllow.MenuID & "C"
            .GridView = dgvCom
            .Layout()
        End With

        With dgvCom
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
#End Region

#Region " Function "
    ''' <summary>
    ''' Returns True only when every commission row has a receiver and the commission total still
    ''' matches the sales total; on failure it switches to the commission tab.
    ''' </summary>
    Private Function IsCheckCom() As Boolean
        Dim bolCheck As Boolean = True

        dgvCom.ErrorReset()

        ' AcceptChanges commits pending edits first, so every row is back in the Unchanged state
        ' before errors are set.
        List.ComData.AcceptChanges()
        For i As Integer = 0 To List.ComData.Rows.Count - 1
            List.ComData.Rows(i).ClearErrors()

            ' Only a value equal to an empty string is flagged here.
            If List.ComData.Rows(i)("ReceiverID").Equals("") Then
                List.ComData.Rows(i).SetColumnError("ReceiverID", "Ô (Cell) này bắt buộc nhập.")
            End If

            ' A row-level error is added so the grid marks the whole row as well as the cell.
            If List.ComData.Rows(i).HasErrors Then List.ComData.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If List.ComData.HasErrors Then bolCheck = False

        ' Both totals come from the grids' column summaries, so they reflect what the grids show.
        Dim decAmount As Decimal = CDec(dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue)
        Dim decComAmt As Decimal = CDec(dgvCom.Columns("BaseAmt").SummaryItem.SummaryValue)

        ' A zero commission total counts as "not calculated yet" and skips the comparison. For
        ' example, items 1000 and commission 0 passes, but items 1000 and commission 900 fails
        ' with the recalculate message.
        If decComAmt <> 0 Then
            If decAmount <> decComAmt Then
                JS_Common.JS_Msg.Msg1 = "Doanh số Phiếu bán hàng đã thay đổi. Anh/Chị phải tính lại Chi phí bán hàng."
                JS_Common.JS_Msg.Msg2 = "The sales amount has changed. Please recalculate the commission."
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                bolCheck = False
            End If
        End If
        If Not bolCheck Then
            tabDetail.SelectedTabPage = pageCom
        End If

        Return bolCheck
    End Function
#End Region

#Region " Event "
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ' Nothing happens without a focused row or an item, because every dialog below needs the
        ' item.
        If row Is Nothing Then Exit Sub
        If row("ItemID").Equals("") Then Exit Sub

        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                ' The lot picker is limited to lots with a balance for this branch, data type and
                ' item.
                Dim frm As New AP.AP_frmLotBal()
                With frm
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = CByte(cmbiData.Text)
                    .List.ItemID = CStr(row("ItemID"))
                    .ItemName1 = CStr(row("ItemName1"))
                    .UMID1 = CStr(row("UMID1"))
                    .UMID2 = CStr(row("UMID2"))
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Dim r As DataRow = .SelectedRow()
                        If r Is Nothing Then Exit Sub

                        row("LotID") = r("LotID")
                        row("LotNo") = r("LotNo")
                        ' Setting the focused value as well keeps the open cell editor in step
                        ' with the row.
                        dgvItem.SetFocusedValue(r("LotNo"))
                    End If
                End With
            Case "IdentityID"
                ' A button tagged "Delete" clears the identity without opening the finder.
                If e.Button.Tag.Equals("Delete") Then
                    row("IdentityID") = ""
                Else
                    Dim frm As New SS.SS_frmIdentityBal_Find()
                    With frm
                        .StoreID = CStr(row("StoreID"))
                        .ItemID = CStr(row("ItemID"))
                        .ColorID = CStr(row("ColorID"))
                        .SizeID = CStr(row("SizeID"))
                        If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            Dim r As DataRow = .SelectedRow
                            If r Is Nothing Then Exit Sub

                            row("IdentityID") = r("IdentityID")
                            row("AbcID") = r("AbcID")

                            ' When the chosen identity carries a store, its stock account,
                            ' location, sales order link and three quantities replace the row's
                            ' own values. Otherwise only IdentityID and AbcID change.
                            If Not r("StoreID").Equals("") Then
                                row("IvmAcctID") = r("IvmAcctID")
                                row("StoreID") = r("StoreID")
                                row("LocalID") = r("LocalID")
                                row("SOmRowID") = r("SOmRowID")
                                row("SOID") = r("SOID")
                                row("QtyUM1") = r("QtyUM1")
                                row("QtyUM2") = r("QtyUM2")
                                row("QtyUM3") = r("QtyUM3")
                            End If

                            dgvItem.SetFocusedCell()
                        End If
                    End With
                End If
            Case Else
                ' Any other button column opens a free-text remark editor on that column's current
                ' text.
                Dim frm As New Libs.AP_Remark()
                With frm
                    .Remark = CStr(row(dgvItem.FocusedColumn.Name))
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark)
                        ' The result is written to both the editor and the row, matching the lot
                        ' case.
                        row(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub
#End Region

End Class
