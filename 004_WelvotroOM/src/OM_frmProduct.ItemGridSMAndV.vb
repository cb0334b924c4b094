' Sets up the M and V detail grids of the product form, validates their rows, and handles editing
' events for the S and M grids. GridM and GridV build the layout, edit options and lookup editors,
' filling each editor from a filtered or copied shared table. IsCheckItemM and IsCheckItemV walk
' the bound tables, mark cell and row errors, make the offending columns visible, and switch
' tabDetail to the failing page before returning False. Edit handlers block editors on rows whose
' iLocked is above 1, reset copied rows, and send M quantity edits through CalcMS behind a
' re-entrancy flag.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM
Imports Welvotro.AP

Partial Public Class OM_frmProduct
    Inherits JS_Form

    ''' <summary>
    ''' The grid passes the copied DataRow as sender. Clearing RowID and setting iLocked to 0 means
    ''' the ShowingEditor check (iLocked &gt; 1) will not block editing of the copy.
    ''' </summary>
    Private Sub dgvItemS_RowCopied(sender As Object, e As EventArgs) Handles dgvItemS.RowCopied
        Dim Row As DataRow = TryCast(sender, DataRow)
        With Row
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

    ''' <summary>
    ''' Cancels editing on locked rows, then narrows the lookup list of the focused column to
    ''' entries tied to the current row.
    ''' </summary>
    Private Sub dgvItemS_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItemS.ShowingEditor
        Dim Row As DataRow = dgvItemS.GetDataRow(dgvItemS.FocusedRowHandle)
        If Row Is Nothing Then Return
        If Row.Item("iLocked") > 1 Then
            e.Cancel = True
            Return
        End If

        Select Case dgvItemS.FocusedColumn.Name
            Case "LocalID"
                Dim slkItem As JS_SearchX = TryCast(dgvItemS.Columns("LocalID").ColumnEdit, JS_SearchX)
                ' The lookup keeps items whose StoreID is blank or equals the row's StoreID. For
                ' example, a row in store "K1" sees items with StoreID "" or "K1".
                slkItem.Filter = New DevExpress.Data.Filtering.InOperator("StoreID", {"", CStr(Row.Item("StoreID"))})
            Case "AbcID"
                Dim slkItem As JS_SearchX = TryCast(dgvItemF.Columns("AbcID").ColumnEdit, JS_SearchX)
                slkItem.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", {"", CStr(Row.Item("FItemID"))})
        End Select
    End Sub


    ''' <summary>
    ''' Applies the saved layout for this grid, keyed by the menu ID plus "M", then sets in-place
    ''' editing, row add and delete, cell multi-select and no sorting, and binds each lookup column
    ''' to its source list.
    ''' </summary>
    Private Sub GridM()
        With dgcItemM
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "MItemID"
        End With

        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID & "M"
            .GridView = dgvItemM
            .Layout()
        End With

        With dgvItemM
            .MenuID = "MFM"
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim clsStore As New CL_cmbStoreList()
        Dim slkStore As JS_ComboX = TryCast(dgvItemM.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Only stores with iStore equal to 2 are offered. JS_Linq2Table turns the query result
        ' back into a table shaped like JS_dtStore.
        Dim qStore = From row In JS_dtStore Where row.Field(Of Byte)("iStore") = 2 Select row
        With clsStore
            .IsAllow = True
            .ComboX = slkStore
            .DataSet(JS_Linq2Table(qStore, JS_dtStore))
        End With

        Dim clsIvm As New CL_cmbAccountList()
        Dim cmbIvm As JS_ComboX = TryCast(dgvItemM.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        ' Accounts whose iAccount is 0 or 5 are offered for IvmAcctID.
        Dim qIvm = From row In JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) Select row
        With clsIvm
            .ComboX = cmbIvm
            .DataSet(JS_Linq2Table(qIvm, JS_dtAcct))
        End With

        Dim clsOff As New CL_cmbAccountList()
        Dim cmbOff As JS_ComboX = TryCast(dgvItemM.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        ' OffAcctID offers only accounts whose AccountID begins with "621".
        Dim qOff = From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("621") Select row
        With clsOff
            .ComboX = cmbOff
            .DataSet(JS_Linq2Table(qOff, JS_dtAcct))
        End With

        Dim slkProj As JS_SearchX = TryCast(dgvItemM.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim clsProj As New CL_slkProjList()
        With clsProj
            .SearchX = slkProj
            ' Copy gives the editor its own table, so later changes to it do not touch the shared
            ' JS_dtProj.
            .DataSet(JS_dtProj.Copy)
        End With

        Dim slkJob As JS_SearchX = TryCast(dgvItemM.Columns("JobID").ColumnEdit, JS_SearchX)
        Dim clsJob As New CL_slkJobList()
        ' Only jobs flagged IsProduct can be chosen.
        Dim qJob = From row In JS_dtJob Where row.Field(Of Boolean)("IsProduct") Select row
        With clsJob
            .SearchX = slkJob
            .DataSet(JS_Linq2Table(qJob, JS_dtJob))
        End With

        Dim slkCost As JS_SearchX = TryCast(dgvItemM.Columns("CostID").ColumnEdit, JS_SearchX)
        Dim clsCost As New CL_slkCostList()
        With clsCost
            .SearchX = slkCost
            .DataSet(JS_dtCost.Copy)
        End With
    End Sub

    ''' <summary>
    ''' Returns False and shows a message if the M grid is empty, or if any row fails the
    ''' required-field or quantity-sign checks.
    ''' </summary>
    Private Function IsCheckItemM() As Boolean
        dgvItemM.ErrorReset()
        ' AcceptChanges commits pending edits and physically removes rows marked as deleted, so
        ' the count and loop below see only live rows.
        List.ItemMData.AcceptChanges()

        If dgvItemM.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Nguyên liệu cần sử dụng."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = pageM
            Return False
        End If

        Dim IsOK As Boolean = True
        ' The sign of the F grid's QtyUM1 total decides the direction rule for every M row, so
        ' that summary must be current before this runs.
        Dim TotalQty1 As Decimal = CDec(dgvItemF.Columns("QtyUM1").SummaryItem.SummaryValue)
        With List.ItemMData
            For Row As Integer = 0 To .Rows.Count - 1
                .Rows(Row).ClearErrors()
                If .Rows(Row).Item("StoreID").Equals("") Then
                    .Rows(Row).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("StoreID").Visible = True
                End If
                If .Rows(Row).Item("IvmAcctID").Equals("") Then
                    .Rows(Row).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(Row).Item("OffAcctID").Equals("") Then
                    .Rows(Row).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("OffAcctID").Visible = True
                End If

                ' With a negative F total, each M quantity must also be negative. For example, a
                ' total of -5 flags a row whose QtyUM1 is 3. With a positive total, each quantity
                ' must be above zero. A total of 0 applies neither rule.
                Select Case TotalQty1
                    Case Is < 0
                        If .Rows(Row).Item("QtyUM1") >= 0 Then .Rows(Row).SetColumnError("QtyUM1", "Sản phẩm điều chỉnh giảm, thì NL sử dụng cũng phải điều chỉnh giảm.")
                        If .Rows(Row).Item("QtyUM2") >= 0 Then .Rows(Row).SetColumnError("QtyUM2", "Sản phẩm điều chỉnh giảm, thì NL sử dụng cũng phải điều chỉnh giảm.")
                    Case Is > 0
                        If .Rows(Row).Item("QtyUM1") <= 0 Then .Rows(Row).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                        If .Rows(Row).Item("QtyUM2") <= 0 Then .Rows(Row).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                End Select

                ' A negative product means the two units disagree in sign. For example, QtyUM1 2
                ' and QtyUM2 -1 give -2, so both cells are flagged. A zero in either cell gives 0
                ' and passes.
                If .Rows(Row).Item("QtyUM1") * .Rows(Row).Item("QtyUM2") < 0 Then
                    .Rows(Row).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(Row).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(Row).Item("QtyUM1") * .Rows(Row).Item("QtyUM3") < 0 Then
                    .Rows(Row).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(Row).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                ' The row-level message lets the grid mark the whole line as well as the
                ' individual cells.
                If .Rows(Row).HasErrors Then .Rows(Row).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' The table's HasErrors covers every row checked above, so a single bad row fails the
            ' whole check.
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageM
                IsOK = False
            End If
        End With

        Return IsOK
    End Function

    ''' <summary>
    ''' Recalculates linked quantities when QtyUM1 or QtyUM2 changes, but only when iStatus is above
    ''' 1.
    ''' </summary>
    Private Sub dgvItemM_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        If iStatus <= 1 Then Return
        Dim Row As DataRow = dgvItemM.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2"
                ' On any runtime error, control jumps to Done, so the calculating flag is always
                ' cleared.
                On Error GoTo Done
                ' A change made by CalcQty raises this event again. Returning here stops the
                ' nested call from recalculating, and it leaves the flag for the outer call to
                ' clear.
                If CalcMS.IsCalculating Then Return

                CalcMS.IsCalculating = True
                CalcMS.CalcQty(Row, e.Column.Name)
                dgvItemM.UpdateSummary()
Done:
                ' Both the normal path and the error path reach this point. List.IsChangeF is
                ' cleared after every quantity recalculation, as it also is on row copy and row
                ' delete.
                CalcMS.IsCalculating = False
                List.IsChangeF = False
        End Select
    End Sub

    ''' <summary>
    ''' Same reset as for the S grid, and it also clears List.IsChangeF.
    ''' </summary>
    Private Sub dgvItemM_RowCopied(sender As Object, e As EventArgs) Handles dgvItemM.RowCopied
        Dim Row As DataRow = TryCast(sender, DataRow)
        With Row
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = False
    End Sub

    ''' <summary>
    ''' Rows whose iLocked is above 1 cannot be edited in place.
    ''' </summary>
    Private Sub dgvItemM_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItemM.ShowingEditor
        Dim Row As DataRow = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)
        If Row Is Nothing Then Return
        If Row.Item("iLocked") > 1 Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub dgvItemM_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemM.RowDeleted
        List.IsChangeF = False
    End Sub


    ''' <summary>
    ''' Same setup pattern as GridM, using layout key menu ID plus "V". This grid sets no MenuID or
    ''' DeliLocked.
    ''' </summary>
    Private Sub GridV()
        dgcItemV.Dock = DockStyle.Fill
        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID & "V"
            .GridView = dgvItemV
            .Layout()
        End With

        With dgvItemV
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim clsStore As New CL_cmbStoreList()
        Dim slkStore As JS_ComboX = TryCast(dgvItemV.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Stores with iStore 0 or 9 are offered. IsAllow is False here but True for the M grid's
        ' store list.
        Dim qStore = From row In JS_dtStore Where {0, 9}.Contains(row.Field(Of Byte)("iStore")) Select row
        With clsStore
            .IsAllow = False
            .ComboX = slkStore
            .DataSet(JS_Linq2Table(qStore, JS_dtStore))
        End With

        Dim cmbUnit As JS_ComboX = TryCast(dgvItemV.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim clsUnit As New CL_cmbItemUM()
        With clsUnit
            .ComboX = cmbUnit
            .DataSet(JS_dtUnit.Copy)
        End With

        Dim cmbVat As JS_ComboX = TryCast(dgvItemV.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim clsVat As New CL_cmbVatList()
        ' Only VAT codes that are neither output nor after-VAT are listed.
        Dim qVat = From row In JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False AndAlso row.Field(Of Boolean)("IsAftVat") = False Select row
        With clsVat
            .ComboX = cmbVat
            .DataSet(JS_Linq2Table(qVat, JS_dtVat))
        End With
    End Sub

    ''' <summary>
    ''' Checks the rows of List.ItemFData that are not scrap and whose iItem is not above 0. It
    ''' requires FItemID, VatID, UMID and StoreID. Unlike IsCheckItemM, an empty table passes.
    ''' </summary>
    Private Function IsCheckItemV() As Boolean
        dgvItemV.ErrorReset()


        Dim IsOK As Boolean = True
        With List.ItemFData
            For Row As Integer = 0 To .Rows.Count - 1
                .Rows(Row).ClearErrors()
                ' Skipped rows keep no errors, because ClearErrors has already run on them above.
                If CBool(.Rows(Row).Item("IsScrap")) = True Then Continue For
                If .Rows(Row).Item("iItem") > 0 Then Continue For

                If .Rows(Row).Item("FItemID").Equals("") Then
                    .Rows(Row).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("FItemID").Visible = True
                End If
                If .Rows(Row).Item("VatID").Equals("") Then
                    .Rows(Row).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("VatID").Visible = True
                End If
                If .Rows(Row).Item("UMID").Equals("") Then
                    .Rows(Row).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("UMID").Visible = True
                End If
                If .Rows(Row).Item("StoreID").Equals("") Then
                    .Rows(Row).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("StoreID").Visible = True
                End If

                If .Rows(Row).HasErrors Then .Rows(Row).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' Any failing row switches the detail tab to pageV and makes the check return False.
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageV
                IsOK = False
            End If
        End With

        Return IsOK
    End Function
End Class
