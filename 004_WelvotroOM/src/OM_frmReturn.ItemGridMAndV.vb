' Sets up and validates two detail grids on the return form: the M grid (dgvItemM over
' List.ItemMData) and the V grid (dgvItemV). GridM and GridV load a saved layout, set editing
' options and bind lookup editors to filtered copies of shared tables in JS_Common. Quantity or
' unit edits are passed to CalcMS or CalcF. A shared IsCalculating flag stops these calculators
' from running again while one call is still in progress. IsCheckItemM and IsCheckItemV mark cell
' and row errors on their tables, switch to the failing tab page and return False, so the caller
' can stop before saving.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM

Partial Public Class OM_frmReturn
    Inherits Libs.JS_Form

#Region " FORM COMMON "

#Region " Detail Grid "
    ''' <summary>
    ''' Loads the layout saved under the menu ID plus "M". The editing options in the With block
    ''' below are set after that call. It then binds store, account, project, job and cost lookups
    ''' to the grid's column editors.
    ''' </summary>
    Private Sub GridM()
        dgcItemM.Dock = DockStyle.Fill
        dgcItemM.CellHintCol1 = "CellHint"
        dgcItemM.CellHintCol2 = "MItemID"

        Dim lay As New JS_GridLayout With {
            .GridID = MyBase.MenuAllow.MenuID & "M",
            .GridView = dgvItemM
        }
        lay.Layout()

        With dgvItemM
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False

            ' Pinning the three unit columns to the right keeps them in view while the other
            ' columns scroll horizontally.
            .Columns("UMID3").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID2").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID1").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        End With


        Dim vcmbStore As New CL_cmbStoreList
        With vcmbStore
            .IsAllow = True
            .ComboX = TryCast(dgvItemM.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Offers only stores whose iStore is 2. The filtered rows are passed to JS_Linq2Table
            ' together with the full source table.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where row.Field(Of Byte)("iStore") = 2), JS_Common.JS_dtStore))
        End With
        Dim vcmbIvmAcct As New CL_cmbAccountList
        With vcmbIvmAcct
            .ComboX = TryCast(dgvItemM.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' The inventory account list keeps accounts whose iAccount is 0 or 5.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount"))), JS_Common.JS_dtAcct))
        End With
        Dim vcmbAcct As New CL_cmbAccountList
        With vcmbAcct
            .ComboX = TryCast(dgvItemM.Columns("OffAcctID").ColumnEdit, JS_ComboX)
            ' The offset account list keeps only accounts whose AccountID starts with "621". For
            ' example, "6211" is listed and "6320" is not.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("621")), JS_Common.JS_dtAcct))
        End With

        Dim vslkProj As JS_SearchX = TryCast(dgvItemM.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim vcboProj As New CL_slkProjList
        With vcboProj
            .SearchX = vslkProj
            ' Projects and costs get a Copy of the shared table rather than the table itself. Jobs
            ' are limited to rows with IsProduct set.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With
        Dim vslkJob As JS_SearchX = TryCast(dgvItemM.Columns("JobID").ColumnEdit, JS_SearchX)
        Dim vcboJob As New CL_slkJobList
        With vcboJob
            .SearchX = vslkJob
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtJob Where row.Field(Of Boolean)("IsProduct")), JS_Common.JS_dtJob))
        End With

        Dim vslkCost As JS_SearchX = TryCast(dgvItemM.Columns("CostID").ColumnEdit, JS_SearchX)
        Dim vcboCost As New CL_slkCostList
        With vcboCost
            .SearchX = vslkCost
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
    End Sub


    ''' <summary>
    ''' An empty grid fails at once with a bilingual message in the action bar and a switch to
    ''' pageM. Otherwise every row of ItemMData is checked, and True is returned only when the table
    ''' ends with no errors.
    ''' </summary>
    Private Function IsCheckItemM() As Boolean
        dgvItemM.ErrorReset()
        If dgvItemM.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Nguyên liệu cần sử dụng."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg

            tabDetail.SelectedTabPage = pageM
            Return False
        End If

        ' Commits pending edits first, so every row's RowState is Unchanged before the checks run.
        List.ItemMData.AcceptChanges()


        Dim vbIs = True
        Dim vbIsQty = True

        ' Quantities are required only when the QtyUM1 total of the F grid or of this grid is
        ' nonzero. If both totals are 0, no quantity is checked. If the F total is 10 and this
        ' total is 0, each row needs QtyUM1 > 0 and QtyUM2 > 0.
        Dim von As Decimal = dgvItemF.Columns("QtyUM1").SummaryItem.SummaryValue
        Dim vcan As Decimal = dgvItemM.Columns("QtyUM1").SummaryItem.SummaryValue
        If von = 0 And vcan = 0 Then
            vbIsQty = False
        End If

        With List.ItemMData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' A required value counts as missing when it equals the empty string. The column
                ' is made visible so that its error mark can be seen.
                If .Rows(i).Item("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("StoreID").Visible = True
                End If
                If .Rows(i).Item("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(i).Item("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("OffAcctID").Visible = True
                End If
                If vbIsQty Then
                    If .Rows(i).Item("QtyUM1") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    End If
                    If .Rows(i).Item("QtyUM2") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If

                ' Setting a row-level message makes the grid flag the whole row as well as the
                ' failing cells.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            ' DataTable.HasErrors is True if any row still carries an error from the loop above.
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageM
                vbIs = False
            End If
        End With
        Return vbIs
    End Function


    ''' <summary>
    ''' Edits are ignored while iStatus is View or lower. Changes to unit or quantity columns are
    ''' recalculated through CalcMS. If CalcQty's writes raise this event again, IsCalculating makes
    ''' those nested calls exit early.
    ''' </summary>
    Private Sub dgvItemM_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        If iStatus <= AppAction.View Then Exit Sub
        Dim rowM As DataRow = dgvItemM.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "UMID1", "QtyUM1", "UMID2", "QtyUM2", "UMID3", "QtyUM3"
                ' On an error, control jumps to L0, so the flag is cleared even when CalcQty or
                ' UpdateSummary fails.
                On Error GoTo L0
                If CalcMS.IsCalculating Then Exit Sub
                CalcMS.IsCalculating = True
                CalcMS.CalcQty(rowM, e.Column.Name)
                dgvItemM.UpdateSummary()
' L0 is reached both after success and after an error. A nested call that exited early skips L0,
' so the flag is cleared only by the outer call that set it.
L0:
                CalcMS.IsCalculating = False
                List.IsChangeF = False
        End Select
    End Sub

    ''' <summary>
    ''' The copied row arrives as sender. Its RowID is blanked and iLocked is reset to 0, so it does
    ''' not carry over the source row's ID or lock.
    ''' </summary>
    Private Sub dgvItemM_RowCopied(sender As Object, e As EventArgs) Handles dgvItemM.RowCopied
        Dim rowM As DataRow = TryCast(sender, DataRow)
        With rowM
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = False
    End Sub

    Private Sub dgvItemM_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemM.RowDeleted
        List.IsChangeF = False
    End Sub

#End Region

#Region " Discount & Taxl Grid "

    ''' <summary>
    ''' Follows the same pattern as GridM, using the layout key with "V". It binds a store list that
    ''' keeps iStore 0 or 9, with IsAllow False, plus unit and VAT lookups.
    ''' </summary>
    Private Sub GridV()
        dgcItemV.Dock = DockStyle.Fill

        Dim lay As New JS_GridLayout With {
            .GridID = MyBase.MenuAllow.MenuID & "V",
            .GridView = dgvItemV
        }
        lay.Layout()

        With dgvItemV
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With

        Dim vcmbStore As New CL_cmbStoreList
        With vcmbStore
            .IsAllow = False
            .ComboX = TryCast(dgvItemV.Columns("StoreID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where {0, 9}.Contains(row.Field(Of Byte)("iStore"))), JS_Common.JS_dtStore))
        End With

        Dim vcmbUnit = TryCast(dgvItemV.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim vcboUnit As New CL_cmbItemUM
        With vcboUnit
            .ComboX = vcmbUnit
            ' The unit editor gets its own Copy of the shared unit table.
            .DataSet(JS_Common.JS_dtUnit.Copy)
        End With

        Dim vcmbVat = TryCast(dgvItemV.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim vcboVat As New CL_cmbVatList
        With vcboVat
            .ComboX = vcmbVat
            ' Lists only VAT codes where both IsOutput and IsAftVat are False.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False AndAlso row.Field(Of Boolean)("IsAftVat") = False), JS_Common.JS_dtVat))
        End With
    End Sub


    ''' <summary>
    ''' Validates List.ItemFData and shows the results on dgvItemV's columns. Unlike IsCheckItemM,
    ''' there is no empty-table check, so a table with no rows passes.
    ''' </summary>
    Private Function IsCheckItemV() As Boolean
        dgvItemV.ErrorReset()

        With List
            ' Commits pending edits to ItemFData before its rows are checked.
            .ItemFData.AcceptChanges()
        End With

        Dim vbIs As Boolean = True
        With List.ItemFData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' Scrap rows and rows with iItem above 0 are skipped entirely. For example, a row
                ' with iItem 2 is never flagged, while a row with iItem 0 must have FItemID,
                ' VatID, UMID and StoreID.
                If .Rows(i).Item("IsScrap") Then Continue For
                If .Rows(i).Item("iItem") > 0 Then Continue For

                If .Rows(i).Item("FItemID").Equals("") Then
                    .Rows(i).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("FItemID").Visible = True
                End If
                If .Rows(i).Item("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("VatID").Visible = True
                End If
                If .Rows(i).Item("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("UMID").Visible = True
                End If
                If .Rows(i).Item("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemV.Columns("StoreID").Visible = True
                End If

                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If .HasErrors Then
                tabDetail.SelectedTabPage = pageV
                vbIs = False
            End If
        End With
        Return vbIs
    End Function

    ''' <summary>
    ''' Picking an FItemID looks up that key in the search editor's data. It then copies the item's
    ''' name, store, units, decimals, iItem and Factor1 into the row. If the editor is not a
    ''' JS_SearchX or the key is not found, the row is left unchanged.
    ''' </summary>
    Private Sub dgvItemV_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItemV.CellValueChanged
        If iStatus <= AppAction.View Then Exit Sub
        Dim rowV As DataRow = dgvItemV.GetDataRow(e.RowHandle)
        If rowV Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "FItemID"
                Dim slk = TryCast(dgvItemV.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then Exit Sub
                Dim val As String = dgvItemV.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row = slk.GetRowByKeyValue(val)
                If row Is Nothing Then Exit Sub
                With rowV
                    .Item("ItemName1") = row.Item("ItemName1")
                    .Item("StoreID") = row.Item("StoreID")
                    .Item("UMID") = row.Item("UMID")
                    .Item("UMID1") = row.Item("UMID1")
                    .Item("UMID2") = row.Item("UMID2")
                    .Item("UMID3") = row.Item("UMID3")
                    .Item("iDecUM1") = row.Item("iDecUM1")
                    .Item("iDecUM2") = row.Item("iDecUM2")
                    .Item("iDecUM3") = row.Item("iDecUM3")
                    .Item("iItem") = row.Item("iItem")
                    .Item("Factor1") = row.Item("Factor1")
                End With

            ' Recalculates through CalcF with the same re-entry guard and error jump as the M
            ' grid. Here List.IsChangeF is left untouched.
            Case "UMID", "QtyUM", "CostOM", "AmtBefVat", "VatID", "AmtOfVat"
                On Error GoTo L0
                If CalcF.IsCalculating Then Exit Sub
                CalcF.IsCalculating = True
                CalcF.CalcQty(rowV, e.Column.Name)
                dgvItemV.UpdateSummary()
L0:
                CalcF.IsCalculating = False

        End Select
    End Sub

    ''' <summary>
    ''' Blanks RowID and unlocks the copy as in the M grid, but does not reset List.IsChangeF.
    ''' </summary>
    Private Sub dgvItemV_RowCopied(sender As Object, e As EventArgs) Handles dgvItemV.RowCopied
        Dim row As DataRow = TryCast(sender, DataRow)
        With row
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub


#End Region

    ''' <summary>
    ''' Activated fires every time the form becomes active again, so Thrilldown runs on each return
    ''' to this window and not only on first display.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
#End Region


End Class
