' Part of the norm form that drives the material detail grid (dgvItemM) and sets up the second
' grid (dgvItemS). Edits to an item cell fill the row from the chosen lookup record, and edits to
' quantity or cost cells run the shared quantity calculator and then the KG quantity. Both kinds
' of edit call DetailMAdd, which commits DetailM.DataList and appends a blank row once the last
' row has an item. IsCheckBalance compares the total KG weight of the materials with the product's
' unit weight and lets the user stop on a mismatch. GridS loads the stored layout of the second
' grid and fills its lookup combos.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL

Partial Public Class MM_frmNorm
    Inherits JS_Form

    ''' <summary>
    ''' Does nothing while iStatus is 1 or lower. Under Option Compare Text the Select Case on
    ''' column names ignores case, but the .Equals("KG") checks further down still match case
    ''' exactly.
    ''' </summary>
    Private Sub dgvItemM_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItemM.CellValueChanged
        If iStatus <= 1 Then Return
        Dim Row As DataRow = dgvItemM.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "MItemID"
                Dim cmb As JS_ComboX = TryCast(dgvItemM.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If cmb Is Nothing Then Exit Sub
                Dim Key As String = dgvItemM.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' A key with no matching lookup record leaves the row as it is.
                Dim o As Object = cmb.GetDataSourceRowByKeyValue(Key)
                If o Is Nothing Then Exit Sub
                With Row
                    .Item("ItemName1") = o.Item("ItemName1")
                    .Item("UMID1") = o.Item("UMID1")
                    .Item("UMID2") = o.Item("UMID2")
                    .Item("iDecUM1") = 10
                    .Item("iDecUM2") = 10
                    .Item("IsColor") = o.Item("IsColor")
                    .Item("IsSize") = o.Item("IsSize")
                    .Item("Factor1") = o.Item("Factor1")
                End With
                ' A filled item on the last row can trigger a new blank row.
                DetailMAdd(0)
            Case "QtyUM1", "QtyUM2", "QtyUM3", "CostUM1", "CostUM2", "CostUM3", "CostAmt"
                ' The error jump goes to L0 so that a failure in CalcQty or the KG step still
                ' clears IsCalculating.
                On Error GoTo L0
                With Calc
                    ' CalcQty writes other quantity and cost cells, which raises this event again.
                    ' The flag stops that nested call from recalculating on top of the running
                    ' one.
                    If .QtyCalc.IsCalculating Then Return
                    .QtyCalc.IsCalculating = True
                    .QtyCalc.QtyUM3 = "QtyUM3"
                    .QtyCalc.CostUM3 = "CostUM3"
                    .CalcQty(Row, e.Column.Name)
                End With
                ' QtyUM takes the quantity of the first unit that is KG, checking UMID1, then
                ' UMID2, then UMID3. For example, UMID1 "PCS", UMID2 "KG" and QtyUM2 3.5 give
                ' QtyUM 3.5. If no unit is KG, QtyUM is 0.
                If Row.Item("UMID1").Equals("KG") Then
                    Row.Item("QtyUM") = Row.Item("QtyUM1")
                ElseIf Row.Item("UMID2").Equals("KG") Then
                    Row.Item("QtyUM") = Row.Item("QtyUM2")
                ElseIf Row.Item("UMID3").Equals("KG") Then
                    Row.Item("QtyUM") = Row.Item("QtyUM3")
                Else
                    Row.Item("QtyUM") = 0
                End If
                DetailMAdd(0)
                dgvItemM.UpdateSummary()
L0:
                Calc.QtyCalc.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' The copied row gets an empty RowID, so it does not carry the identifier of the row it came
    ''' from.
    ''' </summary>
    Private Sub dgvItemM_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItemM.RowCopied
        Dim dRow As DataRow = TryCast(sender, DataRow)
        dRow.Item("RowID") = ""
    End Sub

    Private Sub dgvItemM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItemM.Click
        If iStatus <= 1 Then Return
        ' When the grid is empty, BefSave(1) must return True before a first row can be added.
        If dgvItemM.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        DetailMAdd(0)
    End Sub

    ''' <summary>
    ''' With _Step 0, a row is added only when the grid is empty or when the focus is on the last
    ''' row and that row's MItemID is filled. With 3 rows, focus on handle 2 and an item present, a
    ''' row is added; with focus on handle 1, nothing is added. _Step 1 skips these checks.
    ''' </summary>
    Private Sub DetailMAdd(Optional ByVal _Step As Byte = 0)
        If (iStatus <= 1) Then Exit Sub
        If (DetailM.DataList Is Nothing) Then Exit Sub
        ' AcceptChanges commits every pending edit in DataList before the totals are refreshed.
        DetailM.DataList.AcceptChanges()
        dgvItemM.UpdateTotalSummary()
        If _Step = 1 Then GoTo X0
        If dgvItemM.RowCount > 0 Then
            If (dgvItemM.FocusedRowHandle < (dgvItemM.RowCount - 1)) Then Exit Sub
            If (JS_IsNull(dgvItemM.GetRowCellValue(dgvItemM.FocusedRowHandle, "MItemID"), "").Equals("")) Then Exit Sub
        End If
