' This partial form handles a master list of documents and their detail lines. FindBarLoad sets a
' default filter and runs the find. DataFind takes a WHERE clause, reloads the shared List object
' and points the list grid and action bar at List.ListBind. The header controls bound in ListBind
' then follow the current row. DetailLoad reads the detail tables for that row's MRowID. BefSave
' flushes pending edits and checks them against iStatus and MenuAllow before anything is saved.
Imports Welvotro.Libs
Imports Welvotro.AP.Func
Imports DevExpress
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class MM_frmMaster : Inherits JS_Form

#Region " *** FORM LIST *** "

#Region " ** Các khai báo ** "


#End Region

#Region " ** Thao tác trên Grid ** "

    ''' <summary>
    ''' Restores the saved column layout keyed by the menu ID, then turns on checkbox multi-select
    ''' so several documents can be picked at once.
    ''' </summary>
    Private Sub GridList()

        Dim G As New JS_GridLayout
        With G
            .GridID = MenuAllow.MenuID : .GridView = dgvList
            .GridLayout()
        End With
        G = Nothing

        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub GridTree()

        dgcTree.Dock = DockStyle.Fill
        Dim G As New JS_GridLayout
        With G
            ' The "T" suffix stores the tree grid's layout under a separate key, so it does not
            ' overwrite the list grid's layout.
            .GridID = MenuAllow.MenuID & "T" : .GridView = dgvTree
            .GridLayout()
        End With
        G = Nothing

        dgvTree.OptionsSelection.MultiSelect = False
        dgvTree.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
    End Sub
#End Region

