' Shows one transaction's framework settings: header fields bound to List.ListBind and a banded
' grid over List.SubData, both filled by DataLoad. iStatus drives editing. DataSourceChanged sets
' it to 1 when rows exist or 0 when none, ClickEdit sets it to 3, and StatusChanged keeps the grid
' read-only unless it exceeds 1. ShowingEditor and CustomDrawCell apply the same rule, so the
' cells drawn gray are the ones that refuse editing. Save writes the header and then the detail
' before reloading; Undo only reloads.
Imports Welvotro.Libs

Public Class PM_frmFrameworkPR
    Inherits Libs.JS_Form

    Private Property List As New AP.AP_clsFramework
    ''' <summary>
    ''' Set True only after both saves succeed and reset only on load, so a caller can tell whether
    ''' anything was saved while the form was open.
    ''' </summary>
    Public Property IsChanged() As Boolean = False
#Region "Lưới"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        Dim oLayout As New Libs.JS_BandLayout
        With oLayout
            .GridID = "APFRW"
            .BandGrid = dgbList
            .Layout()
        End With

        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            'Hide
            .Columns("fChangeUnit").Visible = False
            .Columns("fMarginPlus").Visible = False
        End With
    End Sub

#End Region

#Region "Dữ liệu"
    Private Sub DataLoad()
        List.TransID = MenuAllow.MenuID
        List.DataLoad()
        dgcList.DataSource = List.SubData

        JS_ActionBar1.DataSource = List.SubData

    End Sub

#End Region

#Region "Bind dữ liệu"
    Private Sub ListBind()
        ' Adding a second binding to the same property throws, so this exits once bindings exist;
        ' nudtChangeQty is checked as the marker for all five.
        If Me.nudtChangeQty.DataBindings.Count > 0 Then Exit Sub
        Me.txtTransName.DataBindings.Add(New Binding("Text", List.ListBind, "TransName1", True))
        Me.nudtChangeQty.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeQty", True))
        Me.nudtPerClosed.DataBindings.Add(New Binding("Value", List.ListBind, "tPerClosed", True))

        Me.nudvPrintMenu.DataBindings.Add(New Binding("Value", List.ListBind, "vPrintMenu", True))
        Me.nudvPrintStatus.DataBindings.Add(New Binding("Value", List.ListBind, "vPrintStatus", True))

    End Sub
#End Region

#Region "Sự kiện Form"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IsChanged = False

        ' Grid runs first so its column options are in place when DataLoad attaches SubData.
        Grid()
        DataLoad()
        ListBind()


        JS_ActionBar1.EditEnable = JS_IsRootUser

    End Sub
#End Region

#Region "Sự kiện lưới"
    Private Sub dgbList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbList.DataSourceChanged
        ' Both 1 (rows exist) and 0 (no rows) keep the grid read-only, because only values above 1
        ' allow editing.
        iStatus = IIf(List.SubData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgbList_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbList.ShowingEditor
        ' Editing needs ClickEdit to have raised iStatus above 1 and a real data row (handle 0 or
        ' more) to be focused.
        If iStatus <= 1 Then Return
        If dgbList.FocusedRowHandle < 0 Then Return

        Dim myRow As DataRow = dgbList.GetDataRow(dgbList.FocusedRowHandle)

        ' In a disabled row only the IsDisable flag itself can change, so the row can still be
        ' re-enabled.
        If myRow("IsDisable") Then
            If dgbList.FocusedColumn.Name.Equals("IsDisable") Then Exit Sub
            e.Cancel = True
            Exit Sub
        End If

        Dim sColName As String = dgbList.FocusedColumn.Name
        If sColName.StartsWith("f") Then
            ' Each f column is gated by its u twin: for fMarginPlus the check reads uMarginPlus,
            ' and False there cancels the edit.
            Dim sColNameCheck As String = "u" & sColName.Substring(1, sColName.Length - 1)
            If Not myRow(sColNameCheck) Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub dgbList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim myRow As DataRow = dgbList.GetDataRow(e.RowHandle)
        If myRow("IsDisable") Then
            ' Disabled rows are grayed except their first two visible columns (VisibleIndex 0 and
            ' 1).
            If e.Column.VisibleIndex <= 1 Then Exit Sub
            e.Appearance.BackColor = Color.Gray
            e.Appearance.BackColor2 = Color.Gray

        ElseIf e.Column.Name.StartsWith("f") Then
            Dim sColNameCheck As String = "u" & e.Column.Name.Substring(1, e.Column.Name.Length - 1)
            If Not myRow(sColNameCheck) Then
                e.Appearance.BackColor = Color.Gray
                e.Appearance.BackColor2 = Color.Gray
            End If
        End If

    End Sub
#End Region


#Region "Action bar"

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' SubSave runs only if ListSave succeeded; a failure leaves the edits on screen without
        ' reloading.
        If Not List.ListSave Then Exit Sub
        If Not List.SubSave Then Exit Sub
        IsChanged = True

        DataLoad()
    End Sub


    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub


    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()

        ' Edit is offered only in status 1 and only to a root user, so it is off while editing (3)
        ' or when there are no rows (0).
        JS_ActionBar1.EditEnable = iStatus = 1 AndAlso JS_IsRootUser
        With dgbList
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            ' Rows can never be added or deleted here, and each status change clears any active
            ' filter.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