X0:
        Dim Row As DataRow = DetailM.DataNewRow()
        ' The new row takes the version currently chosen in cmbVerID.
        Row.Item("MVerID") = cmbVerID.Text
    End Sub

    ''' <summary>
    ''' Returns False only when the user answers Yes to review a mismatch. In every other case it
    ''' returns True, including when neither product unit is KG.
    ''' </summary>
    Private Function IsCheckBalance() As Boolean
        If Not (txtUMID1.Text.Equals("KG") OrElse txtUMID2.Text.Equals("KG")) Then Return True
        ' Rows whose first unit is KG add their QtyUM1. The group key is always "KG", so there is
        ' at most one group, and BOM02(0) is the whole total.
        Dim BOM01 = From row In DetailM.DataList
                    Let UMID1 = row.Field(Of String)("UMID1"), UMID2 = row.Field(Of String)("UMID2"), QtyUM1 = row.Field(Of Decimal)("QtyUM1"), QtyUM2 = row.Field(Of Decimal)("QtyUM2")
                    Where UMID1.Equals("KG")
                    Group QtyUM1, QtyUM2 By UMID1 Into Grouped = Group
        Dim BOM02 = From item In BOM01
                    Select QtyUM1 = item.Grouped.Sum(Function(x) x.QtyUM1), QtyUM2 = item.Grouped.Sum(Function(x) x.QtyUM2)

        'Neu don vi tinh dau vao la KG
        Dim BOM03 = From row In DetailM.DataList
                    Let UMID1 = row.Field(Of String)("UMID1"), UMID2 = row.Field(Of String)("UMID2"), QtyUM1 = row.Field(Of Decimal)("QtyUM1"), QtyUM2 = row.Field(Of Decimal)("QtyUM2")
                    Where Not UMID1.Equals("KG") AndAlso UMID2.Equals("KG")
                    Group QtyUM1, QtyUM2 By UMID2 Into Grouped = Group
        ' Rows whose second unit is KG, but not their first, add their QtyUM2, so no row is
        ' counted twice.
        Dim BOM04 = From item In BOM03
                    Select QtyUM1 = item.Grouped.Sum(Function(x) x.QtyUM1), QtyUM2 = item.Grouped.Sum(Function(x) x.QtyUM2)
        ' Factor is the product's weight per unit: 1 when its first unit is KG, otherwise
        ' nudFactor1.
        Dim Factor As Decimal = IIf(txtUMID1.Text.Equals("KG"), 1, nudFactor1.Value)
        Dim Balance As Decimal
        Balance = 0
        If BOM02.Count > 0 Then Balance += BOM02(0).QtyUM1
        If BOM04.Count > 0 Then Balance += BOM04(0).QtyUM2
        ' With Factor 2, a balance of 1.8 asks about being too light, 2.5 (above 2.4) asks about
        ' being too heavy, and 2.2 passes without a prompt.
        If Balance < Factor Then
            If JS_MsgBox("Tổng trọng lượng NL đang NHỎ HƠN (<) so với trọng lượng 1 ĐVT sản phẩm." & vbNewLine & "Anh/Chị có muốn kiểm tra kỹ lại để tránh sai sót không ?", MsgBoxStyle.YesNo, JS_MsgImage.Questions, JS_MsgButton.Default) = Windows.Forms.DialogResult.Yes Then
                Return False
            Else
                Return True
            End If
        Else
            If Balance > (Factor * 1.2) Then
                If JS_MsgBox("Tổng trọng lượng NL đang LỚN HƠN 20% so với trọng lượng 1 ĐVT sản phẩm." & vbNewLine & "Anh/Chị có muốn kiểm tra kỹ lại để tránh sai sót không ?", MsgBoxStyle.YesNo, JS_MsgImage.Questions, JS_MsgButton.Default) = Windows.Forms.DialogResult.Yes Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        End If
    End Function

    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill
        Dim _Grid As New JS_GridLayout
        With _Grid
            ' The saved layout is keyed by the menu ID with "S" appended, which keeps it apart
            ' from the layout of the other grid.
            .GridID = MenuAllow.MenuID & "S"
            .GridView = dgvItemS
            .GridLayout()
        End With
        With dgvItemS
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            ' Cell-level multi-select lets the user pick ranges of cells instead of whole rows.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True
            'Freeze Columns UMID1, UMID2
            .Columns("UMID2").Fixed = FixedStyle.Right
            .Columns("UMID1").Fixed = FixedStyle.Right
        End With
        Dim cmbSItemID As JS_ComboX = TryCast(dgvItemS.Columns("SItemID").ColumnEdit, JS_ComboX)
        Dim cmbSItemIDLoad As New CL_cmbItemList
        With cmbSItemIDLoad
            .ComboX = cmbSItemID
            ' The item list holds only unlocked items with the given iItem value.
            .Where = " WHERE (IsLocked=0) AND (iItem=9)"
            .DataLoad()
        End With

        Dim cmbSColorID As JS_ComboX = TryCast(dgvItemS.Columns("SColorID").ColumnEdit, JS_ComboX)
        Dim cmbSColorIDLoad As New CL_cmbItemColor
        With cmbSColorIDLoad
            .ComboX = cmbSColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbSSizeID As JS_ComboX = TryCast(dgvItemS.Columns("SSizeID").ColumnEdit, JS_ComboX)
        Dim cmbSSizeIDLoad As New CL_cmbItemSize
        With cmbSSizeIDLoad
            .ComboX = cmbSSizeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbScrapID As JS_ComboX = TryCast(dgvItemS.Columns("ScrapID").ColumnEdit, JS_ComboX)
        Dim cmbScrapIDLoad As New AP_cmbSystemList
        With cmbScrapIDLoad
            .ComboX = cmbScrapID
            ' The scrap combo is filled from the system list filtered by "ScrapID".
            .FilterID = "ScrapID"
            .DataLoad()
        End With
    End Sub
End Class
