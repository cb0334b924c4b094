' Drives a requirement-document screen with a header list and a per-document detail grid. Both
' grids and every bound control share one MM_clsRequire instance: its ListBind carries headers and
' its ItemBind carries detail rows. Header rows come from a WHERE clause passed to DataFind,
' detail rows from DetailLoad, and BindWrite pushes control values back before validation. BefSave
' runs validation in two steps and shows the ErrorSave alert on any failure. Most actions check
' iStatus, and values above 1 are treated as edit states.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.AD
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class MM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Shared by every binding, grid and the action bar on the form, so replacing this instance
    ''' would leave the existing bindings pointing at the old data.
    ''' </summary>
    Private Property List As New MM_clsRequire
    Private Property QtyCalc As New AP_QtyCalc
    Private Property iColor As New AP_iColor

#Region "FORM"
    ''' <summary>
    ''' Restores the saved layout for the list grid, keyed by menu ID, then allows cell-level
    ''' multi-selection.
    ''' </summary>
    Private Sub GridList()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With
    End Sub

    ''' <summary>
    ''' Picks the default filter from Trans.iLoad: 1 shows today's RequireDate, 2 shows the current
    ''' PeriodID, and any other value shows rows with iClosed = 0. It then runs the search at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim BindFind As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With BindFind
                    .DataField = "RequireDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With BindFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With BindFind
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select
        With JS_FindBar1
            .FindDefaultAdd(BindFind)
            ' Except is a fixed SQL condition that the user's own filters cannot remove, limiting
            ' results to MR transactions.
            .Except = "(M.TransID='MR')"
            If JS_IsAdmin = False Then
                ' Non-admins cannot see documents with iSPC above 1 created by someone else.
                ' Quotes are doubled so the login ID stays inside the SQL literal, for example
                ' ab'c becomes 'ab''c'.
                .Except += " AND (NOT ((A.iSPC>1) AND (M.CreatorID<>'" + Replace(JS_LoginID, "'", "''") + "')))"
            End If
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens the list on a single document passed in through MenuAllow.EntryID, replacing the
    ''' default filter. EntryID is cleared afterwards so a later call does nothing. The call is
    ''' skipped while iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim BindFind As New JS_Find
        With BindFind
            .DataField = "RequireID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(BindFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Fills the header lookups. The branch combo is limited by menu permissions and iMRP = 1, and
    ''' the object combo lists only unlocked departments.
    ''' </summary>
    Private Sub ComboLoad()
        Dim CmbBranch As New AD_cmbBranchList
        With CmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim CmbObject As New CL_cmbObjectList
        With CmbObject
            .Combo = cmbObjectID
            .Where = " WHERE ((IsLocked=0) AND (IsDepartment=1))"
            .DataLoad()
        End With

        Dim CmbPMStage As New CL_cmbPMStage
        With CmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbxiApp As New AP_cmbSystemList
        With cmbxiApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim cmbxiClosed As New AP_cmbSystemList
        With cmbxiClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds every header control to the same ListBind, so changing the current row there refreshes
    ''' all controls together. Formatting is enabled on each binding.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        Me.txtRequireID.DataBindings.Add(New Binding("Text", List.ListBind, "RequireID", True))
        Me.cldRequireDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "RequireDate", True))
        Me.cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        Me.cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        Me.cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        Me.prgProcPer.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProcPer", True))

        Me.cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        Me.nudiSource.DataBindings.Add(New Binding("Value", List.ListBind, "iSource", True))
        Me.chkIsWrap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))
        Me.txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        Me.txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        Me.txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        Me.txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        Me.txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        Me.txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
    End Sub

    ''' <summary>
    ''' Reloads the header list with the caller's WHERE clause. The grid and the action bar are
    ''' given the same ListBind, so navigating in either one moves the shared current row.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Shows the document tab, then hands the action bar the current save state, row ID, branch and
    ''' date before ActionBarGet uses them.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldRequireDate.DateTime
            End With
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Requests the next document number for this menu, date, branch and object. BindWrite then
    ''' copies it into the bound row, so ListExists checks the generated ID rather than the old one.
    ''' </summary>
    Private Sub SetAutoID()
        Dim clsNext As New AP.AD_clsTransAuto
        With clsNext
            .TransID = MenuAllow.MenuID
            .EntryDate = cldRequireDate.Text
            .iData = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            txtRequireID.Text = .NextID
        End With
        List.BindWrite()
    End Sub

    ''' <summary>
    ''' Step 1 checks only branch and object. Later steps also require Memo1, at least one detail
    ''' row, passing detail checks, and a non-empty, non-duplicate RequireID. Each empty If branch
    ''' leaves the result False. For example, at step 2 with an empty Memo1, the function returns
    ''' False and the ErrorSave alert is shown.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()

        ' Control values must reach the bound row before validation and the duplicate check read
        ' it.
        Call List.BindWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(cmbBranchID, "") Or _
                JS_ErrorValidate(cmbObjectID, "") Then
        ElseIf _Step = 1 Then
            BefSave = True
        Else
            Me.txtMemo2.Focus()
            If JS_ErrorValidate(txtMemo1, "") Then
            ElseIf dgvItem.RowCount <= 0 Then
                With JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                    .Msg2 = "Please input detail data"
                End With

                JS_ActionBar1.Msg = JS_Msg
            ElseIf IsCheckDetail() = False Then
            Else
                ' In auto-numbering mode the ID is generated only when iStatus is 2, and always
                ' before the RequireID checks below.
                If List.Trans.IsAuto = True Then
                    If iStatus = 2 Then SetAutoID()
                End If

                If JS_ErrorValidate(txtRequireID, "") Then
                ElseIf List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(txtRequireID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtRequireID, "Số chứng từ bị trùng.")
                Else
                    BefSave = True
                End If
            End If

        End If
        If BefSave = False Then Call AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

#End Region          '============= Form's sub =============

#Region "GRID ITEM"
    ''' <summary>
    ''' The layout key gets an "I" suffix so the detail grid's layout is stored apart from the list
    ''' grid's. Each lookup column's editor is fetched with TryCast and gets Nothing if it is not a
    ''' JS_ComboX.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID + "I"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        'Load Item Store
        Dim cmbx As Libs.JS_ComboX
        cmbx = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)

        Dim CmbStore As New CL.CL_cmbStoreList
        With CmbStore
            .ComboX = cmbx
            .IsAllow = False
            ' The store lookup offers only unlocked stores with iStore 0.
            .Where = "((IsLocked=0) AND (iStore IN (0)))"
            .DataGet()
        End With

        cmbx = TryCast(dgvItem.Columns("FItemID").ColumnEdit, JS_ComboX)

        Dim CmbItem As New CL_cmbItemList
        With CmbItem
            .ComboX = cmbx
            ' Item choices are limited to unlocked items of types 7 and 8.
            .Where = " WHERE (IsLocked=0) AND (iItem IN (7,8))"
            .DataLoad()
        End With


        cmbx = TryCast(dgvItem.Columns("FColorID").ColumnEdit, JS_ComboX)
        Dim CmbColor As New CL.CL_cmbItemColor
        With CmbColor
            .ComboX = cmbx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        cmbx = TryCast(dgvItem.Columns("FSizeID").ColumnEdit, JS_ComboX)
        Dim CmbSize As New CL.CL_cmbItemSize
        With CmbSize
            .ComboX = cmbx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        cmbx = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_ComboX)
        Dim CmbAbc As New CL.CL_cmbItemAbc
        With CmbAbc
            .ComboX = cmbx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        cmbx = TryCast(dgvItem.Columns("VerID").ColumnEdit, JS_ComboX)
        Dim cmbPMVer As New CL.CL_cmbPMVer
        With cmbPMVer
            .ComboX = cmbx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        cmbx = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_ComboX)
        Dim cmbMachine As New CL.EM_cmbMachine
        With cmbMachine
            .ComboX = cmbx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' DetailLoad calls this on every load. The binding-count guard keeps it from adding a second
    ''' binding to the same property, which WinForms rejects.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "FItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown. It passes isTemp to ItemLoad, rebinds the grid,
    ''' and clears QtyCalc's calculating flag so quantity recalculation can run again.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Exit Sub
        With List
            .ItemLoad(isTemp)
            ItemBind()
            dgcItem.DataSource = .ItemBind
            dgvItem.BestFitColumns()
            QtyCalc.IsCalculating = False
        End With
    End Sub

    ''' <summary>
    ''' Adds a blank detail row only in edit states, only when iSource is 0, and only once detail
    ''' data exists. For example, with 3 rows the focused handle must be 2 and its FItemID must be
    ''' filled, while focus on handle 1 exits.
    ''' </summary>
    Private Sub ItemAddRow()
        If iStatus <= 1 Then Exit Sub
        If nudiSource.Value > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' Commits pending edits so existing rows count as unchanged, then refreshes the footer
        ' totals.
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()

        If dgvItem.RowCount <= 0 Then
        Else
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If JS_IsNull(dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "FItemID"), "").Equals("") Then Exit Sub
        End If

        Dim row As DataRow = List.ItemNew()
    End Sub
#End Region
End Class
