' Edits the default item-group list for one job, identified by JobID and JobName, which are set
' before the form loads. On load the grid layout and item-group combo are prepared, then
' MZ_spJobDefault_Get fills ItemGrp, which the grid binds to. While editing, a blank row is
' appended once the last row gets an item group, and each row's name is copied from the combo.
' Save writes every row and then deletes stored rows outside the kept list, while Delete and Undo
' reload from the server. iStatus above 1 means editing and gates row adding and cell handling.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base

Public Class MZ_frmJobDefault
    Inherits JS_Form
    Public Property JobID As String
    Public Property JobName As String
    ''' <summary>
    ''' Holds the rows shown in the grid; DataLoad replaces it, and DataSave and the kept list in
    ''' ClickSave read it.
    ''' </summary>
    Private Property ItemGrp As DataTable
    Private Sub IniGrid()
        'Khai bao luoi
        Dim _JS_GridLayout As New Libs.JS_GridLayout
        With _JS_GridLayout
            ' The layout key is the menu ID with "D" appended, e.g. menu "M01" gives "M01D".
            .GridID = Me.MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With Me.dgvDetail
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
        End With
        'Combo
        Dim CmbItemGrp As JS_ComboX = TryCast(dgvDetail.Columns("ItemGrpID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemGrp
            .ComboX = CmbItemGrp
            ' Only unlocked item groups whose iItem is 7, 8 or 9 are offered in the combo.
            .Where = " WHERE ((IsLocked=0) AND (iItem IN (7,8,9)))"
            .DataLoad()
        End With
    End Sub
    Private Sub DataLoad()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobDefault_Get"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            ' Each load replaces the table, so rows edited but not saved are dropped; Undo relies
            ' on this to discard edits.
            ItemGrp = .ReturnDataTable
        End With
        'dgcDetail
        dgcDetail.DataSource = ItemGrp
    End Sub
    ''' <summary>
    ''' The Delete button passes the default empty Kept; which rows go for that value is decided by
    ''' the stored procedure.
    ''' </summary>
    Private Function DataDel(Optional ByVal Kept As String = "") As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobDefault_Del"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            .SqlParaAdd("@Kept", Kept)
            Return .ExecNonTrans

        End With
    End Function
    Private Function DataSave() As Boolean
        Dim nRow As Integer
        ' Unchanged rows are re-marked as Added so every grid row is written again. Deleted rows
        ' are skipped; ClickSave then deletes the stored rows that the grid no longer holds.
        For nRow = 0 To ItemGrp.Rows.Count - 1
            If ItemGrp.Rows(nRow).RowState = DataRowState.Deleted Then Continue For
            If ItemGrp.Rows(nRow).RowState = DataRowState.Unchanged Then
                ItemGrp.Rows(nRow).SetAdded()
            End If
            ItemGrp.Rows(nRow).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spJobDefault_Save"
            .SqlParaClear()
            .SqlParaAdd("@JobID", JobID)
            ' The last argument names the ItemGrp column each parameter is read from per row,
            ' while JobID and CreatorID stay the same for all rows.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@Ratio1", SqlDbType.Decimal, 18, "Ratio1")
            .SqlParaAdd("@Ratio2", SqlDbType.Decimal, 18, "Ratio2")
            .SqlParaAdd("@Ratio7", SqlDbType.Decimal, 18, "Ratio7")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ItemGrp)
        End With

    End Function
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        ' Rows are added only in edit mode and once data has been loaded.
        If iStatus <= 1 Then Exit Sub
        If ItemGrp Is Nothing Then Exit Sub
        ItemGrp.AcceptChanges()
        ' Unless _Step is 1, a row is added only when the grid is empty or the focused row is the
        ' last one and already has an ItemGrpID; e.g. with 3 rows and focus on handle 2 holding
        ' "G1", a fourth blank row is appended.
        If _Step <> 1 Then
            If dgvDetail.RowCount > 0 Then
                If dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then Exit Sub
                If JS_Funs.JS_IsNull(dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "ItemGrpID"), "").Equals("") Then Exit Sub
            End If
        End If
        Dim dr As DataRow = ItemGrp.NewRow
        With dr
            .Item("ItemGrpID") = ""
            .Item("ItemGrpName1") = ""
            ' New rows start with every ratio at 1.
            .Item("Ratio1") = 1
            .Item("Ratio2") = 1
            .Item("Ratio7") = 1
        End With
        ItemGrp.Rows.Add(dr)
    End Sub
#Region "Event"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        txtJobID.Text = JobID
        txtJobName1.Text = JobName
    End Sub
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim rData As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemGrpID"
                ' An empty cell leaves the name unchanged.
                If rData(e.Column.Name) Is DBNull.Value Then Exit Sub
                Dim Cmb As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If Cmb Is Nothing Then Exit Sub
                Dim _Value As String = CType(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                ' The name is looked up in the combo's data source by the chosen key; an unknown
                ' key leaves the row as is.
                Dim vRow = Cmb.GetDataSourceRowByKeyValue(_Value)
                If vRow Is Nothing Then Exit Sub
                With rData
                    .Item("ItemGrpName1") = vRow.Item("ItemGrpName1")
                End With
                ' Filling the last row's group appends the next blank row.
                ItemAddRow()
        End Select
    End Sub
    Private Sub dgvDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub
        ' Clicking the grid in edit mode gives an empty list its first row.
        ItemAddRow()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Any value above 1 counts as editing in this form's checks.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Not DataDel() Then Exit Sub
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvDetail
            ' The grid is editable only while iStatus is above 1.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving replaces the list: the grid rows are written first, then the stored rows for this
        ' JobID that the grid no longer holds are deleted, so a failed write leaves the stored list.
        If Not DataSave() Then Exit Sub
        ' The kept list joins every row's ItemGrpID with commas; rows G1, G2 and a blank row give
        ' "G1,G2,".
        If Not DataDel(String.Join(",", ItemGrp.Rows.Cast(Of DataRow).Select(Function(r) r("ItemGrpID")))) Then Exit Sub
        ' Returns to view mode and reloads to show the stored list.
        iStatus = 1
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading drops unsaved edits before returning to view mode.
        DataLoad()
        iStatus = 1
    End Sub
#End Region
End Class
