' Shows the tool lines of the request at List.ListPosition in a grid bound to List.ToolsData, with
' the request number, date and memo shown above it. On load the form builds the grid layout and a
' tools lookup once. ToolsLoad then refreshes the data and sets iStatus to 0 or 1 from the row
' count. Edit on the action bar raises iStatus to 3, which unlocks the grid and lets a chosen
' ToolsID fill ItemName1 and UMID1 from the lookup row. Save reloads only when List.ToolsSave
' succeeds, and Undo reloads at once, dropping edits. Text comparison makes string compares in
' this file ignore case.
Option Compare Text

Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class PM_frmRequestTools
    Inherits Welvotro.Libs.JS_Form

    Public Property List As New PM_clsRequest

    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill

        Dim objGridLayout As New JS_GridLayout
        With objGridLayout
            ' The layout key is the menu ID followed by "T", so a menu ID "PM01" gives "PM01T".
            .GridID = MenuAllow.MenuID & "T"
            .GridView = dgvItem
            .Layout()
        End With
        objGridLayout = Nothing

        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim clsToolsXX As New CL_slkItemList
        Dim srhToolsID As JS_SearchX = TryCast(dgvItem.Columns("ToolsID").ColumnEdit, JS_SearchX)
        ' Only item rows whose iItem value is above zero are offered in the ToolsID lookup.
        Dim rowsToolsXX = From row In JS_dtItem
                          Where row.Field(Of Byte)("iItem") > 0
                          Select row
        With clsToolsXX
            .SearchX = srhToolsID
            .DataSet(JS_Linq2Table(rowsToolsXX, JS_dtItem))
        End With
    End Sub

    Private Sub ToolsLoad()
        List.ToolsLoad()
        dgcItem.DataSource = List.ToolsData

        ' Status 1 means rows exist and 0 means the list is empty, and both keep the grid
        ' read-only until Edit sets status 3.
        iStatus() = IIf(dgvItem.RowCount > 0, 1, 0)
        With JS_ActionBar1
            .DataSource = List.ToolsData
            .EditEnable = MenuAllow.IsEdit
        End With
    End Sub

    ''' <summary>
    ''' Always returns True after clearing grid errors and accepting pending row changes in
    ''' ToolsData.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bCheck As Boolean = True
        dgvItem.ErrorReset()
        List.ToolsData.AcceptChanges()
        Return bCheck
    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim row As DataRow = List.ListPosition
        txtPRID.Text = row("RequestID")
        cldPRDate.DateTime = row("RequestDate")
        txtMemo1.Text = row("Memo1")

        IniGrid()
        ToolsLoad()
    End Sub

    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Lookup values are copied only while editing (status above 1), and in status 0 or 1 the
        ' change is ignored.
        If iStatus() <= 1 Then Exit Sub
        Dim row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ToolsID"
                Dim srhToolsID As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If srhToolsID Is Nothing Then Exit Sub
                Dim toolsValue As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim toolsDR = srhToolsID.GetRowByKeyValue(toolsValue)
                ' A key not found in the lookup leaves the row's name and unit as they were.
                If toolsDR Is Nothing Then Exit Sub
                With row
                    .Item("ItemName1") = toolsDR.Item("ItemName1")
                    .Item("UMID1") = toolsDR.Item("UMID1")
                End With

        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus() = 3
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvItem
            ' Status 0 or 1 makes the grid read-only, and any higher status allows edits.
            .OptionsBehavior.ReadOnly = IIf(iStatus() > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose()
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub
        With List
            ' A failed save keeps the grid's current rows and skips the reload.
            If Not .ToolsSave() Then Exit Sub
            ToolsLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ToolsLoad()
    End Sub
End Class
