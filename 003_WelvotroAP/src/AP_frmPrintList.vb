' Lets the user search print entries and pick one or more of them, collected in Listed.DataSaved,
' before the dialog closes with OK. On load, both grids get the same layout and the find bar is
' set up. Each search reloads Listed through DataFind and rebinds the grids. Selected copies rows
' from the list grid into DataSaved, skipping any PrintID already there. Save runs Selected first
' and then accepts the dialog, and a double-click on the list does the same. Listed must be set
' before the form loads, because IniGrid and Me_Load read its FilterID and IsMultiSelect.
Imports Welvotro.Libs
Public Class AP_frmPrintList
    ''' <summary>
    ''' Shared state for every method: filter ID, multi-select flag, the loaded list and the saved
    ''' selection.
    ''' </summary>
    Property Listed As New CZ_clsPrintList
    Public Property FindDefault As New List(Of JS_Find)
    Public Property IsFindWhenOpen As Boolean = False
    ''' <summary>
    ''' EntryID and EntryText take PrintID and PrintName from the row Selected handled last; in
    ''' multi-select mode that is the last checked row.
    ''' </summary>
    Public Property EntryID As String
    Public Property EntryText As String
    Private Sub IniGrid()
        Dim objlayout As New JS_GridLayout
        With objlayout
            ' Both grids use the key "CZ" plus FilterID, so a FilterID of "PR" lays out both from
            ' "CZPR".
            .GridID = "CZ" + Listed.FilterID
            .GridView = dgvList
            .Layout()
        End With
        objlayout = Nothing
        Dim objlayout1 As New JS_GridLayout
        With objlayout1
            .GridID = "CZ" + Listed.FilterID
            .GridView = dgvSave
            .Layout()
        End With
        objlayout1 = Nothing
        dgcList.Dock = DockStyle.Fill
        With dgvList
            .OptionsBehavior.ReadOnly = True
            .OptionsView.ShowAutoFilterRow = True
            .IsCustomSelection = Listed.IsMultiSelect
        End With
        dgcSave.Dock = DockStyle.Fill
        With dgvSave
            .OptionsBehavior.ReadOnly = True
            .OptionsView.ShowAutoFilterRow = True
            .IsCustomSelection = Listed.IsMultiSelect
        End With
        If Listed.DataSaved IsNot Nothing Then
            ' A saved table with zero or one row is emptied before binding, so the saved tab opens
            ' only when two or more rows were passed in.
            If Listed.DataSaved.Rows.Count <= 1 Then Listed.DataSaved.Rows.Clear()
            dgcSave.DataSource = Listed.DataSaved
            If dgvSave.RowCount > 0 Then Me.XtraTabControl1.SelectedTabPage = page2
        End If
        ShowHide()
    End Sub


    Private Sub ShowHide()
        With JS_ActionBar1
            ' Add and Edit appear only in multi-select mode.
            .AddVisible = Listed.IsMultiSelect
            .EditVisible = Listed.IsMultiSelect
            .AddEnable = dgvSave.RowCount >= 0
            .EditEnable = dgvSave.RowCount >= 0
            .SaveEnable = True
            .CloseEnable = True
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        Listed.ListLoad(where)
        JS_ActionBar1.DataSource = Listed.DataList
        dgcList.DataSource = Listed.DataList
        dgcSave.DataSource = Listed.DataSaved
        XtraTabControl1.SelectedTabPage = page1
        ' Checks are cleared after a reload so checks on the previous results do not reach
        ' Selected.
        If Listed.IsMultiSelect = True Then dgvList.CheckSelection.SelectedRows.Clear()
    End Sub

    Private Sub Selected()
        ' The focused row is used when multi-select is off, or when it is on but nothing is saved
        ' and nothing is checked.
        If Not Listed.IsMultiSelect OrElse (Listed.DataSaved.Rows.Count <= 0 AndAlso dgvList.CheckSelection.SelectedCount <= 0) Then
            Dim drdata As DataRow = dgvList.GetFocusedDataRow
            If drdata IsNot Nothing Then
                EntryID = drdata("PrintID")
                EntryText = drdata("PrintName")
                ' A result below zero means the PrintID is not saved yet, so duplicates are never
                ' copied.
                If JS_Data.JS_FindInTable(Listed.DataSaved, "PrintID", EntryID) < 0 Then
                    Dim drNew As DataRow = Listed.DataSaved.NewRow
                    JS_Data.JS_CopyRow(drdata, drNew)
                    ' In single mode the saved table is replaced with just this row.
                    Listed.DataSaved.Rows.Clear()
                    Listed.DataSaved.Rows.Add(drNew)
                End If
            End If
        Else
            ' In multi mode each checked row is appended and earlier saved rows are kept.
            For Each drdata As DataRow In dgvList.CheckSelection.SelectedRows
                EntryID = drdata("PrintID")
                EntryText = drdata("PrintName")
                If JS_Data.JS_FindInTable(Listed.DataSaved, "PrintID", EntryID) < 0 Then
                    Dim drNew As DataRow = Listed.DataSaved.NewRow
                    JS_Data.JS_CopyRow(drdata, drNew)
                    Listed.DataSaved.Rows.Add(drNew)
                End If
            Next
        End If
        Listed.DataSaved.AcceptChanges()

    End Sub

    Private Sub Save()
        JS_ActionBar1.MsgClear()
        JS_ActionBar1.SaveEnable = True
        Selected()
        ' Because Selected ran first, the focused or checked rows count even if Add was never
        ' clicked; with no rows the dialog stays open and shows the message.
        If Listed.DataSaved Is Nothing OrElse Listed.DataSaved.Rows.Count <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Không có gì để lưu cả."
                .Msg2 = "Nothing to save."
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        With JS_FindBar1
            .FindDefault = FindDefault
            .FindLoad("CZ" + Listed.FilterID)
            .Except = Listed.Except
            ' When IsFindWhenOpen is set, a search runs as soon as the form opens.
            If IsFindWhenOpen Then .Find()
        End With

    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickClose
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Selected()
        ShowHide()
        ' Checks are cleared after adding, so the next Add only takes newly checked rows.
        dgvList.CheckSelection.ClearSelection()
        JS_ActionBar1.MsgSet = "Đã ghi nhớ"
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Edit removes rows: the checked saved rows if any are checked, otherwise the whole saved
        ' table.
        If dgvSave.CheckSelection.SelectedCount > 0 Then
            dgvSave.DeleteSelectedRows()
        Else
            If Listed.DataSaved IsNot Nothing Then Listed.DataSaved.Rows.Clear()
        End If
        ShowHide()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        Save()
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Single clicks are ignored; only a double-click saves.
        If e.Clicks <= 1 Then Exit Sub
        Save()
    End Sub
End Class
