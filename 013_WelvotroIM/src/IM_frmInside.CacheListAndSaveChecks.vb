' Prepares an inventory document form: it fills lookup editors, binds header and detail controls,
' drives the find bar and checks a document before it is saved. Cache_Load runs nine loaders that
' give each grid column editor, or the header object search, a copy of a shared table, and each
' loader hooks itself to its control's AftRefresh only before the form is shown. DataFind and
' DetailLoad push List.ListBind and List.ItemBind into the grids. ItemBind's guard keeps detail
' controls from being bound twice. BefSave checks header fields and then calls IsCheckDetail for
' row errors. Option Compare Text makes = and Like string comparisons here case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Partial Class IM_frmInside
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Runs the loaders first, so every column editor has data before the IdentityID button edit
    ''' gets its extra glyph button. The Click handler is attached to that new button only.
    ''' </summary>
    Private Sub Cache_Load()
        Object_Load()
        Local_Load()
        Item_Load()
        Color_Load()
        Size_Load()
        Abc_Load()
        Proj_Load()
        Job_Load()
        Cost_Load()

        Dim _Iden As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit = TryCast(dgvItem.Columns("IdentityID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        Dim cmdItemButton As New DevExpress.XtraEditors.Controls.EditorButton
        With cmdItemButton
            .Tag = "BA"
            .Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
            .ImageOptions.Image = My.Resources.apply_16x16
            .ToolTip = "Lấy số dư mã định danh"
        End With
        _Iden.Buttons.Add(cmdItemButton)
        AddHandler cmdItemButton.Click, AddressOf IdentityID_Click
    End Sub
    ''' <summary>
    ''' Fills the focused detail row from a stored-procedure lookup keyed by that row's ItemID and
    ''' IdentityID. It copies the account, store, location and three quantities from the first
    ''' result row. If no row comes back, the grid row is left as it was.
    ''' </summary>
    Private Sub IdentityID_Click(sender As Object, e As EventArgs)
        Dim _drow As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", _drow("ItemID"))
            .SqlParaAdd("@IdentityID", _drow("IdentityID"))
            Dim _dtBal = .ReturnDataTable
            ' Only the first returned row is used. Any further rows are ignored.
            If _dtBal.Rows.Count > 0 Then
                With _drow
                    .Item("IvmAcctID") = _dtBal.Rows(0)("IvmAcctID")
                    .Item("StoreID") = _dtBal.Rows(0)("StoreID")
                    .Item("LocalID") = _dtBal.Rows(0)("LocalID")
                    .Item("QtyUM1") = _dtBal.Rows(0)("QtyUM1")
                    .Item("QtyUM2") = _dtBal.Rows(0)("QtyUM2")
                    .Item("QtyUM3") = _dtBal.Rows(0)("QtyUM3")
                End With
            End If
        End With

    End Sub
    ''' <summary>
    ''' Loads the header object search from a copy of the shared object table and limits it to
    ''' department rows.
    ''' </summary>
    Private Sub Object_Load()
        Dim _Code As New CL_slkObjectList
        Dim _Filter As DevExpress.Data.Filtering.CriteriaOperator
        With _Code
            .Search = Me.slkObjectID
            ' DataTable.Copy gives the search its own table, so its use does not change the shared
            ' JS_dtObject.
            .DataSet(JS_dtObject.Copy)
        End With
        ' The parameterised criterion compiles to IsDepartment = True, so only rows with that flag
        ' are offered.
        _Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("IsDepartment = ?", True)
        Me.slkObjectID.Filter = _Filter
        ' A refresh re-runs this loader, but by then IsShowed is True, so the handler is added
        ' only once and is not stacked on every refresh.
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler Me.slkObjectID.AftRefresh, AddressOf Object_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as Object_Load, but for the LocalID grid column editor and with no
    ''' filter.
    ''' </summary>
    Private Sub Local_Load()
        Dim _Code As New CL_slkLocalList

        Dim _PreLocal As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
        With _Code
            .SearchX = _PreLocal
            .DataSet(JS_dtLocal.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreLocal.AftRefresh, AddressOf Local_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Offers only item rows whose Byte column iItem is above zero.
    ''' </summary>
    Private Sub Item_Load()
        Dim _Code As New CL_slkItemList

        Dim _PreItem As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        ' The LINQ query is deferred. It is evaluated when JS_Linq2Table reads it, together with
        ' JS_dtItem, so the current contents of JS_dtItem are used.
        Dim dtItem = From row In JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select row
        With _Code
            .SearchX = _PreItem
            .DataSet(JS_Linq2Table(dtItem, JS_dtItem))
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreItem.AftRefresh, AddressOf Item_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same copy-and-hook pattern for the ColorID column editor.
    ''' </summary>
    Private Sub Color_Load()
        Dim _Code As New CL_slkItemColor

        Dim _PreColor As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        With _Code
            .SearchX = _PreColor
            .DataSet(JS_dtColor.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreColor.AftRefresh, AddressOf Color_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the SizeID column editor.
    ''' </summary>
    Private Sub Size_Load()
        Dim _Code As New CL_slkItemSize

        Dim _PreSize As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        With _Code
            .SearchX = _PreSize
            .DataSet(JS_dtSize.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreSize.AftRefresh, AddressOf Size_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the AbcID column editor.
    ''' </summary>
    Private Sub Abc_Load()
        Dim _Code As New CL_slkItemAbc

        Dim _PreAbc As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        With _Code
            .SearchX = _PreAbc
            .DataSet(JS_dtAbc.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreAbc.AftRefresh, AddressOf Abc_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the ProjID column editor.
    ''' </summary>
    Private Sub Proj_Load()
        Dim _PreProj As JS_SearchX = TryCast(dgvItem.Columns("ProjID").ColumnEdit, JS_SearchX)

        Dim _Code As New CL_slkProjList
        With _Code
            .SearchX = _PreProj
            .DataSet(JS_dtProj.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreProj.AftRefresh, AddressOf Proj_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the JobID column editor.
    ''' </summary>
    Private Sub Job_Load()
        Dim _PreJob As JS_SearchX = TryCast(dgvItem.Columns("JobID").ColumnEdit, JS_SearchX)

        Dim _Code As New CL_slkJobList
        With _Code
            .SearchX = _PreJob
            .DataSet(JS_dtJob.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreJob.AftRefresh, AddressOf Job_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the CostID column editor, the last loader that Cache_Load
    ''' calls.
    ''' </summary>
    Private Sub Cost_Load()
        Dim _PreCost As JS_SearchX = TryCast(dgvItem.Columns("CostID").ColumnEdit, JS_SearchX)

        Dim _Code As New CL_slkCostList
        With _Code
            .SearchX = _PreCost
            .DataSet(JS_dtCost.Copy)
        End With
        If Not IsShowed Then
            '<swt  'Có thay đổi dữ liệu tự load lại....
            AddHandler _PreCost.AftRefresh, AddressOf Cost_Load
            '</swt 'Có thay đổi dữ liệu tự load lại..........
        End If
    End Sub
    ''' <summary>
    ''' Docks the list grid, applies the saved layout stored under "IIE", switches on check-box
    ''' multi-row selection and auto-hides the find panel.
    ''' </summary>
    Private Sub GridList()
        '<EhList>.........................................................................................................
        dgcList.Dock = DockStyle.Fill
        '</EhList>........................................................................................................
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = "IIE"
            .GridView = dgvList
            .Layout()
        End With

        ' These three options together let the user tick several documents in the list at once,
        ' including through a header check box.
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Sets the find bar's default filter and runs the first search.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        With _Find
            ' An iLoad of 1 filters on today's document date. Any other value filters on the
            ' current period with Like.
            Select Case List.Trans.iLoad
                Case 1
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                Case Else
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
            End Select
        End With

        With JS_FindBar1
            .IsCustomImp = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' Always excludes, or scopes by, rows whose G.TransID equals this menu's ID, whatever
            ' default filter is chosen.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            ' The find key "IIE" matches the grid layout key used in GridList.
            .FindLoad("IIE")
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Jumps straight to one document when EntryID was handed in through MenuAllow. It replaces the
    ''' default filter with DocumentID Like EntryID and searches.
    ''' </summary>
    Private Sub Thrilldown()
        If Me.MenuAllow.EntryID.Equals("") Then Exit Sub
        ' An iStatus above 1 returns before EntryID is cleared, so the request stays pending until
        ' a later call with iStatus 0 or 1.
        If iStatus > 1 Then Exit Sub

        '<Thrill>.....................................................................................................
        Dim _Find As New JS_Find
        With _Find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = Me.MenuAllow.EntryID
        End With
        With Me.JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad("IIE")
            .Find()
        End With

        '</Thrill>....................................................................................................
        Me.MenuAllow.EntryID = ""
    End Sub
    ''' <summary>
    ''' Loads header pickers. These are unlocked branches for this menu, entry modes tied to this
    ''' menu's TransID, unlocked trucks, and three system lists picked by FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        '<Branch>.................................................................................
        Dim _Branch As New AD_cmbBranchList
        With _Branch
            .MenuID = Me.MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '<ModeID>....................................................................................................
        Dim _mode As New CL_slkItemIEmode
        With _mode
            .Search = Me.slkIEmodeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With
        '</ModeID>...................................................................................................

        Dim _truck As New CL_slkTruckList
        With _truck
            .Search = Me.slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim _iData As New AP_cmbSystemList
        With _iData
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim _iApp As New AP_cmbSystemList
        With _iApp
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim _iClosed As New AP_cmbSystemList
        With _iClosed
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        '<Follow>
        Me.Frw.TransID = MenuAllow.MenuID
        Me.Frw.DataLoad()
    End Sub
    ''' <summary>
    ''' Binds header controls to fields of List.ListBind with formatting on. It must run only once,
    ''' because WinForms rejects a second binding on the same control property.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))

        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))

        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkIEmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevTruck.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruck", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))

        txtDebtID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtID", True))
        txtRefID.DataBindings.Add(New Binding("Text", List.ListBind, "RefID", True))
        txtDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))

    End Sub
    ''' <summary>
    ''' Checking txtItemID's bindings makes repeated DetailLoad calls bind the detail controls only
    ''' on the first call.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))

        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))

    End Sub
    ''' <summary>
    ''' Reloads the list with the given where text, then points both the list grid and the action
    ''' bar at the refreshed binding.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown. After that it reloads detail rows, regrids them
    ''' and makes sure detail controls are bound.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Exit Sub

        List.ItemLoad(isTemp)
        dgcItem.DataSource = List.ItemBind
        ItemBind()
    End Sub
    ''' <summary>
    ''' Both buttons start disabled, and status 3 or any other value leaves them that way.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        Select Case iStatus
            Case 1
                ' In status 1, AutoID needs the current document to have iClosed 0 and the branch
                ' to allow IsEdit. For example, iClosed 1 disables it whatever the branch allows.
                ' Weigh needs either IsAdd or IsEdit.
                Dim dr As DataRow = List.ListPosition
                btnAutoID.Enabled = dr("iClosed") = 0 AndAlso Me.cmbBranchID.GetColumnValue("IsEdit", 0)
                btnWeigh.Enabled = Me.cmbBranchID.GetColumnValue("IsAdd", 0) OrElse Me.cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                btnAutoID.Enabled = True
            Case 3

        End Select
    End Sub

    ''' <summary>
    ''' Copies the save status, transaction, row ID, branch and date from the header controls into
    ''' the action bar's Info before ActionBarGet. ActionBarGet therefore sees the current values.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Builds a transaction code from the menu, date, data type, branch and object.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim _AutoID As New AD_clsTransCode
        With _AutoID
            .TransID = Me.MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            ' With isGetID, the next number is written into txtDocumentID and List.ListWrite
            ' copies it into the bound row. Otherwise the fixed-ID code object is handed to List
            ' for the save to use.
            If isGetID Then
                .GetNextID()
                Me.txtDocumentID.Text = _AutoID.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = _AutoID
            End If

        End With
    End Sub
    ''' <summary>
    ''' Returns True when every check passes, and shows the ErrorSave alert otherwise. Step 1 checks
    ''' only the data type and branch. Later steps also check the date, header fields, detail rows
    ''' and document number.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim isError As Boolean = False

        ' Old error marks are cleared, and control values are written into the list row first, so
        ' the checks see what is on screen.
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, rather than OrElse, runs both validations, so both controls get their error marks in
        ' one pass. The same holds at the three-field check below.
        If (JS_ErrorValidate(cmbiData) Or JS_ErrorValidate(cmbBranchID)) Then GoTo ExitFunction
        If _Step = 1 Then GoTo Save_Done
        txtMemo2.Focus()
        ' DateDiff counts whole days from today. A date eight days ahead gives 8 and is rejected,
        ' while seven days ahead passes.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo ExitFunction
        End If

        If (JS_ErrorValidate(slkIEmodeID) Or JS_ErrorValidate(slkObjectID) Or JS_ErrorValidate(txtMemo1)) Then GoTo ExitFunction

        If Not IsCheckDetail() Then GoTo ExitFunction
        ' A new document (status 2) on an auto-numbered transaction takes its number from
        ' SetAutoID(False). Any other case needs a filled, non-duplicate document number.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtDocumentID) Then GoTo ExitFunction

            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo ExitFunction
            End If
        End If

' Reaching Save_Done means every check passed. A GoTo to ExitFunction skips it and leaves the
' result False.
Save_Done:
        isError = True
ExitFunction:
        If Not isError Then AP_ShowAlertPanel("ErrorSave")
        Return isError
    End Function
    ''' <summary>
    ''' Returns False when the grid has no rows or any detail row fails a check. Each failing cell
    ''' gets a column error, and its column is made visible.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim isError As Boolean = True
        dgvItem.ErrorReset()
        If Not dgvItem.RowCount > 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        ' AcceptChanges marks every detail row as unchanged before the rows are checked.
        List.ItemData.AcceptChanges()
        Dim _dr = List.ListPosition()
        For Each _row As DataRow In List.ItemData.Rows
            With _row
                ' Earlier error marks on the row are cleared, so only this pass's problems remain.
                .ClearErrors()
                ' Blank rows are skipped, meaning an empty ItemID with quantities and cost summing
                ' to zero. For example, QtyUM1 2 and QtyUM2 -2 with zero cost sums to 0, so the
                ' row is skipped.
                If (.Item("ItemID").Equals("")) AndAlso _
                    ((.Item("QtyUM1") + .Item("QtyUM2") + .Item("QtyUM3") + .Item("CostAmt")) = 0) Then Continue For

                If .Item("ItemID").Equals("") Then
                    .SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If
                If .Item("IvmAcctID").Equals("") Then
                    .SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("IvmAcctID").Visible = True
                End If
                If .Item("OffAcctID").Equals("") Then
                    .SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("OffAcctID").Visible = True
                End If
                If .Item("StoreID").Equals("") Then
                    .SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID").Visible = True
                End If
                ' A negative product means opposite signs. For example, 5 and -1 give -5, so both
                ' cells are marked, while a zero in either cell passes.
                If .Item("QtyUM1") * .Item("QtyUM2") < 0 Then
                    .SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Item("QtyUM1") * .Item("QtyUM3") < 0 Then
                    .SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next

        ' Any row error set above makes the whole detail check fail.
        If List.ItemData.HasErrors Then isError = False
        Return isError

    End Function


End Class
