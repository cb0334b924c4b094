' Drives a packing-list entry form with pallet header fields bound to the list's header binding
' source and an editable grid of child pack rows. On load, the grid and container lookup are set
' up, then the list is loaded and bound. Entering a pack ID adds it through the list and reloads.
' Save runs BefSave's pack-number and weight checks before the list persists, and each action bar
' status change resets the grid's read-only, filter and sort options.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class SS_frmPackingList

    ''' <summary>
    ''' Created with the form, so DataLoad can use it without any prior assignment.
    ''' </summary>
    Private _List As New SS_clsPackingList
    Private Property List As SS_clsPackingList
        Get
            Return _List
        End Get
        Set(ByVal value As SS_clsPackingList)
            _List = value
        End Set
    End Property
    ''' <summary>
    ''' Called once from Me_Load before DataLoad. It applies the stored grid layout under ID PKL1,
    ''' enables in-place editing with row add/delete and cell multiselect, and fills the container
    ''' lookup with rows where IsClosed=0.
    ''' </summary>
    Private Sub IniGrid()
        '
        '- Khai bao Grid
        '
        Dim iGrid As New JS_GridLayout
        Dim iSort As SS_slkContList
        With iGrid
            .GridID = "PKL1"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .DeliLocked = 1
            '
            ' - Layout Grid
            '
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        iSort = New SS_slkContList
        With iSort
            .Search = slkContNo
            .Where = " WHERE (IsClosed=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Runs again after Enter, Undo and Delete, so header controls are bound only on the first
    ''' call, because adding a second binding to the same control property throws.
    ''' </summary>
    Private Sub DataLoad()
        List.IdentityID = MenuAllow.EntryID
        List.ListInfo()
        List.ListLoad()
        JS_ActionBar1.DataSource = List.ChildData
        dgcList.DataSource = List.ChildData
        '
        ' - Bind Header
        '
        If Not txtEntrySO.DataBindings.Count > 0 Then
            txtEntrySO.DataBindings.Add(New Binding("Text", List.ListBind, "EntrySO", True))
            txtItemID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemID", True))
            txtItemName.DataBindings.Add(New Binding("Text", List.ListBind, "ItemName1", True))
            slkContNo.DataBindings.Add(New Binding("Text", List.ListBind, "ContNo", True))
            nudPackNo.DataBindings.Add(New Binding("Value", List.ListBind, "PackNo", True))
            nudPalletKg.DataBindings.Add(New Binding("Value", List.ListBind, "PalletKg", True))
            nudKgNet.DataBindings.Add(New Binding("Value", List.ListBind, "KgNet", True))
        End If

    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' JS_ErrorPro is cleared first so error markers from an earlier attempt do not linger.
        If JS_Funs.JS_ErrorValidate(slkContNo, "") Then Return False

        '===== Kiem tra thu tu cac ki=============
        Dim xRes = From row In List.ChildData
                   Where row.RowState <> System.Data.DataRowState.Deleted
                   Let ParentID = row.Field(Of String)("ParentID")
                   Let Pack1No = row.Field(Of Integer?)("PackNo")
                   Let Pack2No = row.Field(Of Integer?)("PackNo")
                   Group Pack1No, Pack2No By ParentID Into Grouped = Group
                   Select ParentID, Pack1No = Grouped.Min(Function(x) x.Pack1No), Pack2No = Grouped.Max(Function(x) x.Pack2No)

        ' Only the first ParentID group is checked. Its lowest and highest PackNo must span
        ' exactly the number of current, undeleted rows. For example, packs 5 to 8 with four rows
        ' give 8-5+1=4 and pass, while packs 5, 6 and 8 give 4 against 3 rows and fail.
        If xRes.Count > 0 Then
            Dim vPack1No As Integer = xRes(0).Pack1No
            Dim vPack2No As Integer = xRes(0).Pack2No
            If List.ChildData.Select("", "", System.Data.DataViewRowState.CurrentRows).Length <> vPack2No - vPack1No + 1 Then
                JS_Funs.JS_MsgBox("Số thứ tự Kiện đóng vào 1 Pallet phải liên tục", MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
                Return False
            End If
        End If
        '====== Kiem tra trong luong========================
        Dim yRes = From row In List.ChildData
                   Where row.RowState <> System.Data.DataRowState.Deleted
                   Let ParentID = row.Field(Of String)("ParentID")
                   Let Kg1Net = row.Field(Of Decimal?)("KgNet")
                   Let Kg2Net = row.Field(Of Decimal?)("KgNet")
                   Group Kg1Net, Kg2Net By ParentID Into Grouped = Group
                   Select ParentID, Kg1Net = Grouped.Sum(Function(x) x.Kg1Net), Kg2Net = Grouped.Sum(Function(x) x.Kg2Net)
        ' Both sums are the same KgNet total of the first group, and the pallet net weight must
        ' stay within 95% to 105% of it. For example, packs totalling 200 kg allow 190 to 210.
        If yRes.Count > 0 Then
            Dim vMin As Decimal = CDbl(yRes(0).Kg1Net) * 0.95
            Dim vMax As Decimal = CDbl(yRes(0).Kg2Net) * 1.05
            If nudKgNet.Value < vMin OrElse nudKgNet.Value > vMax Then
                JS_ErrorPro.SetError(nudKgNet, "Trọng lượng (N.W) Pallet và Tổng trọng lượng Kiện (N.W) không được sai lệch quá (+/-) 5%.")
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' The form starts in Update status when a header record was loaded, otherwise Normal.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtIdentityID.Text = MenuAllow.EntryID
        IniGrid()
        DataLoad()
        If List.ListBind.Count > 0 Then
            iStatus = JS_EditStatus.Update
        Else
            iStatus = JS_EditStatus.Normal
        End If
    End Sub
    ''' <summary>
    ''' On Enter with a non-empty ID, data reloads and the box clears only if ListGet succeeds.
    ''' Focus returns either way for the next entry.
    ''' </summary>
    Private Sub txtPackID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPackID.KeyDown
        If e.KeyData = Keys.Enter Then
            If txtPackID.Text.Equals("") Then Exit Sub
            If List.ListGet(txtPackID.Text) Then
                DataLoad()
                txtPackID.Text = ""
            End If
            txtPackID.Focus()
        End If
    End Sub
    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_EditStatus.ModifyMore
        slkContNo.Focus()
    End Sub
    ''' <summary>
    ''' The status moves to Update only after both checks and the save succeed, so failed edits stay
    ''' open.
    ''' </summary>
    Private Sub ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If Not List.ListSave() Then Exit Sub
        iStatus = JS_EditStatus.Update
    End Sub
    ''' <summary>
    ''' Reloading discards unsaved grid and header edits.
    ''' </summary>
    Private Sub ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
        iStatus = JS_EditStatus.Update
    End Sub
    Private Sub ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel Then Exit Sub
        DataLoad()
        iStatus = JS_EditStatus.Update
    End Sub
    Private Sub Me_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' The grid is editable only for statuses ordered above Update. The filter and sorting
            ' are cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > JS_EditStatus.Update, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
End Class
