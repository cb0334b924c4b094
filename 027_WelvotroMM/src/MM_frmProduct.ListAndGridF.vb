' Sets up a document form: a list grid with checkbox row selection, a find bar that builds the
' list filter, header controls bound to the current list row, and detail grids for finished items
' (F), standard items (S) and materials (M), with validation before saving. DataFind reloads the
' list and gives List.ListBind to the grid and the action bar, and DataBind binds the header
' controls to that same List.ListBind. DetailLoad fills the detail sources and then binds them.
' BefSave runs a light check when _Step is 1 and a full check otherwise. Option Compare Text makes
' "=" and Like string comparisons in this file ignore case.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.SVR

Partial Public Class MM_frmProduct
    Inherits Libs.JS_Form


#Region " Cac su kien cua Form "
    ''' <summary>
    ''' Applies the grid layout stored under the menu ID to the document list, then turns on
    ''' checkbox row selection so several documents can be ticked at once. The selection options
    ''' come after GridLayout, so they are the last values applied to dgvList.
    ''' </summary>
    Private Sub GridList()
        Dim _Me As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvList
        }
        _Me.GridLayout()

        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    ''' <summary>
    ''' List.Trans.iLoad picks the default filter: 1 shows documents dated exactly today, and any
    ''' other value matches PeriodID Like the current period. The Except clause always drops rows
    ''' with TransID 'MF'. For users who are not admins it also hides rows where A.iSPC is above 1
    ''' and another login created them. For example, an iSPC=2 row from another user is hidden,
    ''' while an iSPC=1 row stays visible.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        Select Case List.Trans.iLoad
            Case 1 'DocumentDate
                With _Find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case Else 'PeriodID
                With _Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
        End Select
        'Where Condition
        With JS_FindBar1
            .FindDefaultAdd(_Find)
            .Except = "(G.TransID='MF')"
            If Not JS_Common.JS_IsAdmin Then
                ' Single quotes in the login ID are doubled so an apostrophe cannot end the SQL
                ' literal early.
                .Except += " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" + Replace(JS_Common.JS_LoginID, "'", "''") + "')))"
            End If
            ' The default and Except are set before FindLoad and Find, so the first search already
            ' uses them.
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Jumps to one document when another screen has put its number in MenuAllow.EntryID. Nothing
    ''' happens if EntryID is empty or iStatus is above 1. EntryID is cleared at the end, so the
    ''' jump runs only once per request.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        'Where Condition
        Dim _Find1 As New JS_Find
        With _Find1
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        'Find Command
        With JS_FindBar1
            ' Clearing first makes the DocumentID condition the only default added here, replacing
            ' the date or period default from FindBarLoad.
            .FindDefaultClear()
            .FindDefaultAdd(_Find1)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
    ''' <summary>
    ''' Fills the header combos, each limited to unlocked rows by its own Where. Objects are limited
    ''' to departments (IsDepartment=1), IE modes to iIEMode=1 rows for this menu's TransID,
    ''' machines to IsCap=1 and shifts to iShift=1. The three AP_cmbSystemList combos differ only in
    ''' FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        '.Combo(Master)   
        Dim _BranchID As New CL.AD_cmbBranchList With {
            .MenuID = MenuAllow.MenuID,
            .Combo = cmbBranchID,
            .IsAllow = True,
            .iMRP = 1,
            .Where = " WHERE (IsLocked=0)"
        }
        _BranchID.DataLoad()

        Dim _ObjectID As New CL_cmbObjectList
        With _ObjectID
            .Combo = cmbObjectID
            .Where = " WHERE ((IsLocked=0) AND (IsDepartment=1))"
            .DataLoad()
        End With

        ' The menu ID is quoted with doubled single quotes in the same way as the login ID in
        ' FindBarLoad.
        Dim _IEModeID As New CL_cmbItemIEMode With {
            .Combo = cmbIEModeID,
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=1) AND (I.TransID='" + Replace(MenuAllow.MenuID, "'", "''") + "'))"
        }
        _IEModeID.DataLoad()

        Dim _StageID As New CL_cmbPMStage
        With _StageID
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _MachineID As New EM_cmbMachine
        With _MachineID
            .Combo = cmbMachineID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim _ShiftID As New HT_cmbShiftList
        With _ShiftID
            .Combo = cmbShiftID
            .Where = " WHERE ((IsLocked=0) AND (iShift=1))"
            .DataLoad()
        End With

        '.ComboBox(_iData)
        Dim _iData As New AP_cmbSystemList With {
            .Combo = cmbiData,
            .FilterID = "iData"
        }
        _iData.DataLoad()

        '.ComboBox(iApp)
        Dim _iApp As New AP_cmbSystemList With {
            .Combo = cmbiApp,
            .FilterID = "iApp"
        }
        _iApp.DataLoad()

        '.ComboBox(iClosed)
        Dim _iClosed As New AP_cmbSystemList With {
            .Combo = cmbiClosed,
            .FilterID = "iClosed"
        }
        _iClosed.DataLoad()
    End Sub
    ''' <summary>
    ''' Binds each header control to List.ListBind with formatting enabled (the True argument), so
    ''' the controls show the row the list source is on. The bound property must match the control
    ''' type: DateTime for the calendar, Value for numeric editors, Checked for the check box, and
    ''' Text otherwise.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        Me.txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        Me.cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        Me.cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        Me.cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        Me.cmbIEModeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        Me.cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        'cmbiData
        Me.cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        'cmbiApp
        Me.cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        'cmbiClosed
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        Me.nudiSource.DataBindings.Add(New Binding("Value", List.ListBind, "iSource", True))
        Me.chkIsWrap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))

        Me.txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        Me.txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        Me.txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        Me.txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        Me.txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        Me.txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))

        Me.cmbShiftID.DataBindings.Add(New Binding("Text", List.ListBind, "ShiftID", True))
        Me.cmbMachineID.DataBindings.Add(New Binding("Text", List.ListBind, "MachineID", True))
        Me.nudRunHour.DataBindings.Add(New Binding("Value", List.ListBind, "RunHour", True))
        Me.nudStopHour.DataBindings.Add(New Binding("Value", List.ListBind, "StopHour", True))
    End Sub
    ''' <summary>
    ''' Reloads the list with the given where clause and then hands List.ListBind again to the grid
    ''' and the action bar, so both show the reloaded data. BestFitColumns runs after the
    ''' assignment, so the column widths fit the new rows.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        Me.dgcList.DataSource = List.ListBind
        Me.dgvList.BestFitColumns()
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Adds the bindings for all three detail groups only once. The check uses txtFItemID because
    ''' it is the first control bound here. The S group binds txtSItemID to FItemID of ItemSBind,
    ''' while the M group uses MItemID.
    ''' </summary>
    Private Sub ItemBind()
        If Me.txtFItemID.DataBindings.Count > 0 Then Exit Sub
        'Item Find UM FactorM
        Me.txtFItemID.DataBindings.Add(New Binding("Text", List.ItemFBind, "FItemID", True))
        Me.txtFUMID1.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID1", True))
        Me.txtFUMID2.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID2", True))
        Me.txtFUMID3.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID3", True))
        Me.nudFFactor1.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor1", True))

        'Item Standard UM FactorM
        Me.txtSItemID.DataBindings.Add(New Binding("Text", List.ItemSBind, "FItemID", True))
        Me.txtSUMID1.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID1", True))
        Me.txtSUMID2.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID2", True))
        Me.txtSUMID3.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID3", True))
        Me.nudSFactor1.DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor1", True))

        'Item Material UM FactorM
        Me.txtMItemID.DataBindings.Add(New Binding("Text", List.ItemMBind, "MItemID", True))
        Me.txtMUMID1.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID1", True))
        Me.txtMUMID2.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID2", True))
        Me.txtMUMID3.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID3", True))
        Me.nudMFactor1.DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor1", True))
    End Sub
    ''' <summary>
    ''' Does nothing until IsShowed is set. ItemFLoad and ItemMLoad get the IsTemp flag and run
    ''' before ItemBind and the DataSource assignments, so the bindings attach to loaded data.
    ''' dgcItemS gets ItemSBind, although this method does not reload it. QtyCalc.IsCalculating is
    ''' set to False once the detail is loaded.
    ''' </summary>
    Private Sub DetailLoad(IsTemp As Boolean)
        If IsShowed = False Then Exit Sub
        List.ItemFLoad(IsTemp)
        List.ItemMLoad(IsTemp)
        ItemBind()
        Me.dgcItemF.DataSource = List.ItemFBind
        Me.dgcItemS.DataSource = List.ItemSBind
        Me.dgcItemM.DataSource = List.ItemMBind
        'QtyCalc
        QtyCalc.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Switches to the document tab and passes the current status, menu, row ID, branch and date to
    ''' the action bar before ActionBarGet. These values are read from the bound controls, so they
    ''' reflect whichever row the controls show at the time of the call.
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
    ''' <summary>
    ''' Asks AD_clsTransAuto for the next document number, using the menu, date, branch and object.
    ''' iData is fixed at 1 and BankAcnoID is empty. BindWrite follows the Text assignment so the
    ''' new number goes into the bound row before the duplicate check reads it.
    ''' </summary>
    Private Sub SetAutoID()
        Dim _Auto As New AP.AD_clsTransAuto
        With _Auto
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = _Auto.NextID
        List.BindWrite()
    End Sub
    ''' <summary>
    ''' Returns True only when saving may go on; Err0 works as a success flag. When _Step is 1, only
    ''' the branch and object are checked. Otherwise, memo 1 and the stage come next, then both the
    ''' F and M grids must have rows. After that, IsCheckItemF, IsCheckItemS and IsCheckItemM must
    ''' pass, MM_IsCheckWrap must be False and MM_IsCheckBalance must be True. Last, the document
    ''' number must be filled in and not already exist. Any failure shows the ErrorSave alert.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        ' Old error icons are cleared and edits in the controls are written back before any check,
        ' so validation sees what is on screen.
        JS_Common.JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus
        Dim Err0 As Boolean = False

        ' JS_ErrorValidate counts as a failure when it returns True, so the code goes on only when
        ' both calls return False.
        If Not (JS_Funs.JS_ErrorValidate(cmbBranchID) Or
                JS_Funs.JS_ErrorValidate(cmbObjectID)) Then
            If _Step = 1 Then
                Err0 = True
            Else
                Dim Err1 As Boolean = False
                Dim Err2 As Boolean = False
                txtMemo2.Focus()
                Err1 = JS_Funs.JS_ErrorValidate(txtMemo1)
                Err2 = JS_Funs.JS_ErrorValidate(cmbStageID)
                If Not (Err1 Or Err2) Then
                    ' Only the first empty grid is reported: a two-language message goes to the
                    ' action bar and the matching detail tab is selected.
                    If dgvItemF.RowCount <= 0 Then
                        With JS_Common.JS_Msg
                            .Msg1 = "Anh/Chị chưa nhập Sản phẩm nhập kho."
                            .Msg2 = "Please input detail data"
                        End With
                        JS_ActionBar1.Msg = JS_Common.JS_Msg
                        tabDetail.SelectedTabPage = pageF
                    ElseIf dgvItemM.RowCount <= 0 Then
                        With JS_Common.JS_Msg
                            .Msg1 = "Anh/Chị chưa nhập Nguyên liệu đã sử dụng."
                            .Msg2 = "Please input detail data"
                        End With
                        JS_ActionBar1.Msg = JS_Common.JS_Msg
                        tabDetail.SelectedTabPage = pageM
                    ElseIf IsCheckItemF() AndAlso IsCheckItemS() AndAlso IsCheckItemM() AndAlso
                           Not Func.MM_IsCheckWrap(List.ItemFData, List.ItemMData, chkIsWrap.Checked) AndAlso
                           Func.MM_IsCheckBalance(List.ItemFData, List.ItemMData) Then
                        ' A number is generated only after every detail check passes, and only
                        ' when the transaction is auto-numbered and iStatus is 2. With other
                        ' status values the existing DocumentID is kept.
                        If List.Trans.IsAuto Then
                            If iStatus = 2 Then SetAutoID()
                        End If

                        'Check ListError
                        If Not JS_Funs.JS_ErrorValidate(txtDocumentID) Then
                            ' A duplicate number puts an error icon on txtDocumentID and leaves
                            ' Err0 False, so the save is refused.
                            If List.ListExists() Then
                                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                            Else
                                Err0 = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

        'Success
        If Not Err0 Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return Err0
    End Function
#End Region

#Region " Cac su kien cua F "
    ''' <summary>
    ''' Sets up the finished-item grid from the layout stored under the menu ID plus "F". It allows
    ''' in-place adds and deletes and cell multi-select, and turns sorting off. It then fills each
    ''' column's combo editor; TryCast gives Nothing when a column's editor is not a JS_ComboX.
    ''' Stores are limited to iStore 0, 5 or 6 and use DataGet with a Where that has no WHERE
    ''' keyword, while the other combos use DataLoad. Both account combos list only leaf accounts
    ''' (IsParent=0): iAccount 5 for IvmAcctID and 8 for OffAcctID.
    ''' </summary>
    Private Sub GridF()
        dgcItemF.Dock = DockStyle.Fill
        Dim JS_Grid As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID + "F",
            .GridView = dgvItemF
        }
        JS_Grid.GridLayout()
        With dgvItemF
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With
        'Combo
        'StoreID
        Dim _StoreID As JS_ComboX = TryCast(dgvItemF.Columns("StoreID").ColumnEdit, JS_ComboX)
        Dim _cmbStore As New CL_cmbStoreList With {
            .ComboX = _StoreID,
            .Where = "((IsLocked=0) AND (iStore IN (0,5,6)))"
        }
        _cmbStore.DataGet()

        'AbcID
        Dim _AbcID As JS_ComboX = TryCast(dgvItemF.Columns("AbcID").ColumnEdit, JS_ComboX)
        Dim _cmbAbcID As New CL_cmbItemAbc With {
            .ComboX = _AbcID,
            .Where = " WHERE (IsLocked=0)"
        }
        _cmbAbcID.DataLoad()

        'IvmAcctID
        Dim _IvmAcctID As JS_ComboX = TryCast(dgvItemF.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        Dim _cmbIvmAcctID As New CL_cmbAccountList With {
            .ComboX = _IvmAcctID,
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=5))"
        }
        _cmbIvmAcctID.DataLoad()

        'OffAcctID
        Dim _OffAcctID As JS_ComboX = TryCast(dgvItemF.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        Dim _cmbOffAcctID As New CL_cmbAccountList With {
            .ComboX = _OffAcctID,
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=8))"
        }
        _cmbOffAcctID.DataLoad()

        'ProjID
        Dim _ProjID As JS_ComboX = TryCast(dgvItemF.Columns("ProjID").ColumnEdit, JS_ComboX)
        Dim _cmbProjID As New CL_cmbProjectList With {
            .ComboX = _ProjID,
            .Where = " WHERE (IsLocked=0)"
        }
        _cmbProjID.DataLoad()

        'JobID
        Dim _JobID As JS_ComboX = TryCast(dgvItemF.Columns("JobID").ColumnEdit, JS_ComboX)
        Dim _cmbJobID As New CL_cmbJobList With {
            .ComboX = _JobID,
            .Where = " WHERE ((IsLocked=0) AND (IsProduct=1))"
        }
        _cmbJobID.DataLoad()

        'CostID
        Dim _CostID As JS_ComboX = TryCast(dgvItemF.Columns("CostID").ColumnEdit, JS_ComboX)
        Dim _cmbCostID As New CL_cmbCostList With {
            .ComboX = _CostID,
            .Where = " WHERE (IsLocked=0)"
        }
        _cmbCostID.DataLoad()

        'LocalID
        Dim _LocalID As JS_ComboX = TryCast(dgvItemF.Columns("LocalID").ColumnEdit, JS_ComboX)
        Dim _cmbLocalID As New CL_cmbLocalList With {
            .ComboX = _LocalID,
            .Where = " WHERE (IsLocked=0)"
        }
        _cmbLocalID.DataLoad()
    End Sub
    ''' <summary>
    ''' Returns True when no F row has errors. Grid errors are reset and AcceptChanges is called
    ''' first, so this pass starts from committed rows. Rows with IsScrap set are skipped. An empty
    ''' StoreID, IvmAcctID or OffAcctID marks that cell and makes its column visible so the mark can
    ''' be seen.
    ''' </summary>
    Private Function IsCheckItemF() As Boolean
        dgvItemF.ErrorReset()
        List.ItemFData.AcceptChanges()
        Dim _Err As Boolean = True
        Dim _Check As Boolean = True

        ' Quantities are required only if the QtyUM1 total of the F grid or of the M grid is
        ' nonzero. For example, F total 10 and M total 0 means each unscrapped F row needs QtyUM1
        ' and QtyUM2 above 0. If both totals are 0, the quantity checks are skipped.
        Dim _qty As Decimal = CDec(dgvItemF.Columns("QtyUM1").SummaryItem.SummaryValue)
        Dim _qtym As Decimal = CDec(dgvItemM.Columns("QtyUM1").SummaryItem.SummaryValue)
        If _qty = 0 And _qtym = 0 Then _Check = False
        With List.ItemFData
            For i = 0 To .Rows.Count - 1
                'Add Error, Bat buoc Nhap
                .Rows(i).ClearErrors()
                'Bo qua Dong bi xoa
                If CBool(.Rows(i)("IsScrap")) = True Then Continue For
                'StoreID
                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("StoreID").Visible = True
                End If
                'IvmAcctID
                If .Rows(i)("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("IvmAcctID").Visible = True
                End If
                'OffAcctID
                If .Rows(i)("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemF.Columns("OffAcctID").Visible = True
                End If
                ' Neu Tong Du Lieu
                If _Check Then
                    'QtyUM1
                    If .Rows(i)("QtyUM1") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    End If
                    'QtyUM2
                    If .Rows(i)("QtyUM2") <= 0 Then
                        .Rows(i).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If
                ' A row-level message is added whenever any cell in that row was marked, so the
                ' grid flags the whole row.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            'Neu Error thi Refresh
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageF
                _Err = False
            End If
        End With
        Return _Err
    End Function
#End Region

End Class
