' A dialog that attaches a production row to one machine's entry in a daily schedule. The caller
' must set Plan and PlanRow before showing it, because loading reads Plan.Daily and the machine
' and time columns of PlanRow. The user searches by sales order, production order or item, and
' Plan.ItemLoad fills the grid. Picking a grid row copies its values into the editors. Add and
' Save then write the editors back into PlanRow and call Plan.ItemSave. Add clears the editors and
' keeps the dialog open, while Save closes it with OK.
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class YP_frmDailyScheAdd
#Region "Properties"
    Public Property DataSlkItem As DataTable
    Public Property PlanRow As DataRow
    Public Property Plan As YP_clsDailySche = New YP_clsDailySche
#End Region
#Region "Load"
    Private Sub IniForm()
        dgcDetail.Dock = DockStyle.Fill
        Dim layout As New JS_BandLayout
        With layout
            .GridID = "YPA"
            .BandGrid = dgbDetail
            .Layout()
        End With
        Dim items As New CL_slkItemList
        ' Only items whose iItem is 7 or 8 are offered, and the query result is turned back into a
        ' table shaped like JS_dtItem.
        Dim itemlist = From row In JS_dtItem Where {7, 8}.Contains(row.Field(Of Byte)("iItem")) Select row
        slkItemID.IsMenuHide = True
        With items
            .Search = slkItemID
            .DataSet(JS_Linq2Table(itemlist, JS_dtItem))
        End With
        ' The time editors start from PlanRow's current Time1 and Time2, so PlanRow must carry
        ' both columns.
        cldTime1.Time = PlanRow("Time1")
        cldTime2.Time = PlanRow("Time2")
        ' The first three characters of the menu ID decide which note fields appear; for any other
        ' prefix they stay as the designer set them.
        Select Case JS_Substring(MenuAllow.MenuID, 0, 3)
            Case "YPE"
                lblNoted1.Text = "Túi PE"
                lblNoted2.Text = "Dãy máy"
                lblNoted1.Visible = True
                lblNoted2.Visible = True
                txtNoted1.Visible = True
                txtNoted2.Visible = True
            Case "YPP"
                lblNoted1.Text = "Số thứ tự"
                lblNoted1.Visible = True
                txtNoted1.Visible = True
            Case "YPS"
                lblNoted1.Text = "Ống thâu"
                lblNoted1.Visible = True
                txtNoted1.Visible = True
        End Select
    End Sub
#Region "Item"
    Private Sub ItemLoad()
        Dim para As New JS_ParaFR
        With para
            .DepartID = Plan.Daily.DepartID
            .SOID = txtSOID.Text
            .MOID = txtMOID.Text
            .ItemID = slkItemID.Text
        End With
        ' Results are filtered by the department of Plan.Daily plus whichever search texts are
        ' filled. Clearing afterwards drops a selection that may not be in the new results.
        Plan.ItemLoad(para)
        dgcDetail.DataSource = Plan.ItemBind
        ItemClear()
    End Sub
    Private Sub ItemClear()
        ' RowID is blanked on the caller's PlanRow itself, not only on the form.
        PlanRow("RowID") = ""
        txtMOfRowID.Text = ""
        txtAbcID.Text = ""
        nudQtyUM1.Value = 0
        ' The quantity has just been set to 0, so this is always False and Save stays off until a
        ' grid row is picked.
        JS_ActionBar1.SaveEnable = ((nudQtyUM1.Value > 0) AndAlso (Not txtMOID.Text.Equals("")))
    End Sub
    Private Sub ItemSelect()
        ' When no data row is focused, no row is returned and the selection is cleared instead.
        Dim row As DataRow = dgbDetail.GetDataRow(dgbDetail.FocusedRowHandle)
        If row Is Nothing Then
            ItemClear()
        Else
            txtMOfRowID.Text = row("MOfRowID")
            slkItemID.Text = row("FItemID")
            txtAbcID.Text = row("AbcID")
            nudQtyUM1.Value = row("QtyUM1")
        End If
        ' Save depends only on a picked row, so a zero quantity still enables it; BefSave checks
        ' again before writing.
        JS_ActionBar1.SaveEnable = (Not txtMOfRowID.Text.Equals(""))
    End Sub
