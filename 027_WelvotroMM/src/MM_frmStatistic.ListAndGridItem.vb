' Drives a document form with a header list grid and a per-document detail grid of item rows, each
' checked before save. FindBarLoad and Thrilldown set the find bar's default filter. DataFind
' loads List and hands List.ListBind to the list grid and the action bar, which DataBind's header
' controls also read. DetailLoad loads List's item and employee data into the detail grids.
' BefSave checks the header, the detail rows (IsCheckDetail) and IsCheckEmp before a save. Grid
' events fill employee and lot fields and recalculate quantities through QtyCalc, whose
' IsCalculating flag DetailLoad resets.
Option Compare Text

Imports Welvotro.Libs
Imports System.Math
Imports System.Windows.Forms

Partial Public Class MM_frmStatistic
    Inherits Libs.JS_Form

#Region "Variant"
#Region "Class"
#End Region
#End Region

#Region "Grid"
    ''' <summary>
    ''' Restores the saved column layout for the list grid, keyed by the menu ID, then turns on
    ''' check-box row selection so several documents can be ticked at once.
    ''' </summary>
    Private Sub GridList()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub
#End Region

#Region "Menu_Main"

#Region "FindBar"
    ''' <summary>
    ''' Builds one default filter from List.Trans.iLoad: 1 gives today's DocumentDate, 2 gives the
    ''' current PeriodID, and any other value gives documents whose iClosed is 0. The find bar is
    ''' then loaded for this menu and run at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _FindH As New Libs.JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With _FindH
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = Libs.JS_Common.JS_CurrentDate
                End With
            Case 2
                With _FindH
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = Libs.JS_Common.JS_PeriodID
                End With
            Case Else
                With _FindH
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .FindDefaultAdd(_FindH)
            ' Non-admin users cannot see rows with iSPC above 1 that another user created. Single
            ' quotes in the login ID are doubled so the ID stays one SQL string literal.
            If Not JS_Common.JS_IsAdmin Then
                .Except = " (NOT ((A.iSPC>1) AND (W.CreatorID<>'" & Replace(Libs.JS_Common.JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Opens on one document when MenuAllow.EntryID holds an ID, e.g. when the form is reached from
    ''' elsewhere. It does nothing while iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim _FindH As New Libs.JS_Find
        With _FindH
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The old defaults are cleared first, so the DocumentID filter replaces the period,
            ' date or closed filter set by FindBarLoad instead of being combined with it.
            .FindDefaultClear()
            .FindDefaultAdd(_FindH)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' EntryID is cleared after use, so a later call does not jump back to the same document.
        MenuAllow.EntryID = ""
    End Sub
#End Region

#Region "Combo"
    ''' <summary>
    ''' Fills the four header combos, each limited to unlocked rows plus its own flag. The branch
    ''' list is also limited by this menu.
    ''' </summary>
    Private Sub ComboLoad()

        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL.CL_cmbObjectList
            .Combo = cmbObjectID
            .Where = " WHERE ((IsLocked=0) AND (IsDepartment=1))"
            .DataLoad()
        End With

        With New CL.EM_cmbMachine
            .Combo = cmbMachineID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        With New HR.HT_cmbShiftList
            .Combo = cmbShiftID
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With

    End Sub
#End Region

#Region "DataBind"
    ''' <summary>
    ''' Binds each header control to the current row of List.ListBind. Adding a second binding to
    ''' the same control property would fail, so this must run only once per form.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        txtDocumentID.DataBindings.Add("Text", List.ListBind, "DocumentID", True)
        cldDocumentDate.DataBindings.Add("DateTime", List.ListBind, "DocumentDate", True)
        cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)
        cmbObjectID.DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        cmbShiftID.DataBindings.Add("Text", List.ListBind, "ShiftID", True)
        cmbMachineID.DataBindings.Add("Text", List.ListBind, "MachineID", True)
        nudRunHour.DataBindings.Add("Value", List.ListBind, "RunHour", True)
        nudStopHour.DataBindings.Add("Value", List.ListBind, "StopHour", True)
        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)
        chkIsGroup.DataBindings.Add("Checked", List.ListBind, "IsGroup", True)
    End Sub
#End Region

#Region "DataFind"
    ''' <summary>
    ''' The grid and the action bar get the same List.ListBind, so moving in the grid also moves the
    ''' header controls bound in DataBind.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Help for ActionBar"
#Region "Set ActionBar"
    ''' <summary>
    ''' Switches to the document tab and passes the action bar the save status, the menu, the
    ''' current row ID, the branch and the date, which ActionBarGet then works from.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