#Region " ** Thao tác trên FindBar ** "

    Private Sub FindBarLoad()

        Dim F2 As New JS_Find
        With F2
            ' The default filter depends on Trans.iLoad: 1 shows documents dated today, 2 shows
            ' the current period, and any other value shows documents with iClosed = 0.
            Select Case List.Trans.iLoad
                Case 1 : .DataField = "MasterDate" : .DataFunc = "=" : .DataValue = JS_CurrentDate
                Case 2 : .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_PeriodID
                Case Else
                    .DataField = "iClosed" : .DataFunc = "=" : .DataValue = 0
            End Select
        End With

        With JS_FindBar1
            .FindDefaultAdd(F2)
            If Not JS_IsAdmin Then
                ' For non-admin users, documents with iSPC above 1 are hidden unless the user
                ' created them. Single quotes in the login ID are doubled so it stays inside the
                ' SQL literal; for example O'Neil becomes 'O''Neil'.
                .Except = " (NOT ((A.iSPC>1) AND (M.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens the list filtered to one entry passed in through MenuAllow.EntryID. It does nothing
    ''' while adding or editing, because iStatus is then above View.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > JS_Enum.iStatus.View Then Exit Sub
        Dim F2 As New JS_Find
        With F2
            .DataField = "MasterID" : .DataFunc = "Like" : .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The default filters are cleared first, so MasterID is the only condition applied.
            .FindDefaultClear()
            .FindDefaultAdd(F2)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing EntryID makes later calls exit at the first check, so the drill-down runs only
        ' once.
        MenuAllow.EntryID = ""
    End Sub
#End Region

#Region " ** Dữ liệu ** "

    ''' <summary>
    ''' Fills the branch combo with unlocked branches the menu allows in receipt mode. The iApp and
    ''' iClosed combos are filled from the system list filtered by those IDs.
    ''' </summary>
    Private Sub ComboLoad()
        Dim C As New CL.AD_cmbBranchList
        With C
            .MenuID = MenuAllow.MenuID : .Combo = cmbBranchID
            .IsAllow = True : .iMRP = JS_Enum.iMRP.Receipt
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        C = Nothing

        Dim C0 As New CL.AP_cmbSystemList
        With C0 : .Combo = cmbiApp : .FilterID = "iApp" : .DataLoad() : End With
        C0 = Nothing

        Dim C1 As New CL.AP_cmbSystemList
        With C1 : .Combo = cmbiClosed : .FilterID = "iClosed" : .DataLoad() : End With
        C1 = Nothing
    End Sub

    ''' <summary>
    ''' Every header control binds to the same List.ListBind source, so moving the list position
    ''' refreshes them all. Adding a binding to a property that already has one throws, so this must
    ''' run only once.
    ''' </summary>
    Private Sub ListBind()
        With txtMRowID
            .DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        End With

        With txtMasterID
            .DataBindings.Add(New Binding("Text", List.ListBind, "MasterID", True))
        End With


        With cldMasterDate
            .DataBindings.Add(New Binding("DateTime", List.ListBind, "MasterDate", True))
        End With

        With cmbBranchID
            .DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        End With

        With txtMemo1
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        End With

        With txtMemo2
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        End With

        With prgProcPer
            .DataBindings.Add(New Binding("EditValue", List.ListBind, "ProcPer", True))
        End With

        With cmbiApp
            .DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        End With

        With cmbiClosed
            .DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        End With

        With nudiSource
            .DataBindings.Add(New Binding("Value", List.ListBind, "iSource", True))
        End With
    End Sub

    ''' <summary>
    ''' Binds the tree-row controls to List.TreeBind in the same way. This also must run only once
    ''' per control.
    ''' </summary>
    Private Sub TreeBind()
        With txtCRowID
            .DataBindings.Add(New Binding("Text", List.TreeBind, "RowID", True))
        End With
        With txtPRowID
            .DataBindings.Add(New Binding("Text", List.TreeBind, "PRowID", True))
        End With
        With nudiTree
            .DataBindings.Add(New Binding("Value", List.TreeBind, "iTree", True))
        End With

        With nudiLocked
            .DataBindings.Add(New Binding("Value", List.TreeBind, "iLocked", True))
        End With
    End Sub

    ''' <summary>
    ''' Both the grid and the action bar are reassigned after ListLoad so they show the reloaded
    ''' binding source.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

    End Sub

    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        ' Copies the current row's MRowID from the bound text box into List, so the action bar
        ' info and later detail loads refer to the same document.
        List.MRowID = txtMRowID.Text

        With JS_ActionBar1
            .iRange = JS_Enum.iRange.Day
            .IsAllow = True
            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = List.MRowID
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldMasterDate.DateTime
            End With
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Gets the next number from the transaction counter for this menu, entry date and branch. It
    ''' must run after the date and branch are set. ListWrite then pushes the new MasterID from the
    ''' text box into the list data.
    ''' </summary>
    Private Sub SetAutoID()

        Dim _AutoID As New AP.AD_clsTransAuto
        With _AutoID
            .TransID = MenuAllow.MenuID : .EntryDate = cldMasterDate.Text : .iData = 1
            .BranchID = cmbBranchID.Text : .BankAcnoID = "" : .ObjectID = ""
            .GetNextID()
        End With

        txtMasterID.Text = _AutoID.NextID

        List.ListWrite()

    End Sub

    ''' <summary>
    ''' _Step = 1 checks only the branch. Any other step also checks the memo, the presence of
    ''' detail rows, IsCheckDetail, the master ID and duplicates. Any failure jumps to Msg_ExitNow,
    ''' shows the ErrorSave alert and returns False. For example, _Step = 2 with an empty detail
    ''' grid sets the input message and returns False.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim _Rtn As Boolean = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Then
            GoTo Msg_ExitNow
        End If

        If _Step = 1 Then
        Else

            ' Moving focus and calling EndCurrentEdit commits half-typed values in the header and
            ' the detail grid before they are validated.
            txtMemo2.Focus() : BindingContext(List.ListData).EndCurrentEdit()
            BindingContext(List.MasterRData).EndCurrentEdit()
            If JS_Funs.JS_ErrorValidate(txtMemo1, "") Then
                GoTo Msg_ExitNow
            End If

            If dgvItemR.RowCount <= 0 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                    .Msg2 = "Please input detail data"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                GoTo Msg_ExitNow
            End If

            If Not IsCheckDetail() Then GoTo Msg_ExitNow

            ' Numbering happens only for new documents, so an edited document keeps its number. It
            ' runs before the master ID check, so an auto-numbered entry does not fail for having
            ' an empty ID.
            If List.Trans.IsAuto AndAlso iStatus = JS_Enum.iStatus.Add Then SetAutoID()

            If JS_Funs.JS_ErrorValidate(txtMasterID, "") Then
                GoTo Msg_ExitNow
            End If

            ' The duplicate check runs after any auto ID is assigned, so it tests the number that
            ' would actually be saved.
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtMasterID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtMasterID, "Số Kế hoạch triển khai bị trùng.")
                GoTo Msg_ExitNow
            End If
        End If
        _Rtn = True
        GoTo Exit_BefSave
Msg_ExitNow:
        If Not _Rtn Then AP.Func.AP_ShowAlertPanel("ErrorSave")
Exit_BefSave:
        Return _Rtn
    End Function

#End Region

#Region " ** Chi tiết nhập ** "

    ''' <summary>
    ''' Sets up the detail grid with inline editing, row adding and deleting, and cell multi-select.
    ''' Sorting is off, which keeps rows in their stored order; DetailAddRow relies on that when it
    ''' compares the focused row with the last row.
    ''' </summary>
    Private Sub GridR()
        dgcItemR.Dock = DockStyle.Fill

        Dim G As New JS_GridLayout
        With G
            .GridID = MenuAllow.MenuID & "R" : .GridView = dgvItemR
            .GridLayout()
        End With
        G = Nothing

        With dgvItemR
            .MenuID = "MN"
            .OptionsBehavior.AllowAddRows = Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim Cbo As JS_ComboX = TryCast(dgvItemR.Columns("ItemID").ColumnEdit, JS_ComboX)
        Dim Cls As New CL.CL_cmbItemList
        With Cls
            ' The item editor lists only unlocked items whose iItem is 1, 7 or 8. The color, size
            ' and VerID editors list all unlocked entries.
            .ComboX = Cbo : .Where = " WHERE (IsLocked=0) AND (iItem IN (1,7,8))"
            .DataLoad()
        End With
        Cls = Nothing

        Dim CboColor As JS_ComboX = TryCast(dgvItemR.Columns("ColorID").ColumnEdit, JS_ComboX)
        Dim ClsColor As New CL.CL_cmbItemColor
        With ClsColor
            .ComboX = CboColor : .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ClsColor = Nothing

        Dim CboSize As JS_ComboX = TryCast(dgvItemR.Columns("SizeID").ColumnEdit, JS_ComboX)
        Dim ClsSize As New CL.CL_cmbItemSize
        With ClsSize
            .ComboX = CboSize : .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ClsSize = Nothing

        Dim CboVer As JS_ComboX = TryCast(dgvItemR.Columns("VerID").ColumnEdit, JS_ComboX)
        Dim ClsVer As New CL.CL_cmbPMVer
        With ClsVer
            .ComboX = CboVer : .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ClsVer = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing until the form is shown. It loads detail rows for the bound MRowID, builds the
    ''' tree on List and then on the form, and binds the four detail grids.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.MRowID = txtMRowID.Text
        List.ItemRLoad(IsTemp)
        List.ItemPtree()
        ItemPTree()
        dgcItemR.DataSource = List.MasterRData
        dgcItemPO.DataSource = List.ViewPO
        dgcItemMO.DataSource = List.ViewMO
        dgcItemOO.DataSource = List.ViewOO

        ' Resets the calculation flag after the grids are rebound, then fits the columns to the
        ' loaded data.
        CalcR.IsCalculating = False
        dgvItemR.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Adds a blank detail row only while adding or editing, when iSource is 0 and detail data
    ''' exists. If the grid already has rows, the last row must be focused and have an ItemID. For
    ''' example, with 3 rows, focus on handle 2 with an ItemID set adds a row, while focus on handle
    ''' 1 exits.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= JS_Enum.iStatus.View Then Exit Sub
        If nudiSource.Value > 0 Then Exit Sub
        If List.MasterRData Is Nothing Then Exit Sub
        ' AcceptChanges clears the row change states before the totals are recomputed.
        List.MasterRData.AcceptChanges()
        dgvItemR.UpdateTotalSummary()
        If dgvItemR.RowCount > 0 Then
            If dgvItemR.FocusedRowHandle < dgvItemR.RowCount - 1 Then Exit Sub
            If JS_Funs.JS_IsNull(dgvItemR.GetRowCellValue(dgvItemR.FocusedRowHandle, "ItemID"), "").Equals("") Then Exit Sub
        End If
        Dim _Row As DataRow = List.ItemRNew()
    End Sub

#End Region

#End Region

End Class
