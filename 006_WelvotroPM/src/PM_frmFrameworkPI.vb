''' <summary>
''' Shows the framework settings for the current menu transaction in a banded grid, binds three
''' header fields to one record, and lets a root user edit and save them. Load runs Grid, then
''' DataLoad, then ListBind, in that order. iStatus drives the screen: it is 1 when rows are loaded,
''' 0 when the table is empty, and Edit sets it to 3, which unlocks the grid. Each column named fXxx
''' can be edited only when the row's uXxx flag is true. A disabled row blocks every column except
''' IsDisable. Save writes the header first, then the sub rows, and reloads afterwards.
''' </summary>
Public Class PM_frmFrameworkPI
    Public Property IsChanged As Boolean = False
    ''' <summary>
    ''' Shared by every handler: SubData feeds the grid and action bar, and ListBind feeds the
    ''' header controls.
    ''' </summary>
    Private Property List As New AP.AP_clsFramework

#Region "Init"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        '--------- Layout
        With New Libs.JS_BandLayout
            ' GridID picks which layout is applied, so it is set before Layout is called.
            .GridID = "APFRW"
            .BandGrid = dgbList
            .Layout()
        End With

        '--------- Init Grid
        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            ' With cell selection, users select single cells, not whole rows.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .Columns("fMarginPlus").Visible = False   'Tmp
            .Columns("fChangeItem").Visible = False   'Tmp
            .Columns("fFarDevDate").Caption = "Cho nhận trễ hạn"
            .Columns("fFarDevDate").ToolTip = "Cho nhận hàng, khi NCC giao hàng trễ hạn."
            .Columns("fFarDeadDate").Caption = "Cho nhận trễ SO"
            .Columns("fFarDeadDate").ToolTip = "Cho nhận hàng, khi NCC giao hàng trễ hạn sử dụng của SO."
        End With
    End Sub
    Private Sub DataLoad()
        ' TransID must be set before DataLoad so the rows belong to the current menu.
        List.TransID = MenuAllow.MenuID
        List.DataLoad()

        dgcList.DataSource = List.SubData
        ' Grid and action bar share the same table, so both act on the same rows.
        JS_ActionBar1.DataSource = List.SubData
    End Sub
    Private Sub ListBind()
        ' Binding the same property twice throws, so later calls return at once.
        If nudtChangeQty.DataBindings.Count > 0 Then Exit Sub

        txtTransName.DataBindings.Add(New Binding("Text", List.ListBind, "TransName1", True))
        nudtChangeQty.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeQty", True))
        nudtChangeUnit.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeUnit", True))
    End Sub
#End Region

#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IsChanged = False

        Grid()
        DataLoad()

        ListBind()
        ' This runs after DataLoad, so iStatus already reflects whether any rows were loaded.
        JS_ActionBar1.EditEnable = (iStatus = 1 AndAlso Libs.JS_Common.JS_IsRootUser)
    End Sub
#End Region

#Region "Grid"
    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        iStatus = IIf(List.SubData.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub dgbList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbList.ShowingEditor
        ' Checks apply only in edit status; at 0 or 1 the grid is read-only.
        If iStatus <= 1 Then Exit Sub
        If dgbList.FocusedRowHandle < 0 Then Exit Sub

        Dim drv As DataRow = dgbList.GetDataRow(dgbList.FocusedRowHandle)
        ' A disabled row stays editable only in IsDisable, so it can be re-enabled.
        If drv("IsDisable") Then
            If dgbList.FocusedColumn.Name.Equals("IsDisable") Then
                Exit Sub
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

        Dim sColName As String = dgbList.FocusedColumn.Name
        If sColName.StartsWith("f") Then
            ' For example, column fFarDevDate reads flag uFarDevDate; if that flag is false,
            ' editing is cancelled.
            Dim sCtrlName As String = "u" & sColName.Substring(1, sColName.Length - 1)
            If Not drv(sCtrlName) Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub dgbList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim drv As DataRow = dgbList.GetDataRow(e.RowHandle)
        If drv("IsDisable") Then
            ' Cells at visible index 0 and 1 keep their normal colour even on disabled rows.
            If e.Column.VisibleIndex <= 1 Then Exit Sub
            e.Appearance.BackColor = Color.Gray
            e.Appearance.BackColor2 = Color.Gray
        Else
            ' Uses the same f-to-u pairing as ShowingEditor, so grey cells are the ones that
            ' refuse editing.
            If e.Column.Name.StartsWith("f") Then
                Dim sCtrlName As String = "u" & e.Column.Name.Substring(1, e.Column.Name.Length - 1)
                If Not drv(sCtrlName) Then
                    e.Appearance.BackColor = Color.Gray
                    e.Appearance.BackColor2 = Color.Gray
                End If
            End If
        End If
    End Sub
#End Region

#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' If the header save fails, the sub rows are not saved and nothing is reloaded, so the
        ' edits stay on screen.
        If Not List.ListSave Then Exit Sub
        If Not List.SubSave Then Exit Sub

        IsChanged = True
        ' Reloading resets the data source, which sets iStatus back to 0 or 1 and so ends edit
        ' mode.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo throws away edits by reloading the data.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.EditEnable = (iStatus = 1 AndAlso Libs.JS_Common.JS_IsRootUser)

        With dgbList
            ' The grid is writable only when iStatus is above 1.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