#End Region
#Region "Set AutoID"
    ''' <summary>
    ''' Gets the next document number for this menu, entry date, branch and object, and puts it in
    ''' txtDocumentID. BindWrite then pushes it into the bound data.
    ''' </summary>
    Private Sub SetAutoID()

        With New AP.AD_clsTransAuto
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.Text
            .iData = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
            txtDocumentID.Text = .NextID
        End With
        List.BindWrite()
    End Sub
#End Region
#Region "BefSave"
    ''' <summary>
    ''' With _Step 1 only the branch and object are checked. Any other value runs the full check.
    ''' Each failed check jumps to ExitSave, which shows the "ErrorSave" alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim _Result As Boolean = False
        JS_Common.JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus
        ' Or does not short-circuit, so both checks run even when the first fails.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(cmbObjectID, "") Then GoTo ExitSave

        If _Step = 1 Then
            _Result = True
            GoTo ExitSave
        End If

        ' Moving focus away from the grid editor and ending the current edit on both tables
        ' commits values still being typed, so the checks below see them.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(cmbMachineID, "") Or JS_ErrorValidate(cmbShiftID, "") Then GoTo ExitSave

        ' A document needs at least one detail row.
        If dgvItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
            JS_Common.JS_Msg.Msg2 = "Please input detail data"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            GoTo ExitSave
        End If

        If Not IsCheckDetail() Then GoTo ExitSave

        If Not IsCheckEmp() Then GoTo ExitSave

        ' An automatic number is made just before the required-ID and duplicate checks, so a new
        ' auto-numbered document passes them with its new ID.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then SetAutoID()

        If JS_ErrorValidate(txtDocumentID, "") Then GoTo ExitSave
        ' If the document number already exists, the error icon is put on the number box and the
        ' save stops.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            GoTo ExitSave
        End If

        _Result = True
ExitSave:
        If Not _Result Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return _Result
    End Function
#End Region
#End Region

#End Region

#Region "Menu_Detail"

#Region "Grid"
    ''' <summary>
    ''' The detail grid layout is stored under the menu ID plus "I", so it is kept apart from the
    ''' list grid's layout. Rows can be added and deleted in place, and sorting is off, so rows keep
    ''' the order they were entered in.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' Each lookup column's editor is fetched as a JS_ComboX and filled with its own unlocked
        ' list. The store list uses DataGet with a where clause that has no WHERE keyword, while
        ' the others use DataLoad.
        Dim _ComboX As JS_ComboX
        _ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbStoreList
            .ComboX = _ComboX
            .IsAllow = False
            .Where = "((IsLocked=0) AND (iStore IN (0)))"
            .DataGet()
        End With

        _ComboX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemAbc
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        _ComboX = TryCast(dgvItem.Columns("StepID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbPMStep
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        _ComboX = TryCast(dgvItem.Columns("EmpID").ColumnEdit, JS_ComboX)
        With New HR.HR_cmbEmpList
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        _ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemUM
            .ComboX = _ComboX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub
#End Region

#Region "Bind"
    ''' <summary>
    ''' DetailLoad can run many times, and the count check makes sure the item controls are bound
    ''' only once.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add("Text", List.ItemBind, "ItemID", True)
        txtUMID.DataBindings.Add("Text", List.ItemBind, "UMID", True)
        txtUMID1.DataBindings.Add("Text", List.ItemBind, "UMID1", True)
        txtUMID2.DataBindings.Add("Text", List.ItemBind, "UMID2", True)
        txtUMID3.DataBindings.Add("Text", List.ItemBind, "UMID3", True)
        nudFactor1.DataBindings.Add("Value", List.ItemBind, "Factor1", True)
    End Sub
#End Region

#End Region

