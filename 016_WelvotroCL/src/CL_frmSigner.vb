' Keeps the CL_tblSigner table editable through a DevExpress grid. On load, the grid layout is
' applied and the whole table is read into ListData, which is bound through ListBind to the grid
' and the action bar. Saving goes through three steps in order: rows are validated, every database
' row is deleted, then each grid row is re-inserted through CL_spSigner_Save before reloading.
' iStatus is set by the data-source and edit handlers and decides whether the grid is read-only
' when the action bar's status changes.
Imports System.Windows.Forms
Imports Welvotro.Libs

Public Class CL_frmSigner
    ''' <summary>
    ''' ListLoad replaces this table, and the validation and save steps work on it directly.
    ''' </summary>
    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource

    ''' <summary>
    ''' Applies the layout stored under the current menu ID, then allows in-place editing, adding
    ''' and deleting rows, and cell multi-select, with sorting turned off.
    ''' </summary>
    Private Sub Grid()
        Dim clsLay As New Welvotro.Libs.JS_GridLayout
        With clsLay
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

        End With
    End Sub

    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CL_tblSigner"
            .SqlParaClear()
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind
        JS_ActionBar1.DataSource = ListBind
    End Sub

    ''' <summary>
    ''' Empties the whole table so that ListSave can rewrite it from the grid's rows; ClickSave
    ''' stops if this returns False.
    ''' </summary>
    Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "DELETE FROM CL_tblSigner"
            .SqlParaClear()
            Return .ExecNonQuery
        End With
    End Function

    Function ListSave() As Boolean
        ' IsCheckDetail has already called AcceptChanges, so rows are Unchanged here; SetAdded
        ' turns each one into an insert for TableSave, which suits the empty table left by
        ' ListDel.
        For iCount As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(iCount).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(iCount).RowState = DataRowState.Unchanged Then ListData.Rows(iCount).SetAdded()
            ListData.Rows(iCount).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSigner_Save"
            .SqlParaClear()
            ' The last argument names the ListData column that fills each parameter for every row
            ' saved.
            .SqlParaAdd("@SignID", SqlDbType.VarChar, 10, "SignID")
            .SqlParaAdd("@SGSigner", SqlDbType.NVarChar, 150, "SGSigner")
            .SqlParaAdd("@SGTitle", SqlDbType.NVarChar, 150, "SGTitle")
            .SqlParaAdd("@SGGender", SqlDbType.NVarChar, 50, "SGGender")
            .SqlParaAdd("@SGBirthdate", SqlDbType.Date, 18, "SGBirthdate")
            .SqlParaAdd("@SGReligion", SqlDbType.NVarChar, 50, "SGReligion")
            .SqlParaAdd("@SGEthnic", SqlDbType.NVarChar, 50, "SGEthnic")
            .SqlParaAdd("@SGIDNo", SqlDbType.NVarChar, 20, "SGIDNo")
            .SqlParaAdd("@SGIDDate", SqlDbType.Date, 18, "SGIDDate")
            .SqlParaAdd("@SGIDPalce", SqlDbType.NVarChar, 100, "SGIDPalce")
            .SqlParaAdd("@SGIDAddr", SqlDbType.NVarChar, 250, "SGIDAddr")
            .SqlParaAdd("@SGRemark", SqlDbType.NVarChar, 250, "SGRemark")

            Return .TableSave(ListData)
        End With
    End Function

    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvList.ErrorReset()
        ' Commits pending edits first, so deleted rows drop out and the remaining rows are checked
        ' as Unchanged.
        ListData.AcceptChanges()
        For Each dtR As DataRow In ListData.Rows
            With dtR
                .ClearErrors()

                ' An empty string or a DBNull cell is flagged.
                If .Item("SignID").ToString.Equals("") Then
                    .SetColumnError("SignID", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("SignID").Visible = True
                End If

                If .Item("SGSigner").ToString.Equals("") Then
                    .SetColumnError("SGSigner", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("SGSigner").Visible = True
                End If

                If .Item("SGTitle").ToString.Equals("") Then
                    .SetColumnError("SGTitle", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("SGTitle").Visible = True
                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        ' If no errors were found, the True assigned at the start is returned.
        If ListData.HasErrors Then Return False
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuAllow.IsEdit = True
        Grid()
        ListLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Status 1 means viewing, so the next StatusChanged makes the grid read-only.
        iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 2
        ' An empty table gets one blank row, with both dates set to today, so there is a row to
        ' edit.
        If ListData.Rows.Count <= 0 Then
            Dim dtT As DataRow
            dtT = ListData.NewRow
            dtT.Item("SignID") = ("")
            dtT.Item("SGSigner") = ("")
            dtT.Item("SGTitle") = ("")
            dtT.Item("SGGender") = ("")
            dtT.Item("SGBirthdate") = (Today)
            dtT.Item("SGReligion") = ("")
            dtT.Item("SGEthnic") = ("")
            dtT.Item("SGIDNo") = ("")
            dtT.Item("SGIDDate") = (Today)
            dtT.Item("SGIDPalce") = ("")
            dtT.Item("SGIDAddr") = ("")
            dtT.Item("SGRemark") = ("")
            ListData.Rows.Add(dtT)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The table is emptied only after validation passes, and the reload shows what the
        ' database now holds.
        If Not IsCheckDetail() Then Exit Sub
        If Not ListDel() Then Exit Sub
        If Not ListSave() Then Exit Sub
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' The grid is editable only when iStatus exceeds 1, for example 2 after ClickEdit; a
            ' data-source change sets it back to 1, which keeps the grid read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

End Class
