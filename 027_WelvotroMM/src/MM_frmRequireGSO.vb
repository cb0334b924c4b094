' Dialog for choosing one sales order, loading its items and saving the rows the user ticks. The
' txtSOID button opens an order picker, and btnCalc loads the typed order's items through List
' into the grid, filtered by StageID when one is set. btnOK writes each checked row under the
' form's SessionID through ItemSaved, and closes with OK only if that save succeeds.
Imports Welvotro.Libs

Public Class MM_frmRequireGSO
    ''' <summary>
    ''' Each form instance gets a fresh id, and ItemSaved keys all saved rows by it.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property StageID As String
    Public Property SODate As Date
    Private Property List As New MM_clsRequireGet
    Private Sub Grid()
        dgcItem.Dock = DockStyle.Fill
        Dim x As New JS_GridLayout
        With x
            .GridID = "SO2MR"
            .GridView = dgvItem
            .GridLayout()
        End With

        ' Checkbox row selection is what makes GetSelectedRows in ItemSaved return exactly the
        ' ticked rows.
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Function ItemSaved() As Boolean
        Dim ls As New AP.CZ_clsItemList
        With ls
            .SessionID = SessionID
            ' Earlier rows for this SessionID are cleared first, so pressing OK again replaces the
            ' saved set instead of adding duplicates. With nothing ticked, the session is left
            ' with no rows.
            .DataDel()

            For i As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
                Dim r As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                With .DataAdd()
                    !SOMRowID = r!SOMRowID
                    !SODRowID = r!SODRowID
                    !ViewI3ID = r!ViewI3ID
                    !QtyUM1 = r!QtyUM1RM
                End With
            Next
            Return .DataSave()
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        Grid()
        txtSOID.Focus()
    End Sub

    Private Sub txtSOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        Dim f As New AP.AP_frmPrintListed
        With f
            With .Listed
                .SessionID = JS_Funs.JS_NewID
                .MenuID = MenuAllow.MenuID
                .ListID = "SO"
                .FilterID = "SO"
                .Except = "((iSOType>0) AND (iClosed=0))"

                .IsMultiSelect = False
            End With

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty pick leaves txtSOID unchanged.
                If .EntryID.Equals("") Then Exit Sub

                txtSOID.Text = .EntryID
            End If
        End With

    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If JS_Funs.JS_ErrorValidate(txtSOID, "") Then Exit Sub

        With List
            ' List is keyed by the order id text, not by the form's SessionID.
            .SessionID = txtSOID.Text
            .Item_GSO()
        End With
        dgcItem.DataSource = List.ItemData
        ' With no StageID set, every loaded item stays visible.
        If String.IsNullOrEmpty(StageID) Then Exit Sub
        dgvItem.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[StageID] = ?", StageID)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not ItemSaved() Then Exit Sub

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
