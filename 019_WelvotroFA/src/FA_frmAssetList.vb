' Manages the fixed-asset list form: a find-bar filter loads asset records into a master grid with
' a detail level, and the editor controls are bound to the same binding source. Add, copy, edit,
' delete, save and undo run through action-bar events and the shared iStatus value: 0 with no
' rows, 1 while browsing, 2 while adding and 3 while editing. While browsing, each card ID change
' reloads that card's move and pause histories; dialogs opened from those grids record new entries
' and then trigger a reload. In modal use, the find defaults restrict branch and period, and a
' double-click or Select returns the asset ID through MenuAllow.EntryID. Option Compare Text makes
' the Select Case tag comparisons case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Public Class FA_frmAssetList

#Region "Declare variables "
    ''' <summary>
    ''' Its ListBind is the single binding source shared by dgcList, JS_ActionBar1 and every bound
    ''' editor, so moving its position changes all of them together.
    ''' </summary>
    Private Property List As New FA_clsAssetList
    ''' <summary>
    ''' MoveF and Pause are keyed by CardID and refilled only in LoadDetail.
    ''' </summary>
    Private Property MoveF As New FA_clsAssetMove
    Private Property Pause As New FA_clsAssetPause
    ''' <summary>
    ''' BranchID and PeriodID are read only in FindBarLoad, and only when the form is modal.
    ''' </summary>
    Property BranchID As String
    Property PeriodID As String
#End Region


#Region "List data, constructors "
    ''' <summary>
    ''' Layout keys are MenuID for the list and MenuID+"M" for dgvDetail; GridMove uses the same "M"
    ''' key for dgvMove, so those two views share one saved layout.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "M"
            .GridView = dgvDetail
            .GridLayout()
        End With

    End Sub

    Private Sub GridMove()
        dgcMove.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "M"
            .GridView = dgvMove
            .GridLayout()
        End With
    End Sub

    Private Sub GridPause()
        dgcPause.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID + "P"
            .GridView = dgvPause
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' ForceInitialize must run before the level-tree node is added, so the detail view can attach
    ''' to the "Move" relation of the freshly bound data.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        dgcList.ForceInitialize()
        dgcList.LevelTree.Nodes.Add("Move", dgvDetail)
        dgvDetail.ViewCaption = "Bộ phận sử dụng"
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Every binding targets List.ListBind with formatting enabled; this runs once from Me_Load,
    ''' and binding the same control property a second time would throw.
    ''' </summary>
    Private Sub DataBind()
        txtCardID.DataBindings.Add(New Binding("Text", List.ListBind, "CardID", True))
        txtAssetID.DataBindings.Add(New Binding("Text", List.ListBind, "AssetID", True))
        cmbUMID.DataBindings.Add(New Binding("Text", List.ListBind, "UMID", True))
        cldDepDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DepDate", True))
        cmbFaAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "FaAcctID", True))
        cmbDepAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DepAcctID", True))
        nudFaMax.DataBindings.Add(New Binding("Value", List.ListBind, "FaMax", True))
        txtAssetName1.DataBindings.Add(New Binding("Text", List.ListBind, "AssetName1", True))
        txtAssetName2.DataBindings.Add(New Binding("Text", List.ListBind, "AssetName2", True))
    End Sub

    ''' <summary>
    ''' In modal use, BranchID= and PeriodID= conditions are added as defaults before FindLoad, so
    ''' the search is confined to the caller's branch and period.
    ''' </summary>
    Private Sub FindBarLoad()
        If Modal Then
            Dim Mang1 As New JS_Find()
            Dim Mang2 As New JS_Find()
            Mang1.DataField = "BranchID"
            Mang1.DataFunc = "="
            Mang1.DataValue = BranchID
            Mang2.DataField = "PeriodID"
            Mang2.DataFunc = "="
            Mang2.DataValue = PeriodID
            JS_FindBar1.FindDefaultAdd(Mang1)
            JS_FindBar1.FindDefaultAdd(Mang2)
        End If
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Asset accounts are unlocked leaf accounts starting with 21 but not 214; depreciation
    ''' accounts are unlocked leaf accounts starting with 214. For example, 2112 appears only in the
    ''' first combo and 2141 only in the second.
    ''' </summary>
    Private Sub LoadCombo()
        With New CL.CL_cmbAccountList
            .Combo = cmbFaAcctID
            .Where = " WHERE ((IsLocked=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%') AND (IsParent=0))"
            .DataLoad()
        End With
        With New CL.CL_cmbAccountList
            .Combo = cmbDepAcctID
            .Where = " WHERE ((IsLocked=0) AND (AccountID LIKE '214%') AND (IsParent=0))"
            .DataLoad()
        End With
        With New CL.CL_cmbItemUM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Both histories are keyed by whatever txtCardID currently shows, so after an add the grids
    ''' reload for the new row's card.
    ''' </summary>
    Private Sub LoadDetail()
        MoveF.CardID = txtCardID.Text
        Pause.CardID = txtCardID.Text
        MoveF.ListLoad()
        Pause.ListLoad()
        dgcMove.DataSource = MoveF.ListData
        dgcPause.DataSource = Pause.ListData
    End Sub

    ''' <summary>
    ''' ListWrite pushes the editor values into the list first, and iSave carries the add/edit state
    ''' to ListExists. Or, unlike OrElse, evaluates all five validations, so every failing field is
    ''' checked rather than stopping at the first.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(txtAssetID) Or JS_ErrorValidate(txtAssetName1) Or JS_ErrorValidate(cmbUMID) Or
            JS_ErrorValidate(cmbFaAcctID) Or JS_ErrorValidate(cmbDepAcctID) Then
            Return False
        End If
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtAssetID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtAssetID, "Số chứng từ bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region


#Region "Buttons, Fields from Actionbar , Findbar  "
    ''' <summary>
    ''' Grids are laid out before combos, data and bindings. Width 0 hides txtCardID while keeping
    ''' it bound, so its TextChanged still drives LoadDetail. The Copy item is added under btnAdd
    ''' and handled in MenuClick by its "Copy" tag.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        GridMove()
        GridPause()
        LoadCombo()
        FindBarLoad()
        DataBind()
        nudFaMax.MinValue = 0
        nudFaMax.MaxValue = -1
        txtCardID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Each rebind resets the state to 1 when rows exist and to 0 when the list is empty.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' A double-click returns the focused row's asset ID, read through the bound txtAssetID.
    ''' </summary>
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtAssetID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' An Excel import rebinds the grid and action bar but does not re-add the detail level as
    ''' DataFind does.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtAssetID.Text
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' During add or edit (iStatus 2 or 3), binding changes do not reload the histories; ClickAdd
    ''' and ClickSave call LoadDetail themselves.
    ''' </summary>
    Private Sub txtCardID_TextChanged(sender As Object, e As EventArgs) Handles txtCardID.TextChanged
        If iStatus > 1 Then Exit Sub
        LoadDetail()
    End Sub

    ''' <summary>
    ''' The renaming dialog writes the new ID into txtAssetID only on OK; StatusChanged enables
    ''' btnID only while browsing with edit rights.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim _ID As New CL_frmReID()
        With _ID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .EntryID = txtCardID.Text
            .ID1 = txtAssetID.Text
            .MaxLen = txtAssetID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then txtAssetID.Text = .ID2
        End With
    End Sub