#End Region
    Private Function BefGet() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' At least one of the three search values is required, and all three editors get the error
        ' so the user sees where to type.
        If slkItemID.Text.Equals("") AndAlso txtMOID.Text.Equals("") AndAlso txtSOID.Text.Equals("") Then
            JS_Common.JS_ErrorPro.SetError(txtMOID, "Anh/Chị phải nhập giá trị tìm dữ liệu.")
            JS_Common.JS_ErrorPro.SetError(txtSOID, "Anh/Chị phải nhập giá trị tìm dữ liệu.")
            JS_Common.JS_ErrorPro.SetError(slkItemID, "Anh/Chị phải nhập giá trị tìm dữ liệu.")
            Return False
        End If
        Return True
    End Function
    Private Function BefSave() As Boolean
        JS_ActionBar1.MsgClear()
        If JS_Funs.JS_ErrorValidate(nudQtyUM1, "") Then Return False
        ' A row from the grid is required, shown by a non-empty hidden MOfRowID.
        If txtMOfRowID.Text.Equals("") Then
            JS_ActionBar1.MsgSet = "Anh/Chị phải chọn Sản phẩm sản xuất."
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cldWorkDate.DateTime = Plan.Daily.WorkDate
        txtMachineID.Text = PlanRow("MachineID")
        txtMachineName1.Text = PlanRow("MachineName1")
        Call IniForm()
        Call ItemClear()
        iStatus = 2
        ' Zero width hides MOfRowID but keeps it as the holder of the picked row's key, and its
        ' change event enables the quantity editor.
        txtMOfRowID.Width = 0
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSOID.Focus()
    End Sub
    Private Sub btnData_Click(sender As Object, e As EventArgs) Handles btnData.Click
        If Not BefGet() Then Exit Sub
        ItemLoad()
    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Dim row As DataRow = dgbDetail.GetDataRow(dgbDetail.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        With PlanRow
            .Item("FItemID") = slkItemID.Text
            .Item("Time1") = cldTime1.Time
            .Item("Time2") = cldTime2.Time
        End With
        ' Capacity can only lower the quantity. With the row's QtyUM1 at 500, a capacity of 320
        ' sets the editor to 320, while 600 leaves it unchanged. A capacity of 0 or less does
        ' nothing.
        Dim qty As Decimal = Plan.ItemCapa(PlanRow)
        If qty <= 0 Then Exit Sub
        If qty < row("QtyUM1") Then nudQtyUM1.Value = qty
    End Sub
    Private Sub dgbDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbDetail.RowCellClick
        Call ItemSelect()
    End Sub
    Private Sub dgbDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles dgbDetail.KeyDown
        ' Space or Enter selects the focused row in the same way as a click.
        If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Return Then Call ItemSelect()
    End Sub
    Private Sub txtMOfRowID_EditValueChanged(sender As Object, e As EventArgs) Handles txtMOfRowID.EditValueChanged
        nudQtyUM1.Enabled = (Not txtMOfRowID.Text.Equals(""))
    End Sub
#End Region
#Region "Set default"
    Private Sub slkItemID_EditValueChanged(sender As Object, e As EventArgs) Handles slkItemID.EditValueChanged
        ' The item name follows the lookup, and falls back to an empty string when there is no
        ' match.
        txtItemName1.Text = slkItemID.GetColumnValue("ItemName1", "")
    End Sub
#End Region
#Region "Toolbar"
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave() Then Exit Sub
        With PlanRow
            .Item("MOfRowID") = txtMOfRowID.Text
            .Item("Time1") = cldTime1.Time
            .Item("Time2") = cldTime2.Time
            .Item("QtyUM1") = nudQtyUM1.Value
            .Item("Remark") = txtRemark.Text
            .Item("Noted1") = txtNoted1.Text
            .Item("Noted2") = txtNoted2.Text
            .Item("Noted3") = txtNoted3.Text
        End With
        ' PlanRow already holds the editor values at this point, so a failed check or save leaves
        ' them written to the row.
        If Plan.ItemErrors(PlanRow) Then Exit Sub
        If Plan.ItemSave(PlanRow, 2) Then
            ' After a successful save the editors are cleared for the next pick, and the dialog
            ' stays open.
            ItemClear()
            iStatus = 2
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' These writes match those in Add, so the two lists must be changed together.
        With PlanRow
            .Item("MOfRowID") = txtMOfRowID.Text
            .Item("Time1") = cldTime1.Time
            .Item("Time2") = cldTime2.Time
            .Item("QtyUM1") = nudQtyUM1.Value
            .Item("Remark") = txtRemark.Text
            .Item("Noted1") = txtNoted1.Text
            .Item("Noted2") = txtNoted2.Text
            .Item("Noted3") = txtNoted3.Text
        End With
        If Plan.ItemErrors(PlanRow) Then Exit Sub
        ' OK is set only when the save succeeds, which closes the dialog for the caller.
        If Plan.ItemSave(PlanRow, 2) Then DialogResult = DialogResult.OK
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With JS_ActionBar1
            ' Every status change turns all three buttons on, overriding the Save state set by
            ' ItemClear and ItemSelect.
            .AddEnable = True
            .SaveEnable = True
            .CloseEnable = True
        End With
    End Sub
#End Region

End Class
