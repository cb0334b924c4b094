' Drives the norm form's list side and its save checks. A find bar filters norms into the list
' grid, and the current row fills hidden ID boxes bound to List.NormBind. Their TextChanged
' handlers reload the version tree and the three detail grids (M, S, J). The shared iStatus holds
' 0 for an empty list and 1 while browsing; values above 1 make the reload handlers and drill-down
' return early, and both loading and saving rely on that. Me_Load must run its steps in order, and
' Option Compare Text makes the file's string comparisons (Tag and names) case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Partial Public Class MM_frmNorm
    Inherits JS_Form
#Region "Var."
#End Region


    ''' <summary>
    ''' Fills the list page with the band grid, applies the band layout stored under this menu's ID,
    ''' and turns on checkbox multi-row selection with a select-all box in the header.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With

        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        End With
    End Sub
    ''' <summary>
    ''' Loads the color, size and version combos with unlocked rows only (IsLocked=0); TreeBind
    ''' later binds their Text to the tree row, so this runs first in Me_Load.
    ''' </summary>
    Private Sub ComboLoad()
        With New CL_cmbItemColor
            .Combo = cmbFColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbItemSize
            .Combo = cmbFSizeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        With New CL_cmbPMVer
            .Combo = cmbVerID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Adds a default iApp &lt;= 2 filter, loads the saved find settings for this menu and runs an
    ''' initial search.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fFilter As New JS_Find : With fFilter
            .DataField = "iApp"
            .DataFunc = "<="
            .DataValue = 2
        End With


        With JS_FindBar1
            .Excel = "MN.xlsx"
            .DockPanel = DockPanel1
            .FindDefaultAdd(fFilter)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With


        ' Loads the tree here so List.TreeBind has been filled before TreeBind attaches the
        ' version editors to it.
        TreeList()

        ' Status 2 makes the TextChanged and tab handlers return while DataBind and TreeBind
        ' attach bindings; Me_Load sets it back to 1 as its last step.
        iStatus = 2
    End Sub

    ''' <summary>
    ''' Opens a norm requested from elsewhere: EntryID "A01|RED|M" becomes Like filters ItemID=A01,
    ''' FColorID=RED, FSizeID=M. A value with fewer than three parts is ignored, extra parts are
    ''' unused, and nothing runs while iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim dRowID() As String = MenuAllow.EntryID.Split("|")
        If dRowID.Count < 3 Then Exit Sub

        Dim fItemID As New JS_Find : With fItemID
            .DataField = "ItemID"
            .DataFunc = "Like"
            .DataValue = dRowID(0)
        End With

        Dim fFColorID As New JS_Find : With fFColorID
            .DataField = "FColorID"
            .DataFunc = "Like"
            .DataValue = dRowID(1)
        End With

        Dim fFSizeID As New JS_Find : With fFSizeID
            .DataField = "FSizeID"
            .DataFunc = "Like"
            .DataValue = dRowID(2)
        End With

        With JS_FindBar1
            ' Drops the earlier defaults, including the iApp filter, so only the three drill-down
            ' filters apply.
            .FindDefaultClear()
            .FindDefaultAdd(fItemID)
            .FindDefaultAdd(fFColorID)
            .FindDefaultAdd(fFSizeID)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing the request keeps later Activated events from searching again.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Reloads the norms for the given WHERE text and points the grid and action bar at the same
    ''' NormBind so they share one current row; rebinding the grid raises DataSourceChanged, which
    ''' resets iStatus.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.Where = _Where
        List.NormLoad()
        dgcList.DataSource = List.NormBind
        JS_ActionBar1.DataSource = List.NormBind
    End Sub
    ''' <summary>
    ''' Binds the hidden ID boxes to the current norm row; moving through the list changes txtMRowID
    ''' and so reloads the tree. Note txtItemID takes the FItemID column.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.NormBind, "MRowID", True))

        txtItemID.DataBindings.Add(New Binding("Text", List.NormBind, "FItemID", True))
        txtColorID.DataBindings.Add(New Binding("Text", List.NormBind, "FColorID", True))
        txtSizeID.DataBindings.Add(New Binding("Text", List.NormBind, "FSizeID", True))
    End Sub

    ''' <summary>
    ''' Binds the version editors to the current tree row: text boxes and combos by Text, spin
    ''' editors by Value, the date by DateTime. txtTRowID receives the version's MRowID and drives
    ''' DetailLoad.
    ''' </summary>
    Private Sub TreeBind()
        'Tree
        txtTRowID.DataBindings.Add(New Binding("Text", List.TreeBind, "MRowID", True))
        txtFItemID.DataBindings.Add(New Binding("Text", List.TreeBind, "FItemID", True))
        txtItemName1.DataBindings.Add(New Binding("Text", List.TreeBind, "ItemName1", True))

        cmbFColorID.DataBindings.Add(New Binding("Text", List.TreeBind, "FColorID", True))
        cmbFSizeID.DataBindings.Add(New Binding("Text", List.TreeBind, "FSizeID", True))
        cmbVerID.DataBindings.Add(New Binding("Text", List.TreeBind, "VerID", True))

        txtUMID1.DataBindings.Add(New Binding("Text", List.TreeBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.TreeBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.TreeBind, "UMID3", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.TreeBind, "Memo1", True))
        nudScrapPer1.DataBindings.Add(New Binding("Value", List.TreeBind, "ScrapPer1", True))

        nudFactor1.DataBindings.Add(New Binding("Value", List.TreeBind, "Factor1", True))
        nudFactor2.DataBindings.Add(New Binding("Value", List.TreeBind, "Factor2", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.TreeBind, "Factor3", True))

        cldVerDate1.DataBindings.Add(New Binding("DateTime", List.TreeBind, "VerDate1", True))

        txtRemark.DataBindings.Add(New Binding("Text", List.TreeBind, "Remark", True))
    End Sub

    ''' <summary>
    ''' Loads the versions of the current norm's product into the tree; the tree and the version
    ''' fields follow List.TreeBind.
    ''' </summary>
    Private Sub TreeList()
        ' Keys come from the hidden boxes bound to the current norm row.
        List.TreeLoad(txtMRowID.Text, txtItemID.Text, txtColorID.Text, txtSizeID.Text, "")
        TreeList1.KeyFieldName = "MRowID"
        TreeList1.DataSource = List.TreeBind
    End Sub

    ''' <summary>
    ''' Loads the M, S and J details for one version row ID into their grids; returns before the
    ''' form has been shown or while IsLoading is set, and clears the quantity calculator's busy
    ''' flag afterwards.
    ''' </summary>
    Private Sub DetailLoad(_MNMRowID As String)
        If IsShowed = False Then Exit Sub
        If IsLoading = True Then Exit Sub

        DetailM.MRowID = _MNMRowID
        DetailM.DataLoad()
        dgcItemM.DataSource = DetailM.DataList

        DetailS.MRowID = _MNMRowID
        DetailS.DataLoad()
        dgcItemS.DataSource = DetailS.DataList

        DetailJ.MRowID = _MNMRowID
        DetailJ.DataLoad()
        dgcItemJ.DataSource = DetailJ.DataList

        Calc.QtyCalc.IsCalculating = False
    End Sub


    ''' <summary>
    ''' Step 1 checks only color, size, date and version; any other step also commits pending edits
    ''' and checks the details, balance and duplicates. Every failure jumps to Exits, which shows
    ''' the ErrorSave alert and returns False.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        Dim bCheck As Boolean = False

        JS_ErrorPro.Clear()
        List.TreeWrite()
        List.iSave = iStatus

        Dim dRow As DataRow = List.TreePosition()
        ' Color and size are required only when the product row has its IsColor or IsSize flag
        ' set.
        If dRow("IsColor") Then If JS_ErrorValidate(cmbFColorID) = True Then GoTo Exits
        If dRow("IsSize") Then If JS_ErrorValidate(cmbFSizeID) = True Then GoTo Exits
        Dim bDate = JS_ErrorValidate(cldVerDate1)
        ' Or evaluates both sides, so the date and the version both get their error marks in one
        ' pass.
        If bDate = True Or JS_ErrorValidate(cmbVerID) = True Then
        Else
            If _Step = 1 Then
            Else
                ' Moving focus and ending the current edit on the tree and all three detail lists
                ' commits pending cell values before rows are counted and checked.
                txtMemo1.Focus()
                BindingContext(List.TreeList).EndCurrentEdit()
                BindingContext(DetailM.DataList).EndCurrentEdit()
                BindingContext(DetailS.DataList).EndCurrentEdit()
                BindingContext(DetailJ.DataList).EndCurrentEdit()

                ' A norm must have at least one M detail row.
                If dgvItemM.RowCount <= 0 Then
                    With JS_Msg
                        .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                        .Msg2 = "Please input detail data"
                    End With
                    JS_ActionBar1.Msg = JS_Msg
                    GoTo Exits
                End If

                If Not IsCheckDetailM() Then GoTo Exits
                If Not IsCheckDetailS() Then GoTo Exits
                If Not IsCheckDetailJ() Then GoTo Exits
                If Not IsCheckBalance() Then GoTo Exits
                ' When IsCheckOneSelf returns True the save stops. Otherwise an existing tree
                ' match marks item, version and date as a duplicate.
                If Not IsCheckOneSelf() Then
                    If List.TreeExists() = True Then
                        JS_ErrorPro.SetIconAlignment(txtFItemID, ErrorIconAlignment.MiddleLeft)
                        JS_ErrorPro.SetError(txtFItemID, "Định mức bị trùng.")
                        JS_ErrorPro.SetError(cmbVerID, "Định mức bị trùng.")
                        JS_ErrorPro.SetError(cldVerDate1, "Định mức bị trùng.")
                        GoTo Exits
                    End If
                Else
                    GoTo Exits
                End If
            End If
            bCheck = True
        End If

Exits:
        If bCheck = False Then AP_ShowAlertPanel("ErrorSave")

        Return bCheck
    End Function

    ''' <summary>
    ''' Shows the item page and passes the action bar the status, menu ID, version row ID, branch
    ''' and version date as document date.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageItem

        With JS_ActionBar1
            .iRange = 3

            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtTRowID.Text
            .Info.BranchID = JS_BranchID
            .Info.DocumentDate = cldVerDate1.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Runs on every activation, so a drill-down request set while another form was active is
    ''' picked up on return.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects each tabList page from last to first, cycling tabCommon and tabDetail through all
    ''' their pages on each, so every tab control ends on page 0. Passing pageItem raises
    ''' SelectedPageChanged, which loads the tree and details while iStatus is 1 or less.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With tabList
            For i = .TabPages.Count - 1 To 0 Step -1
                .SelectedTabPageIndex = i

                With tabCommon
                    For j = .TabPages.Count - 1 To 0 Step -1
                        .SelectedTabPageIndex = j
                    Next
                End With

                With tabDetail
                    For k = .TabPages.Count - 1 To 0 Step -1
                        .SelectedTabPageIndex = k
                    Next
                End With
            Next
        End With
    End Sub
    ''' <summary>
    ''' The tree popup stays open during setup and closes near the end. The transaction read for
    ''' this menu is shared with List. Combos must load before TreeBind, and FindBarLoad must run
    ''' before the bindings.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        flpTree.ShowPopup()

        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        EntryBarLoad()

        GridList()
        GridM()
        GridS()
        GridJ()

        ComboLoad()
        FindBarLoad()
        DataBind()
        TreeBind()

        flpTree.HidePopup()
        flpEntryBar.HidePopup()

        nudFactor1.FormatString = JS_FormatStr("N6")
        nudFactor2.FormatString = JS_FormatStr("N6")
        nudFactor3.FormatString = JS_FormatStr("N6")

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép", "Copy", Nothing)

        ' Zero width hides the ID boxes but keeps their bindings and TextChanged events working.
        txtMRowID.Width = 0
        txtTRowID.Width = 0
        txtItemID.Width = 0
        txtColorID.Width = 0
        txtSizeID.Width = 0

        btnSizeCopy.Visible = SetupAP.IsSize
        btnColorCopy.Visible = SetupAP.IsColor
        ' Row copy is offered when either size or color is enabled.
        btnRowCopy.Visible = SetupAP.IsSize OrElse SetupAP.IsColor
        ' Turns on the list-driven reloads now that every binding exists.
        iStatus = 1
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
        ' An empty result leaves iStatus 0 from DataSourceChanged, so the find panel stays open;
        ' otherwise it auto-hides.
        If iStatus = 0 Then Exit Sub

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Imports norms from Excel into NormBind and rebinds the grid and action bar to it.
        If sender.Tag = "Excel" Then
            List.NormImp()
            dgcList.DataSource = List.NormBind
            JS_ActionBar1.DataSource = List.NormBind
        End If
    End Sub


    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Reloads only while browsing with the item page showing; otherwise
        ' tabList_SelectedPageChanged loads the tree when that page opens.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageItem Then Exit Sub
        TreeList()
    End Sub

    Private Sub txtTRowID_TextChanged(sender As Object, e As EventArgs) Handles txtTRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageItem Then Exit Sub
        DetailLoad(txtTRowID.Text)
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            ' The list filter applies only while browsing, not during an edit.
            Case pageList.Name : dgbList.ActiveFilterEnabled = iStatus <= 1
            Case pageItem.Name
                dgbList.ActiveFilterEnabled = False

                If iStatus > 1 Then Exit Sub

                TreeList()
                ' TreeList can already have reloaded the details through txtTRowID_TextChanged;
                ' IsLoading makes this DetailLoad return at once when a version ID is present.
                If Not txtTRowID.Text.Equals("") Then IsLoading = True
                DetailLoad(txtTRowID.Text)
                IsLoading = False
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' 1 when the search returned rows, 0 when empty.
        iStatus = IIf(List.NormBind.Count > 0, 1, 0)
        dgbList.BestFitColumns()
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgbList.DoubleClick
        tabList.SelectedTabPage = pageItem
    End Sub

    ''' <summary>
    ''' Colors the FItemID cell by iApp: 0 or below is tomato, 1 or 2 teal (iApp 3 keeps the
    ''' default). Negative row handles and cells without a column are skipped.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim dRow As DataRow = dgbList.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "FItemID"
                If dRow("iApp") <= 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                ElseIf dRow("iApp") <= 2 Then
                    e.Appearance.BackColor = Color.Teal
                    e.Appearance.BackColor2 = Color.Teal
                End If
        End Select
    End Sub

End Class