#End Region


#Region "Data Actionbar for List "
    ''' <summary>
    ''' The active filter is switched off so the new row cannot be hidden by a grid filter.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtAssetID.Focus()
        LoadDetail()
    End Sub

    ''' <summary>
    ''' Lock thresholds: iLocked 1 blocks delete but allows a full edit; 2 also disables the asset
    ''' ID and both account combos during edit; 3 or more blocks edit as well. The "Deny" tag set
    ''' here is what ClickDel checks.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        Dim _R = dgvList.GetFocusedDataRow()
        If _R Is Nothing Then Exit Sub
        If _R("iLocked") >= 1 Then
            sender.Tag = "Deny"
            With JS_Msg
                .Msg1 = "Mã này đã sử dụng (Mua/Khấu hao/Thanh lý/...). Cấm Sửa/Xóa"
                .Msg2 = "This Fixed Asset ID had inherited."
            End With
            JS_ActionBar1.Msg = JS_Msg
        End If
    End Sub

    ''' <summary>
    ''' AcceptChanges removes the deleted row from the pending changes. The position is then
    ''' restored, for example: with 5 rows, deleting position 4 leaves a count of 4, and 4 &gt;= 4
    ''' moves to the new last row, 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        Dim _R = dgvList.GetFocusedDataRow()
        If _R Is Nothing Then Exit Sub
        If _R("iLocked") >= 3 Then
            sender.Tag = "Deny"
            With JS_Msg
                .Msg1 = "Mã này đã sử dụng (Trả lại/Bán thanh lý). Cấm Sửa/Xóa"
                .Msg2 = "This asset was inherited"
            End With
            JS_ActionBar1.Msg = JS_Msg
        End If
    End Sub

    ''' <summary>
    ''' The ClickEditBef lock check runs before this; further field locks are applied in
    ''' StatusChanged once iStatus is 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtAssetID.Focus()
    End Sub

    ''' <summary>
    ''' Nothing is saved unless BefSave passes; on success the form returns to browse state and
    ''' reloads the histories for the saved card.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
                LoadDetail()
            End If
        End With
    End Sub

    ''' <summary>
    ''' When adding, iStatus is computed before the new row is removed: a count below 2 means the
    ''' new row was the only row, so the state becomes 0. For example, 1 existing row plus the new
    ''' row gives 2, so the state becomes 1. When editing, RejectChanges reverts every pending
    ''' change in ListData.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                iStatus = IIf(List.ListCount() < 2, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    ''' <summary>
    ''' The tabs and the find bar are usable only when CanClose is true, and the view always returns
    ''' to the list page on any state change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        tabAsset.SelectedTabPage = pageList
        tabAsset.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        If iStatus = 3 Then
            Dim _R = List.ListPosition()
            If _R Is Nothing Then Exit Sub
            If _R("iLocked") >= 2 Then
                txtAssetID.Enabled = False
                cmbFaAcctID.Enabled = False
                cmbDepAcctID.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The stored procedure prepares the data under JS_OutputName before the report is shown:
    ''' MenuID on the list page, MenuID+"M" on the move page, and no report on any other page.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        If tabAsset.SelectedTabPage Is pageList Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_prtAssetList"
                .SqlParaClear()
                .SqlParaAdd("@OutputName", JS_OutputName)
                If .ExecNonTrans() Then
                    Dim Para = New JS_ParaFR With {.ReportID = MenuAllow.MenuID}
                    FR.MenuFR.ReportShow(Para)
                End If
            End With
        ElseIf tabAsset.SelectedTabPage Is pageMove Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_prtAssetMove"
                .SqlParaClear()
                .SqlParaAdd("@CardID", txtCardID.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)
                If .ExecNonTrans() Then
                    Dim Para = New JS_ParaFR With {.ReportID = MenuAllow.MenuID + "M"}
                    FR.MenuFR.ReportShow(Para)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' iStatus is set to 2 before ListCopy, so the TextChanged events raised by the copied row skip
    ''' LoadDetail.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                txtAssetID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Opens only while browsing with edit rights. Rights are loaded for "FL" across all branches
    ''' ("%") before the dialog's menu ID becomes "FLM", and the histories reload after the dialog
    ''' closes.
    ''' </summary>
    Private Sub MoveShow()
        If iStatus <> 1 Then Exit Sub
        If Not MenuAllow.IsEdit Then Exit Sub
        Dim Mo As New JS_MenuAllow()
        With Mo
            .MenuID = "FL"
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
        End With
        With New FA_frmAssetMove()
            .CardID = txtCardID.Text
            .AssetID = txtAssetID.Text
            .AssetName1 = txtAssetName1.Text
            .MenuAllow = Mo
            .MenuAllow.MenuID = "FLM"
            .ShowDialog()
        End With
        LoadDetail()
    End Sub

    ''' <summary>
    ''' Mirrors MoveShow, with the pause dialog and the menu ID "FLP".
    ''' </summary>
    Private Sub PauseShow()
        If iStatus <> 1 Then Exit Sub
        If Not MenuAllow.IsEdit Then Exit Sub
        Dim Mo As New JS_MenuAllow()
        With Mo
            .MenuID = "FL"
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
        End With
        With New FA_frmAssetPause()
            .CardID = txtCardID.Text
            .AssetID = txtAssetID.Text
            .AssetName1 = txtAssetName1.Text
            .MenuAllow = Mo
            .MenuAllow.MenuID = "FLP"
            .ShowDialog()
        End With
        LoadDetail()
    End Sub

    Private Sub dgvViewMove_DoubleClick(sender As Object, e As EventArgs) Handles dgvMove.DoubleClick
        MoveShow()
    End Sub

    Private Sub dgvViewPause_DoubleClick(sender As Object, e As EventArgs) Handles dgvPause.DoubleClick
        PauseShow()
    End Sub

    ''' <summary>
    ''' The header buttons are dispatched by their "Move" and "Pause" tags, so they follow the same
    ''' state and rights checks as the grid double-clicks.
    ''' </summary>
    Private Sub tabAsset_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) _
        Handles tabAsset.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Move"
                MoveShow()
            Case "Pause"
                PauseShow()
        End Select
    End Sub

#End Region

End Class
