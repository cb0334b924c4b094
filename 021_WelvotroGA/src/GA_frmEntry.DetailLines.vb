' Sets up, fills and checks the detail grid of an entry form, whose rows live in List.DetailData.
' GridDetail applies the saved layout and gives the lookup columns filtered lists. DetailLoad
' binds the same table to both the detail grid and the VAT grid, with List.IsLoading set around
' the bind. AutoCellFill calls DetailAddRow, which calls AddRow, and fills the focused blank line
' with either a VAT posting or the balancing amount. IsCheckDetail marks cell and row errors and
' returns False when any row has errors.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class GA_frmEntry
    Inherits Libs.JS_Form

#Region "Nghiệp vụ"
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        '___________________________
        Dim Layout As New JS_GridLayout
        With Layout
            ' The layout is keyed by the menu ID plus "D", so a menu ID of "GA01" stores this
            ' grid's layout under "GA01D".
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            ' CellSelect mode lets the user select ranges of cells rather than whole rows.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' _________ AccountID
        Dim cmbAccountID = TryCast(dgvDetail.Columns("AccountID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbAccountID As New CL.CL_cmbAccountList
        With cbbAccountID
            .ComboX = cmbAccountID
            ' Only unlocked leaf accounts (IsParent=0) whose iAccount is not 0, 1 or 5 are
            ' offered.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount NOT IN (0,1,5)))"
            .DataLoad()
        End With
        ' _________ DebtObjID
        Dim cmbDebtObjID = TryCast(dgvDetail.Columns("DebtObjID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbDebtObjID As New CL.CL_cmbObjectList
        With cbbDebtObjID
            .ComboX = cmbDebtObjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' _________ ProjID
        Dim cmbProjID = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbProjID As New CL.CL_cmbProjectList
        With cbbProjID
            .ComboX = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' _________ JobID
        Dim cmbJobID = TryCast(dgvDetail.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbJobID As New CL.CL_cmbJobList
        With cbbJobID
            .ComboX = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' _________ CostID
        Dim cmbCostID = TryCast(dgvDetail.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbCostID As New CL.CL_cmbCostList
        With cbbCostID
            .ComboX = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' _________ VatID
        Dim cmbVatID = TryCast(dgvDetail.Columns("VatID").ColumnEdit, Libs.JS_ComboX)
        Dim cbbVatID As New CL.CL_cmbVatList
        With cbbVatID
            .ComboX = cmbVatID
            ' The opening bracket is closed by one of the two branches below. With IsMergeVat on,
            ' the filter becomes "... AND (IsAftVat=0) AND (VatPer=0))", so only zero-rate codes
            ' are listed.
            .Where = " WHERE ((IsLocked=0)  AND (IsAftVat=0)"
            If JS_Common.SetupAP.IsMergeVat = True Then
                .Where &= " AND (VatPer=0))"
            Else
                .Where &= ")"
            End If
            .DataLoad()
        End With
    End Sub

    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        ' Does nothing until IsShowed is True.
        If IsShowed = False Then Exit Sub
        ' AutoCellFill exits while IsLoading is True, so changes raised while rebinding do not
        ' trigger auto-fill or auto-add.
        List.IsLoading = True
        List.DetailLoad(IsTemp)
        dgcDetail.DataSource = List.DetailData
        ' Both grids share one DataTable, so an edit in either grid is seen in the other.
        dgcVat.DataSource = List.DetailData
        List.IsLoading = False
    End Sub

    Private Sub DetailAddRow()
        ' Rows are added only in statuses above View.
        If iStatus <= enStatus.View Then Exit Sub
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()
        ' An empty grid always gets a first row. Otherwise a row is added only when the focused
        ' row is the last row and has an account and a nonzero Debit or Credit. A last row with
        ' Debit 0 and Credit 0 adds nothing.
        If dgvDetail.RowCount <= 0 Then
        Else
            Dim RowIndex As Integer = dgvDetail.FocusedRowHandle
            If RowIndex < dgvDetail.RowCount - 1 Then Exit Sub
            Dim AccountID As String = dgvDetail.GetRowCellValue(RowIndex, "AccountID")
            Dim Debit As Decimal = dgvDetail.GetRowCellValue(RowIndex, "Debit")
            Dim Credit As Decimal = dgvDetail.GetRowCellValue(RowIndex, "Credit")
            If Debit = 0 AndAlso Credit = 0 Then Exit Sub
            If AccountID.Equals("") Then Exit Sub
        End If
        Call AddRow()
    End Sub

    Private Sub AddRow()
        ' The new row is prefilled from the header controls: object, invoice name, address, tax
        ' code and series from the object combo's columns, the memo, the document date and mode
        ' "CK/TM".
        Dim Row As DataRow = List.DetailAdd()

        With Row
            .Item("DebtObjID") = cmbObjectID.Text
            .Item("DebtObjName") = txtObjectName.Text
            .Item("InvName") = cmbObjectID.GetColumnValue("ObjectName1")
            .Item("InvAddr") = cmbObjectID.GetColumnValue("Address1")
            .Item("InvCode") = cmbObjectID.GetColumnValue("TaxCode")
            .Item("InvSeri") = cmbObjectID.GetColumnValue("InvSeri")
            .Item("InvRemark") = txtMemo1.Text
            .Item("InvMode") = "CK/TM"
            .Item("InvDate") = cldDocumentDate.DateTime
            ' Rows(Count - 2) is the second-to-last row in the table. Its OffsetID is copied so
            ' that consecutive lines share the same offset value.
            If List.DetailData.Rows.Count > 1 Then
                Dim RowLast As DataRow = List.DetailData.Rows(List.DetailData.Rows.Count - 2)
                .Item("OffsetID") = RowLast("OffsetID")
            End If
        End With
    End Sub

#Region "Processing Auto Cell Value && Calc Money"
    Private Sub AutoCellFill()
        If iStatus <= enStatus.View Then Exit Sub
        If List.IsLoading = True Then Exit Sub
        DetailAddRow()
        ' The focused row is read after DetailAddRow, which may have just appended a row.
        Dim Row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        Dim Debit As Decimal = Row("Debit")
        Dim Credit As Decimal = Row("Credit")
        ' Fills only a row that lacks both amounts or lacks an account.
        If Not (Debit <> 0 OrElse Credit <> 0) OrElse Row("AccountID").Equals("") Then
            If List.DetailData.Rows.Count > 1 Then
                Dim RowLast As DataRow = List.DetailData.Rows(List.DetailData.Rows.Count - 2)
                ' When the row before the last carries a VatID, this row becomes its VAT line: the
                ' account is VatAcctID and the amount is BaseAmtVat. The amount goes on the Debit
                ' side if that row was a debit, otherwise on the Credit side. A further row is
                ' then offered.
                If RowLast("VatID").Equals("") = False Then
                    Row("AccountID") = RowLast("VatAcctID")
                    If RowLast("Debit") > 0 Then
                        Row("Debit") = RowLast("BaseAmtVat")
                    Else
                        Row("Credit") = RowLast("BaseAmtVat")
                    End If
                    DetailAddRow()
                    Exit Sub
                End If
            End If
            dgvDetail.UpdateTotalSummary()
            Debit = dgvDetail.Columns("Debit").SummaryItem.SummaryValue
            Credit = dgvDetail.Columns("Credit").SummaryItem.SummaryValue
            ' Balances the voucher. With column totals of Debit 1,000 and Credit 1,500, the row
            ' gets Debit 500 and Credit 0. With equal totals, it gets Credit 0.
            If Debit < Credit Then
                Row("Debit") = Credit - Debit
                Row("Credit") = 0
            Else
                Row("Debit") = 0
                Row("Credit") = Debit - Credit
            End If
            With Calc
                ' CalcAmt runs only when no calculation is already flagged as in progress. The
                ' flag is held for the duration of the call.
                If .IsCalculating = True Then Exit Sub
                .IsCalculating = True
                .CalcAmt(Row, "Debit")
                .IsCalculating = False
            End With
        End If
    End Sub
#End Region

#Region "Check dữ liệu đầu vào"
    Private Function IsCheckDetail() As Boolean
        Dim Result As Boolean = True
        dgvDetail.UpdateSummary()
        dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()
        ' Total is the Debit column sum. At the check below, it makes every counted row need an
        ' amount once anything has been posted.
        Dim Total As Decimal = dgvDetail.Columns("Debit").SummaryItem.SummaryValue
        For Each Row As DataRow In List.DetailData.Rows
            With Row
                .ClearErrors()
                ' Rows with no account and no amounts, such as a blank trailing row, are skipped
                ' without checks.
                If .Item("AccountID").Equals("") Then
                    If .Item("Debit") = 0 AndAlso .Item("Credit") = 0 Then
                        Continue For
                    End If
                End If
                If .Item("OffsetID").Equals("") Then .SetColumnError("OffsetID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("AccountID").Equals("") Then .SetColumnError("AccountID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("Debit") <> 0 AndAlso .Item("Credit") <> 0 Then
                    .SetColumnError("Debit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.")
                    .SetColumnError("Credit", "Anh/Chị chỉ được nhập Bên Nợ hoặc Bên Có.")
                End If
                If Total <> 0 AndAlso .Item("Debit") = 0 AndAlso .Item("Credit") = 0 Then
                    .SetColumnError("Debit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.")
                    .SetColumnError("Credit", "Anh/Chị phải nhập Bên Nợ hoặc Bên Có.")
                End If
                '.....Chứng từ Ngoại tệ 
                If .Item("OrglID").Equals("VND") Then
                    .Item("OrglRate") = 1
                Else
                    If .Item("OrglRate") = 0 OrElse (.Item("OrglRate") = 1 AndAlso .Item("OrglAmt") <> 0) Then
                        .SetColumnError("OrglRate", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If
                ' Any rate above 1 also requires the foreign-currency amount.
                If .Item("OrglRate") > 1 AndAlso .Item("OrglAmt") = 0 Then
                    .SetColumnError("OrglAmt", "Anh/Chị chị phải nhập số tiền Ngoại tệ.")
                End If

                ' A row-level message is set whenever any column error was recorded, so the grid
                ' flags the whole line.
                If .HasErrors = True Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        ' The result is False if any row in the table still has errors after the loop.
        If List.DetailData.HasErrors = True Then Result = False
        Return Result
    End Function
#End Region
#End Region
End Class
