' Dialog for picking a sales order, loading its items and recording the rows the user checks. The
' order ID comes from typing or from the picker behind txtSOID. btnCalc loads that order's items
' through MM_clsOrderGet and, when the caller set StageID, shows only that stage. btnOK passes the
' checked rows to ItemSaved, which rewrites a CZ_clsItemList stored under this dialog's SessionID.
' The dialog closes with OK only if that save succeeds.
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class MM_frmOrderGSO
    Inherits JS_Form

    ''' <summary>
    ''' Created once per dialog instance. It keys the saved item list, so a caller can read it after
    ''' OK to find the rows.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property StageID As String
    Public Property SODate As Date

    Private Property List As New MM_clsOrderGet

    Private Sub Grid()
        Me.dgcItem.Dock = DockStyle.Fill

        Dim grdLayout As New JS_GridLayout
        With grdLayout
            .GridID = "SO2MO"
            .GridView = Me.dgvItem
            .GridLayout()
        End With

        With Me.dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Function ItemSaved() As Boolean
        Dim clsList As New CZ_clsItemList
        With clsList
            .SessionID = Me.SessionID
            ' Clears earlier rows for this session first, so pressing OK again after a failed save
            ' does not stack duplicates.
            .DataDel()

            ' GetSelectedRows returns view row handles, and GetDataRow maps each handle back to
            ' its bound DataRow.
            For r As Integer = 0 To Me.dgvItem.GetSelectedRows().Count - 1
                Dim sRow As DataRow = Me.dgvItem.GetDataRow(Me.dgvItem.GetSelectedRows()(r))

                Dim nRow = .DataAdd()
                With nRow
                    !SODRowID = sRow.Item("SODRowID")
                    !ViewI3ID = sRow.Item("ViewI3ID")

                    !QtyUM1 = sRow.Item("QtyUM1RM")
                End With
            Next

            Return .DataSave()
        End With
    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ShowFull()

        Call Grid()

        Me.txtSOID.Focus()
    End Sub

    Private Sub txtSOID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.SessionID = JS_NewID()
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "((iSOType>0) AND (iClosed=0))"
            .Listed.IsMultiSelect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    Me.txtSOID.Text = .EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If JS_ErrorValidate(Me.txtSOID, "") Then Return

        With List
            ' The chosen order ID is passed to Item_GSO through the SessionID property.
            .SessionID = Me.txtSOID.Text
            .Item_GSO()
        End With
        Me.dgcItem.DataSource = List.ItemData

        If String.IsNullOrEmpty(StageID) Then Return
        ' For example, a StageID of "S1" shows only rows whose StageID column equals "S1".
        Me.dgvItem.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[StageID] = ?", StageID)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' If the save fails, the dialog stays open with the user's selection intact.
        If Not ItemSaved() Then Return
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
