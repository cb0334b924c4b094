' Edits a transaction framework record: a few header values in bound editors and its detail rows
' in a banded grid, both taken from one AP_clsFramework object. Load builds the grid, fills it,
' then binds the header controls. iStatus gates editing: once it is above 1, the editor check lets
' each detail cell open only if its row and permission flags allow it. Save writes the header,
' then the detail rows, then reloads.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Public Class PM_frmFrameworkPC
    Inherits JS_Form

#Region "Properties..."

    Private Property List As New AP_clsFramework
    ''' <summary>
    ''' Set true after a successful save, so code holding the form can tell whether data was
    ''' written.
    ''' </summary>
    Public Property IsChanged As Boolean

#End Region

#Region "Form : Grid(), DataLoad(), ListBind()..."

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "APFRW"
            .BandGrid = dgbList : .Layout()
        End With

        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .Columns("fChangeUnit").Caption = "Cho nhập giá"
            .Columns("fChangeUnit").ToolTip = "Cho phép Users tự nhập giá vào Phiếu so sánh giá."
            .Columns("fMarginPlus").Visible = False
            .Columns("fChangeItem").Visible = False
            .Columns("fFarDevDate").Visible = False
            .Columns("fFarDeadDate").Visible = False
            .Columns("IsDisable").OptionsColumn.AllowEdit = False
        End With
    End Sub

    Private Sub DataLoad()
        ' The current menu ID selects which transaction's framework gets loaded.
        List.TransID = MenuAllow.MenuID
        List.DataLoad()
        dgcList.DataSource = List.SubData
        ' The grid and the action bar share the same SubData table.
        JS_ActionBar1.DataSource = List.SubData
    End Sub

    Private Sub ListBind()
        ' Bindings go on only once, so repeated calls do not stack duplicate bindings on the same
        ' controls.
        If nudtChangeQty.DataBindings.Count > 0 Then Exit Sub
        txtTransName.DataBindings.Add(New Binding("Text", List.ListBind, "TransName1", True))
        nudtChangeQty.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeQty", True))
        nudtChangeUnit.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeUnit", True))
        nudtPerClosed.DataBindings.Add(New Binding("Value", List.ListBind, "tPerClosed", True))
    End Sub
#End Region

#Region "Event : Form, Button..."

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Order matters: the grid columns are configured first, and the header bindings need
        ' List.ListBind, which is only filled after DataLoad.
        IsChanged = False
        Grid() : DataLoad() : ListBind()
        JS_ActionBar1.EditEnable = JS_IsRootUser
    End Sub
#End Region

#Region "Event : Grid..."
    Private Sub dgbList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgbList.DataSourceChanged
        ' Fresh data leaves edit mode; the status becomes 1 when rows exist and 0 when the table
        ' is empty.
        iStatus = IIf(List.SubData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgbList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbList.ShowingEditor
        'Begin:Control in Grid
        If Not iStatus > 1 Then Exit Sub
        If dgbList.FocusedRowHandle < 0 Then Exit Sub
        Dim dr As DataRow = dgbList.GetDataRow(dgbList.FocusedRowHandle)
        ' On a disabled row only the IsDisable column may open; every other cell is cancelled.
        If CBool(dr.Item("IsDisable")) Then
            If dgbList.FocusedColumn.Name.Equals("IsDisable") Then Exit Sub
        Else
            Dim sFieldName As String = dgbList.FocusedColumn.Name
            If sFieldName.StartsWith("f") Then
                ' Each "f" column is allowed by its "u" twin, e.g. fChangeUnit by uChangeUnit; a
                ' false flag falls through to cancel.
                Dim sFieldAllow = "u" & sFieldName.Substring(1, sFieldName.Length - 1)
                If Not dr.Item(sFieldAllow) Then
                Else
                    Exit Sub
                End If
            Else
                ' Columns not starting with "f" are left editable.
                Exit Sub
            End If
        End If
        e.Cancel = True 'End:Control in Grid
    End Sub

    Private Sub dgbList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        'Begin:Control in Grid
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim dr As DataRow = dgbList.GetDataRow(e.RowHandle)
        If CBool(dr.Item("IsDisable")) Then
            ' Disabled rows are grayed from the third visible column on; the first two keep normal
            ' colors.
            If Not e.Column.VisibleIndex > 1 Then Exit Sub
        Else
            If e.Column.Name.Equals("IsDisable") Then
            Else
                If e.Column.Name.StartsWith("f") Then
                    Dim sFieldAllow = "u" & e.Column.Name.Substring(1, e.Column.Name.Length - 1)
                    ' Same "f" to "u" flag rule as the editor check, so locked cells are also
                    ' shown gray, whatever the status.
                    If Not dr.Item(sFieldAllow) Then
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If
        End If
        With e.Appearance
            .BackColor = Color.Gray
            .BackColor2 = Color.Gray
        End With
        'End:Control in Grid
    End Sub

#End Region

#Region "Event : Action Bar..."
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' AndAlso means the detail rows are saved only if the header save succeeds.
        If List.ListSave() AndAlso List.SubSave() Then
            IsChanged = True
            DataLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo just reloads from the source, dropping unsaved edits.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        'CheckEdit Button
        JS_ActionBar1.EditEnable = iStatus = JS_Enum.StatuSoft.View AndAlso JS_IsRootUser

        'Grid
        With dgbList
            ' The grid is read-only unless the status is above 1, and rows can never be added or
            ' deleted.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region
 
End Class
