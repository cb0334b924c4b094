Imports Welvotro.Libs

Public Class SM_frmFrameworkST
    Inherits Libs.JS_Form
    Public Property IsChanged As Boolean
    Private Property List As New AP.AP_clsFramework
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oGridLD As New Libs.JS_BandLayout
        With oGridLD
            .GridID = "APFRW"
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .Columns("fChangeItem").Visible = False
            .Columns("fFarDevDate").Visible = False
            .Columns("fFarDeadDate").Visible = False
            .Columns("fMarginPlus").Visible = False
        End With
    End Sub

    Private Sub DataLoad()
        List.TransID = MenuAllow.MenuID
        List.DataLoad()
        dgcList.DataSource = List.SubData
        JS_ActionBar1.DataSource = List.SubData
    End Sub

    Private Sub ListBind()
        ' Binding the same property twice throws, so bindings are added only once.
        If nudtChangeQty.DataBindings.Count > 0 Then Exit Sub
        txtTransName.DataBindings.Add("Text", List.ListBind, "TransName1", True)
        nudtChangeQty.DataBindings.Add("Value", List.ListBind, "tChangeQty", True)
        nudtChangeUnit.DataBindings.Add("Value", List.ListBind, "tChangeUnit", True)

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IsChanged = False
        Grid()
        DataLoad()
        ListBind()
        JS_ActionBar1.EditEnable = JS_IsRootUser
    End Sub

#Region "<<Grid>>"
    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' Status 1 means data is present, and only status 1 allows Edit (see StatusChanged).
        iStatus = IIf(List.SubData.Rows.Count > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' In edit mode (iStatus above 1) this cancels editing of locked cells. On a disabled row only
    ''' the IsDisable cell stays editable. On other rows, a column named "fX" is editable only while
    ''' its "uX" flag is true, and columns not starting with "f" are always editable.
    ''' </summary>
    Private Sub dgbList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbList.ShowingEditor
        If iStatus <= 1 Then Exit Sub
        If dgbList.FocusedRowHandle < 0 Then Exit Sub
        Dim oRowTmp As DataRow = dgbList.GetDataRow(dgbList.FocusedRowHandle)

        If CBool(oRowTmp("IsDisable")) Then
            If dgbList.FocusedColumn.Name.Equals("IsDisable") Then Exit Sub
        Else
            Dim strColumnName As String = dgbList.FocusedColumn.Name
            If strColumnName.StartsWith("f") = False Then Exit Sub
            ' For example, "fMarginPlus" is paired with "uMarginPlus".
            Dim strColNameSub As String = "u" & strColumnName.Substring(1, strColumnName.Length - 1)

            If CBool(Not oRowTmp.Item(strColNameSub)) = False Then Exit Sub
        End If
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Greys cells with the same rule as ShowingEditor, except that disabled rows keep their first
    ''' two visible columns uncoloured. Keep both handlers in step.
    ''' </summary>
    Private Sub dgbList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim oRowTmp As DataRow = dgbList.GetDataRow(e.RowHandle)
        If CBool(oRowTmp("IsDisable")) Then
            If e.Column.VisibleIndex <= 1 Then Exit Sub
        Else
            If e.Column.Name.StartsWith("f") = False Then Exit Sub
            Dim strColNameSub As String = "u" & e.Column.Name.Substring(1, e.Column.Name.Length - 1)

            If CBool(Not oRowTmp.Item(strColNameSub)) = False Then Exit Sub
        End If

        e.Appearance.BackColor = Color.Gray
        e.Appearance.BackColor2 = Color.Gray
    End Sub
#End Region

#Region "<<ActionBar>>"
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' SubSave runs only if ListSave succeeds. The reload then shows what was stored.
        If List.ListSave() AndAlso List.SubSave() Then
            IsChanged = True
            DataLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards edits by reloading from the data source.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        JS_ActionBar1.EditEnable = iStatus = 1 AndAlso JS_IsRootUser

        With dgbList
            ' The grid is writable only in edit mode.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region
End Class
