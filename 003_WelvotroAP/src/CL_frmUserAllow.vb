' Loads and edits access rows for the list identified by CLID, either for one entry (iAllow = 1)
' or for one user. On load, Grid sets up the columns and decides whether AllowID fills UserID or
' EntryID. ListLoad then fetches rows through a stored procedure with those values. Saving makes a
' fresh SessionID, runs ListSave1 and then ListSave2 only if the first succeeds, and reloads
' afterward. The StatusChanged handler reads iStatus to switch the grid between read-only and
' editable.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class CL_frmUserAllow
    Inherits JS_Form

#Region "Properties"
    Public Property SessionID As String
    Public Property CLID As String
    Public Property CLName As String
    Public Property AllowID As String
    Public Property AllowName As String
    ''' <summary>
    ''' A value of 1 treats AllowID as an entry ID; any other value treats it as a user ID.
    ''' </summary>
    Public Property iAllow As Byte
    Private Property UserID As String
    Private Property EntryID As String
    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource
#End Region

#Region "Funtions"
    Private Sub Grid()
        'Layout
        Dim _grcLayout As New JS_GridLayout
        With _grcLayout
            .GridID = "CLUA"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            ' The IsView column is shown only when CLID is ADD, CLA or CLS.
            .Columns("IsView").Visible = IIf({"ADD", "CLA", "CLS"}.Contains(CLID), True, False)
        End With

        ' The columns hidden in each branch are the ones fixed by AllowID, since every loaded row
        ' shares that value; the other ID is left empty for the load and save procedures.
        If iAllow = 1 Then
            EntryID = AllowID
            UserID = ""
            With dgvList
                .Columns("EntryID").Visible = False
                .Columns("EntryName").Visible = False
            End With
        Else
            EntryID = ""
            UserID = AllowID
            With dgvList
                .Columns("UserID").Visible = False
                .Columns("UserName").Visible = False
            End With
        End If
    End Sub

    Private Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spUserAllow_Load"
            .SqlParaClear()
            .SqlParaAdd("@CLID", CLID)
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@EntryID", EntryID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind
        ' Both 1 and 0 leave the grid read-only, because the StatusChanged handler unlocks it only
        ' when iStatus is above 1.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub

    Public Function ListSave2() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spUserAllow_Save2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@CLID", CLID)
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@EntryID", EntryID)
            ' Reuses the SessionID that ListSave1 just wrote under, with the same fixed
            ' UserID/EntryID pair.
            ListSave2 = .ExecNonTrans()
        End With
    End Function

    Public Function ListSave1() As Boolean
        Dim i As Integer
        ' Unchanged rows are marked Added so that TableSave sends every remaining row, not only
        ' edited ones. Deleted rows are skipped, and Added or Modified rows keep their state.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spUserAllow_Save1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@CLID", CLID)
            ' These parameters name ListData columns, so their values come from each row as
            ' TableSave processes it.
            .SqlParaAdd("@EntryID", SqlDbType.VarChar, 20, "EntryID")
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@IsWrite", SqlDbType.Bit, 2, "IsWrite")
            .SqlParaAdd("@IsView", SqlDbType.Bit, 2, "IsView")
            ListSave1 = .TableSave(ListData)
        End With
    End Function

#End Region

#Region "Event"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = CLName
        txtAllowID.Text = AllowID
        txtAllowName.Text = AllowName
        ' Grid must run before ListLoad because it sets the UserID and EntryID that the load
        ' passes.
        Grid()
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' 3 is above 1, so the StatusChanged handler makes the grid editable.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' If either save returns False, the handler exits before reloading, so the edits stay in
        ' the grid.
        SessionID = JS_Funs.JS_NewID()
        If Not ListSave1() Then Exit Sub
        If Not ListSave2() Then Exit Sub
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Discards edits by reloading the rows from the server.
        ListLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            ' Every status change clears any filters and sorting the user applied.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

#End Region
End Class
