' Sets up and checks the detail part of the return form: an item grid and an account grid that
' both show the rows of `List.ItemBind`, plus text boxes bound to unit and factor fields of the
' current row. GridItem and GridAcct set each grid's layout, edit rules and lookup lists.
' DetailLoad then fills the data, sets both grids' sources and binds the text boxes. DetailAddRow
' appends a defaulted row through ItemNew. IsCheckDetail runs before saving; it checks the totals
' and then each row, marking every bad cell. Option Compare Text makes the VB string operators in
' this file ignore case, but `.Equals` and `StartsWith` still compare exactly.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.AP.AP_Shared
Imports Welvotro.CL
Imports Welvotro.Libs

Partial Public Class SM_frmReturn
    Inherits JS_Form

    ''' <summary>
    ''' Shared by every method here; its ItemData table and ItemBind source back both grids, so the
    ''' account grid edits the same rows as the item grid.
    ''' </summary>
    Private WithEvents List As New SM_clsDelivery
    ''' <summary>
    ''' Configures the item grid: docking and hint columns, the saved layout, edit options,
    ''' settings-driven locks and hiding, and finally the lookup editors for the store, unit and VAT
    ''' columns.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim layout As New JS_GridLayout
        With layout
            ' The "I" suffix keeps this grid's saved layout apart from the account grid's "A"
            ' layout under the same menu ID.
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            ' The IdentityID column is shown only when SetupIM.IsStoredSS is true.
            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' When IsLockSPM is set, users can't edit the unit price or amount columns, though the
            ' columns stay visible.
            If DefaultSM.IsLockSPM = True Then
                .Columns("UnitUM").OptionsColumn.AllowEdit = False
                .Columns("OrglAmt").OptionsColumn.AllowEdit = False
                .Columns("BaseAmt").OptionsColumn.AllowEdit = False
            End If
            ' When IsLockSPD is set, users can't edit the discount percent or the discount
            ' amounts.
            If DefaultSM.IsLockSPD = True Then
                .Columns("PercentDis").OptionsColumn.AllowEdit = False
                .Columns("OrglAmtDis").OptionsColumn.AllowEdit = False
                .Columns("BaseAmtDis").OptionsColumn.AllowEdit = False
            End If
            ' In quantity-only mode every price, discount and VAT amount column is hidden, leaving
            ' the quantity columns.
            If DefaultSM.IsOnlyQty = True Then
                .Columns("UnitUM").Visible = False
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False
                .Columns("OrglAmtBefVat").Visible = False
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("OrglAmtVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("OrglAmtAftVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If
        End With

        Dim cmbStore As New CL_cmbStoreList
        With cmbStore
            .IsAllow = True
            ' TryCast yields Nothing when the column's editor is not a JS_ComboX.
            .ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' The store list excludes rows whose iStore is 2, 3 or 4.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_dtStore
                                            Where Not {2, 3, 4}.Contains(row.Field(Of Byte)("iStore"))
                                            Select row), JS_dtStore))
        End With
        Dim cmbUnit As New CL_cmbItemUM
        With cmbUnit
            .ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
            ' DataTable.Copy gives each combo its own table, so the global unit and VAT tables are
            ' not shared with the editor.
            .DataSet(JS_dtUnit.Copy)
        End With
        Dim cmbVat As New CL_cmbVatList
        With cmbVat
            .ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
            .DataSet(JS_dtVat.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Binds the hidden unit and factor controls to the current row of List.ItemBind, so they
    ''' follow the focused item.
    ''' </summary>
    Private Sub ItemBind()
        ' The guard makes the method run only once, because adding a second binding for the same
        ' property would throw.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))

    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown. IsTemp reloads only the item rows; a full load
    ''' also loads ComData and creates the control bindings.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Exit Sub

        Call List.ItemLoad(IsTemp)
        ' Both grids get the same binding source, which is why IsCheckDetail reports account
        ' errors on ItemData rows.
        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

        If IsTemp Then Exit Sub

        Call List.ComLoad()
        dgcCom.DataSource = List.ComData
        ' Runs after the data source is set, so the bindings attach to loaded data; later calls
        ' are skipped by the guard in ItemBind.
        Call ItemBind()
    End Sub
    ''' <summary>
    ''' Adds a new item row only when iStatus is above 1 and no grid filter is active.
    ''' </summary>
    Private Sub DetailAddRow(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub

        If List.ItemData Is Nothing Then Exit Sub

        ' Commits all pending edits, so every row reads as Unchanged before the new row is added.
        List.ItemData.AcceptChanges()

        ' A _Step of 1 skips the position checks and always adds a row.
        If _Step = 1 Then

        Else
            If dgvItem.RowCount > 0 Then
                ' Otherwise a row is added only from the last row, and only when that row has an
                ' ItemID. With 3 rows, focus on handle 1 exits, while focus on handle 2 with
                ' ItemID "A01" adds. An empty grid always adds.
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If

        Call ItemNew()
    End Sub
    ''' <summary>
    ''' Gets a new row from List.ItemNew and fills the store, account and project defaults.
    ''' SaleAcctID takes DefaultSM.RetnAcctID. DetailAddRow ignores the returned row.
    ''' </summary>
    Private Function ItemNew() As DataRow
        Dim zRow As DataRow = List.ItemNew()
        With zRow
            .Item("StoreID") = DefaultSM.StoreID
            .Item("OffAcctID") = DefaultSM.OffAcctID
            .Item("SaleAcctID") = DefaultSM.RetnAcctID
            .Item("DisAcctID") = DefaultSM.DisAcctID
            .Item("ProjID") = DefaultSM.ProjID
        End With
        Return zRow
    End Function
    ''' <summary>
    ''' Returns False on the first totals failure, before any row is checked. Otherwise it marks
    ''' every failing cell on every row and returns False if any row has errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim zRes As Boolean = True
        Call dgvItem.ErrorReset()
        Call dgvAcct.ErrorReset()

        List.ItemData.AcceptChanges()

        ' Uses the grid column summaries, so the totals reflect what the grid has summed.
        Dim OrglAmtBefVat As Decimal = CType(dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue, Decimal)
        Dim BaseAmtBefVat As Decimal = CType(dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue, Decimal)

        ' For "VND" (an exact match) the original and base totals must be equal.
        If cmbOrglID.Text.Equals("VND") AndAlso OrglAmtBefVat <> BaseAmtBefVat Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        ' For other currencies the converted total may differ by up to 1000. For example, 1,250.50
        ' × 24,000 = 30,012,000: a base of 30,011,500 (off by 500) passes, but 30,010,000 (off by
        ' 2,000) fails.
        If Math.Abs(OrglAmtBefVat * nudOrglRate.Value - BaseAmtBefVat) > 1000 Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        For Each row As DataRow In List.ItemData.Rows
            row.ClearErrors()
            ' A row with no ItemID and QtyUM 0 counts as blank; its errors were just cleared, so
            ' it never blocks saving.
            If row.Item("ItemID").Equals("") AndAlso row.Item("QtyUM") = 0 Then
            Else
                If row.Item("ItemID").Equals("") Then row.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")

                If row.Item("StoreID").Equals("") Then
                    row.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    ' Each failing check also shows the related column so the user can see the
                    ' marked cell.
                    dgvItem.Columns("StoreID").Visible = True
                End If
                If row.Item("UMID").Equals("") Then
                    row.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("UMID").Visible = True
                End If
                ' For rows with iItem above 0, the entered unit must be one of the row's three
                ' stock units.
                If row.Item("iItem") > 0 Then
                    If Not {row.Item("UMID1"), row.Item("UMID2"), row.Item("UMID3")}.Contains(row.Item("UMID")) Then
                        row.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.")
                        dgvItem.Columns("UMID").Visible = True
                    End If
                End If
                ' When the entered unit is unit 1 or unit 2, the entered quantity must equal that
                ' unit's quantity; unit 3 has no such check.
                If row.Item("UMID").Equals(row.Item("UMID1")) Then
                    If row.Item("QtyUM") <> row.Item("QtyUM1") Then
                        row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                        row.SetColumnError("QtyUM1", "Số lượng ĐVT bán <> Số lượng ĐVT 1.")
                        dgvItem.Columns("QtyUM").Visible = True
                        dgvItem.Columns("QtyUM1").Visible = True
                    End If
                End If
                If row.Item("UMID").Equals(row.Item("UMID2")) Then
                    If row.Item("QtyUM") <> row.Item("QtyUM2") Then
                        row.SetColumnError("QtyUM", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                        row.SetColumnError("QtyUM2", "Số lượng ĐVT bán <> Số lượng ĐVT 2.")
                        dgvItem.Columns("QtyUM").Visible = True
                        dgvItem.Columns("QtyUM2").Visible = True
                    End If
                End If
                ' A nonzero entered quantity needs a nonzero QtyUM1.
                If row.Item("QtyUM") <> 0 AndAlso row.Item("QtyUM1") = 0 Then
                    row.SetColumnError("QtyUM", "Anh/Chị nhập số lượng không đúng.")
                    row.SetColumnError("QtyUM1", "Anh/Chị nhập số lượng không đúng.")
                    dgvItem.Columns("QtyUM").Visible = True
                    dgvItem.Columns("QtyUM1").Visible = True
                End If
                ' A negative product means the two quantities have opposite signs. For example, 5
                ' and -2 give -10 and fail; a zero in either passes.
                If row.Item("QtyUM1") * row.Item("QtyUM2") < 0 Then
                    row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    row.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If row.Item("QtyUM1") * row.Item("QtyUM3") < 0 Then
                    row.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    row.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If row.Item("VatID").Equals("") Then
                    row.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("VatID").Visible = True
                End If
                ' The account fields live on the same rows, so their failures reveal columns in
                ' dgvAcct.
                If row.Item("IvmAcctID").Equals("") Then
                    row.SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvAcct.Columns("IvmAcctID").Visible = True
                End If
                If row.Item("OffAcctID").Equals("") Then
                    row.SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvAcct.Columns("OffAcctID").Visible = True
                End If
                If row.Item("SaleAcctID").Equals("") Then
                    row.SetColumnError("SaleAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvAcct.Columns("SaleAcctID").Visible = True
                End If
                If row.Item("DisAcctID").Equals("") Then
                    row.SetColumnError("DisAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvAcct.Columns("DisAcctID").Visible = True
                End If
                ' RowError gives the row its own marker, and DataTable.HasErrors below turns true
                ' once any row has errors.
                If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        If List.ItemData.HasErrors Then zRes = False
        Return zRes
    End Function
    ''' <summary>
    ''' Configures the account grid: the saved layout, edit options, hiding of the cost columns, and
    ''' lookup editors for each account column, the project and the signal.
    ''' </summary>
    Private Sub GridAcct()
        dgcAcct.Dock = DockStyle.Fill

        Dim layout As New JS_GridLayout
        With layout
            .GridID = MenuAllow.MenuID & "A"
            .GridView = dgvAcct
            .Layout()
            .CreateMax("FrameID")
        End With
        With dgvAcct
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' This hiding follows DefaultIM.IsOnlyQty, while the item grid follows
            ' DefaultSM.IsOnlyQty.
            If DefaultIM.IsOnlyQty = True Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If

        End With

        Dim cmbIvmAcct As New CL_cmbAccountList
        With cmbIvmAcct
            .ComboX = TryCast(dgvAcct.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' Offers only accounts whose iAccount is 5.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_dtAcct
                                            Where row.Field(Of Byte)("iAccount") = 5
                                            Select row), JS_dtAcct))
        End With

        Dim cmbOffAcct As New CL_cmbAccountList
        With cmbOffAcct
            .ComboX = TryCast(dgvAcct.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            ' Needs iAccount 7 and an ID that starts with "6" but not "62". For example, "632" is
            ' listed and "621" is not.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_dtAcct
                                            Where row.Field(Of Byte)("iAccount") = 7 AndAlso
                                                    Not row.Field(Of String)("AccountID").StartsWith("62") AndAlso
                                                    row.Field(Of String)("AccountID").StartsWith("6")
                                            Select row), JS_dtAcct))
        End With

        Dim cmbSales As New CL_cmbAccountList
        With cmbSales
            .ComboX = TryCast(dgvAcct.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
            ' An account is listed if its iAccount is 6 or 7, or if its ID starts with "3387"
            ' whatever its iAccount.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_dtAcct
                                            Where {6, 7}.Contains(row.Field(Of Byte)("iAccount")) OrElse
                                                  row.Field(Of String)("AccountID").StartsWith("3387")
                                            Select row), JS_dtAcct))
        End With

        Dim cmbDiscount As New CL_cmbAccountList
        With cmbDiscount
            .ComboX = TryCast(dgvAcct.Columns("DisAcctID").ColumnEdit, JS_ComboX)
            ' Filters only by the "521" prefix, with no iAccount condition.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_dtAcct
                                            Where row.Field(Of String)("AccountID").StartsWith("521")
                                            Select row), JS_dtAcct))
        End With


        Dim cmbProj As New CL_slkProjList
        With cmbProj
            .SearchX = TryCast(dgvAcct.Columns("ProjID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtProj.Copy)
        End With

        ' Unlike the other lookups, the signal combo loads its own data, limited to rows where
        ' IsLocked is 0.
        Dim cmbSig As New CL_cmbSignal
        With cmbSig
            .ComboX = TryCast(dgvAcct.Columns("SignalID").ColumnEdit, JS_ComboX)
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub

End Class
