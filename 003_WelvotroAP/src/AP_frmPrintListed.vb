' A dialog for searching a print list and picking one or more entries, returning the choice
' through DialogResult. On load it lays out the grid and find bar, both keyed by "CZ" plus the
' filter ID, and can run the search at once. A search loads data into Listed and binds its table
' to both the grid and the action bar. Save can be reached from the save button, the find bar's
' select button or a double click. It fills Listed.SelectedRows, EntryID and EntryText, then
' closes with OK, while Close rejects pending row changes and cancels.
Imports Welvotro.Libs

Public Class AP_frmPrintListed
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Holds the filter ID, multi-select flag, loaded table and selected rows that the form's
    ''' methods read and write.
    ''' </summary>
    Public Property Listed() As New CZ_clsPrintListed

    Public Property FindDefault() As New JS_Find
    ''' <summary>
    ''' When True, Me_Load runs the search right away, so the grid is filled as soon as the form
    ''' opens.
    ''' </summary>
    Public Property IsFindWhenOpen() As Boolean = False

    Public Property EntryID() As String
    Public Property EntryText() As String

    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "CZ" & Listed.FilterID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsBehavior.ReadOnly = True
            .OptionsView.ShowAutoFilterRow = True
            ' Check-box selection is turned on only in multi-select mode, and Save's multi-select
            ' branch depends on those check marks.
            .IsCustomSelection = Listed.IsMultiSelect
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        Listed.DataLoad(_Where)
        JS_ActionBar1.DataSource = Listed.DataList
        dgcList.DataSource = Listed.DataList
        dgvList.BestFitColumns()

        ' Clears check marks left from an earlier search, so rows that are no longer shown do not
        ' stay selected.
        If Listed.IsMultiSelect Then dgvList.CheckSelection.SelectedRows.Clear()
    End Sub

    ''' <summary>
    ''' All rows get IsSelected = 0, then the checked rows get 1. EntryID and EntryText end with the
    ''' last checked row. With two or more rows checked, EntryID is emptied but EntryText keeps the
    ''' last name. AcceptChanges commits the flags, so Close's RejectChanges will not undo them.
    ''' </summary>
    Private Sub Selected()
        Listed.SelectedRows = dgvList.CheckSelection.SelectedRows
        For Each r As DataRow In Listed.DataList.Rows
            r("IsSelected") = 0
        Next
        For Each r As DataRow In dgvList.CheckSelection.SelectedRows
            r("IsSelected") = 1
            EntryID = r("PrintID")
            EntryText = r("PrintName")
        Next
        If dgvList.CheckSelection.SelectedCount > 1 Then EntryID = ""
        Listed.DataList.AcceptChanges()
    End Sub

    Private Sub Save()
        JS_ActionBar1.SaveEnable = True
        If Listed.IsMultiSelect Then
            If Listed.DataList Is Nothing OrElse Listed.DataList.Rows.Count <= 0 Then
                With Libs.JS_Common.JS_Msg
                    .Msg1 = "Không có gì để lưu cả."
                    .Msg2 = "Nothing to save."
                End With

                JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
                Return
            End If

            If dgvList.CheckSelection.SelectedCount <= 0 Then
                ' If nothing is checked but a row has focus, the code jumps to the single-row
                ' path. For example, with FocusedRowHandle 3 and no check marks, row 3 is
                ' returned.
                If dgvList.FocusedRowHandle >= 0 Then GoTo DoFocus

                With Libs.JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị phải tick chọn mã danh mục để in."
                    .Msg2 = "Please select as least one row"
                End With

                JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
                Return
            End If
            Selected()
        Else
DoFocus:
            Dim rFocus As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
            ' A handle with no data row returns Nothing, so the dialog stays open.
            If rFocus Is Nothing Then Return
            Listed.SelectedRows.Clear()
            Listed.SelectedRows.Add(rFocus)

            EntryID = rFocus("PrintID")
            EntryText = rFocus("PrintName")

        End If

        DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Grid()

        With JS_ActionBar1
            .EditEnable = True
            .SaveEnable = True
            .CloseEnable = True
        End With

        With JS_FindBar1
            If FindDefault.DataField.Equals("") = False Then
                .FindDefaultClear()
                .FindDefaultAdd(FindDefault)
            End If
            .FindLoad("CZ" & Listed.FilterID)
            .Except = Listed.Except
            If IsFindWhenOpen Then .Find()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub


    Private Sub JS_ActionBar1_ClickClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickClose
        Listed.DataList.RejectChanges()
        DialogResult = DialogResult.Cancel
    End Sub


    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        Save()
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        Save()
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double click (Clicks of 2 or more) confirms, and a single click just moves the
        ' focus.
        If e.Clicks <= 1 Then Exit Sub
        Save()
    End Sub
End Class