#Region "Load"
    ''' <summary>
    ''' Runs only once the form is shown. After loading, it resets QtyCalc.IsCalculating so a flag
    ''' left set cannot block later quantity recalculation.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.ItemLoad()
        List.EmpLoad()
        ItemBind()
        dgcItem.DataSource = List.ItemBind
        dgcEmp.DataSource = List.EmpData
        QtyCalc.IsCalculating = False
    End Sub
#End Region

#Region "Help for ItemData"
    ''' <summary>
    ''' Each detail row is checked again from scratch: old errors are cleared first, and each
    ''' missing required cell gets a column error. The column is made visible so the error can be
    ''' seen. For example, a row with IsLotSeri true and an empty LotNo gets a LotNo error and a
    ''' RowError, the table then HasErrors, and the function returns False, which stops BefSave.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Result As Boolean = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        With List.ItemData
            For _R As Integer = 0 To .Rows.Count - 1
                .Rows(_R).ClearErrors()
                If JS_IsNull(.Rows(_R)("StoreID"), "").Equals("") Then
                    .Rows(_R).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID").Visible = True
                End If

                ' When IsGroup is checked, the employee is cleared on every row, since it is not
                ' required. Otherwise, each row needs an EmpID.
                If chkIsGroup.Checked Then
                    .Rows(_R)("EmpID") = ""
                    .Rows(_R)("EmpRowID") = ""
                Else
                    If JS_IsNull(.Rows(_R)("EmpID"), "").Equals("") Then
                        .Rows(_R).SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("EmpID").Visible = True
                    End If
                End If

                If .Rows(_R)("UMID").Equals("") Then
                    .Rows(_R).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("UMID").Visible = True
                End If

                If .Rows(_R)("IsAbc") Then
                    If JS_IsNull(.Rows(_R)("AbcID"), "").Equals("") Then
                        .Rows(_R).SetColumnError("AbcID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("AbcID").Visible = True
                    End If
                End If
                If .Rows(_R)("IsLotSeri") Then
                    If JS_IsNull(.Rows(_R)("LotNo"), "").Equals("") Then
                        .Rows(_R).SetColumnError("LotNo", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("LotNo").Visible = True
                    End If
                End If

                If .Rows(_R).HasErrors Then
                    .Rows(_R).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then _Result = False
        End With
        Return _Result
    End Function

    ''' <summary>
    ''' Edits are ignored while iStatus is 1 or less. Picking an employee copies the employee's row
    ''' ID and name from the combo's data source into the row.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim _Row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "EmpID"
                Dim _ComboX As JS_ComboX
                _ComboX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If _ComboX Is Nothing Then Exit Sub
                Dim _Value As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim _SRow As Object = _ComboX.GetDataSourceRowByKeyValue(_Value)
                If _SRow Is Nothing Then Exit Sub
                With _Row
                    .Item("EmpRowID") = _SRow.Item("EmpRowID")
                    .Item("EmpName") = _SRow.Item("EmpName")
                End With

            ' A change to the unit or any unit quantity recalculates the row's quantities.
            ' IsCalculating stops a new calculation from starting while one is running.
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                With QtyCalc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcQty(_Row, e.Column.Name)
                    .IsCalculating = False
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Only for lot- or serial-tracked items that have an ItemID: it opens the lot balance dialog
    ''' for the row's branch, item and store. The chosen lot is written back to the row and the
    ''' focused cell.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick() Handles dgvItem.ButtonEditClick
        Dim _R As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        Dim _ItemID As String = _R.Item("ItemID")
        Dim _IsLotSeri As Boolean = _R.Item("IsLotSeri")
        If Not _IsLotSeri Then Exit Sub
        If _ItemID.Equals("") Then Exit Sub
        Using _Frm As New AP.AP_frmLotBal
        With _Frm
            With .List
                .BranchID = cmbBranchID.Text
                .iData = 1
                .ItemID = _ItemID
                .IsBal = True
            End With
            .IvmAcctID = ""
            .StoreID = _R.Item("StoreID")
            .ItemName = _R.Item("ItemName1")
            .ColorID = _R.Item("ColorID")
            .SizeID = _R.Item("SizeID")
            .UMID1 = _R.Item("UMID1")
            .UMID2 = _R.Item("UMID2")
            If .ShowDialog = DialogResult.None Then Exit Sub
            Dim _SRow As DataRow = .SelectedRow
            If _SRow Is Nothing Then Exit Sub
            _R.Item("LotID") = _SRow("LotID")
            _R.Item("LotNo") = _SRow("LotNo")
            dgvItem.SetFocusedValue(_SRow("LotNo"))
        End With
        End Using
    End Sub

    ''' <summary>
    ''' A copied row gets an empty RowID, so the copy does not keep the source row's RowID.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim _R As DataRow = TryCast(sender, DataRow)
        _R("RowID") = ""
    End Sub
#End Region

End Class
