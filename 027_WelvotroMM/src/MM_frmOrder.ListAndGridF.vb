' Sets up the production order form's order list, header bindings, finished-item grid and pre-save
' checks, all working through the shared List object and the form's iStatus and MenuAllow.
' FindBarLoad builds a default filter and runs the search. DataFind loads List and points the list
' grid and action bar at List.ListBind, which DataBind also uses for the header controls.
' DetailLoad loads the F and M detail tables and binds the text boxes once through ItemBind.
' BefSave validates the header, then the detail tables, before a save can proceed. Option Compare
' Text makes = and Like string comparisons in this file case-insensitive, but not the .Equals
' calls.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.HR
Imports Welvotro.CL
Imports Welvotro.AP

Partial Public Class MM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Every binding and grid in this file, and the action bar, uses this object's ListBind or its
    ''' ItemF, ItemS and ItemM bind sources, and the save checks read its ItemFData and ItemMData
    ''' tables.
    ''' </summary>
    Private WithEvents List As New MM_clsOrder
    ''' <summary>
    ''' DetailLoad sets this object's IsCalculating flag back to False after the detail grids are
    ''' rebound.
    ''' </summary>
    Private WithEvents QtyCalc As New Welvotro.AP.AP_QtyCalc

    ''' <summary>
    ''' Picks one default filter from List.Trans.iLoad: 1 gives OrderDate equal to the current date,
    ''' 2 gives PeriodID Like the current period, and any other value gives iClosed = 0. The default
    ''' is combined with a fixed Except clause before the search runs.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Find As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With Find
                    .DataField = "OrderDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With Find
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With Me.JS_FindBar1
            .FindDefaultAdd(Find)
            .Except = "(M.TransID='" & "MO" & "')"
            ' Single quotes in the login ID are doubled so the ID stays inside the SQL literal,
            ' for example ab'c becomes 'ab''c'. Users who are not admins cannot see rows where
            ' A.iSPC is above 1 unless they created them.
            If Not JS_IsAdmin Then .Except += " AND (NOT ((A.iSPC>1) AND (M.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            .IsLockNoneFind = True
            ' The find settings are loaded for this menu before Find runs, so the search uses both
            ' the stored settings and the default added above.
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Applies a one-time filter passed in through MenuAllow. It is skipped when iStatus is above
    ''' 1, or when EntryID is empty and ParaFR.iReport is 0. If iReport is 0 it filters OrderID Like
    ''' EntryID. Otherwise the field, operator and value all come from ParaFR.
    ''' </summary>
    Private Sub Thrilldown()
        If iStatus > 1 Then Exit Sub
        If MenuAllow.EntryID.Equals("") AndAlso MenuAllow.ParaFR.iReport = 0 Then Exit Sub
        Dim Find As New JS_Find

        If MenuAllow.ParaFR.iReport = 0 Then
            With Find
                .DataField = "OrderID"
                .DataFunc = "Like"
                .DataValue = MenuAllow.EntryID
            End With
        Else
            With Find
                .DataField = MenuAllow.ParaFR.EntryID
                .DataFunc = MenuAllow.ParaFR.OptionText
                .DataValue = MenuAllow.ParaFR.iReport
            End With
        End If

        With Me.JS_FindBar1
            ' The defaults are cleared first, so only the drill-down filter applies and the one
            ' FindBarLoad added is replaced.
            .FindDefaultClear()
            .FindDefaultAdd(Find)
            .DefaultFind()
        End With
        ' Both values are reset so a later call stops at the second guard and does not repeat the
        ' same filter.
        MenuAllow.EntryID = ""
        MenuAllow.ParaFR.iReport = 0
    End Sub
    ''' <summary>
    ''' Fills the header combos. Each If True block only gives its own Load variable a separate
    ''' scope, so the same name can be declared again.
    ''' </summary>
    Private Sub ComboLoad()
        If True Then
            Dim Load As New AD_cmbBranchList
            With Load
                .MenuID = Me.MenuAllow.MenuID
                .Combo = Me.cmbBranchID
                .IsAllow = True
                .iMRP = 1
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Load As New CL_cmbObjectList
            With Load
                .Combo = Me.cmbObjectID
                .Where = " WHERE ((IsLocked=0) AND (IsDepartment=1))"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Load As New CL_cmbPMStage
            With Load
                .Combo = Me.cmbStageID
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        ' The same AP_cmbSystemList loader runs twice with different FilterID values, once to fill
        ' the iApp combo and once for the iClosed combo.
        If True Then
            Dim Load As New AP_cmbSystemList
            With Load
                .Combo = Me.cmbiApp
                .FilterID = "iApp"
                .DataLoad()
            End With
        End If
        If True Then
            Dim Load As New AP_cmbSystemList
            With Load
                .Combo = Me.cmbiClosed
                .FilterID = "iClosed"
                .DataLoad()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Binds the header controls to List.ListBind with formatting on, so changing the current row
    ''' of ListBind updates all of them together. Binding the same control property a second time
    ''' throws an ArgumentException, so this must run only once.
    ''' </summary>
    Private Sub DataBind()
        With Me
            .txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
            .txtOrderID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))
            .cldOrderDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "OrderDate", True))

            .cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
            .cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
            .cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))

            .txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
            .txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

            .prgProcPer.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProcPer", True))
            .cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
            .cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

            .nudiSource.DataBindings.Add(New Binding("Value", List.ListBind, "iSource", True))
            .chkIsWrap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))
            .chkIsDebtM.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDebtM", True))

            .txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
            .txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
            .txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))

            .txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
            .txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
            .txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
        End With
    End Sub
    ''' <summary>
    ''' Reloads List with the given WHERE text. The list grid and the action bar then share ListBind
    ''' with the header controls, so all three follow the same current row.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        Me.dgcList.DataSource = List.ListBind
        Me.dgvList.BestFitColumns()
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub ItemBind()
        ' Once bindings exist, the method exits. DetailLoad calls it on every load, and adding the
        ' bindings again would throw.
        If Me.txtFItemID.DataBindings.Count > 0 Then Exit Sub
        'Item F
        If True Then
            Me.txtFItemID.DataBindings.Add(New Binding("Text", List.ItemFBind, "FItemID", True))
            Me.txtFUMID1.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID1", True))
            Me.txtFUMID2.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID2", True))
            Me.nudFFactor1.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor1", True))
        End If

        'Item S
        If True Then
            ' The S text boxes use the same column names as the F set (FItemID, UMID1, UMID2,
            ' Factor1), but they read from ItemSBind.
            Me.txtSItemID.DataBindings.Add(New Binding("Text", List.ItemSBind, "FItemID", True))
            Me.txtSUMID1.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID1", True))
            Me.txtSUMID2.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID2", True))
            Me.nudSFactor1.DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor1", True))
        End If

        'Item M
        If True Then
            Me.txtMItemID.DataBindings.Add(New Binding("Text", List.ItemMBind, "MItemID", True))
            Me.txtMUMID1.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID1", True))
            Me.txtMUMID2.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID2", True))
            Me.nudMFactor1.DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor1", True))
        End If

    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown. The F and M tables are loaded with the given
    ''' IsTemp flag, then the text boxes are bound, then each grid gets its source and its columns
    ''' are fitted.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not Me.IsShowed Then Exit Sub
        List.ItemFLoad(IsTemp)
        List.ItemMLoad(IsTemp)

        Call ItemBind()

        Me.dgcItemF.DataSource = List.ItemFBind
        Me.dgcItemS.DataSource = List.ItemSBind
        Me.dgcItemM.DataSource = List.ItemMBind

        Me.dgvItemF.BestFitColumns()
        Me.dgvItemS.BestFitColumns()
        Me.dgvItemM.BestFitColumns()

        QtyCalc.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Switches to the document page and passes the save status, menu ID, row ID, branch and date
    ''' to the action bar before ActionBarGet. These values are read from the bound controls, so
    ''' they reflect the current header row.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = Me.pageDoc

        With Me.JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldOrderDate.DateTime

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Gets the next number from AD_clsTransAuto, using the menu, order date, branch and object. It
    ''' writes the number into txtOrderID and only then calls List.ListWrite, so the write sees the
    ''' new ID.
    ''' </summary>
    Private Sub SetAutoID()
        If True Then
            Dim Cls As New AD_clsTransAuto
            With Cls
                .TransID = Me.MenuAllow.MenuID
                .EntryDate = Me.cldOrderDate.Text
                .iData = 1
                .BranchID = Me.cmbBranchID.Text
                .ObjectID = Me.cmbObjectID.Text
                .BankAcnoID = ""

                .GetNextID()
            End With

            Me.txtOrderID.Text = Cls.NextID
        End If

        List.ListWrite()
    End Sub
    ''' <summary>
    ''' A _Step of 1 checks only branch and object. Any other step goes on to check memo, stage,
    ''' detail row counts, each grid, wrap and balance, then auto-numbering, a required OrderID and
    ''' duplicates. Every failure jumps to Done, which leaves Result False and shows the ErrorSave
    ''' alert panel.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim Result As Boolean = False
        ' Error icons from an earlier attempt are cleared, so only the errors of this pass are
        ' shown.
        JS_Common.JS_ErrorPro.Clear()

        ' Control values are written back and the save status is set before any check, so the
        ' checks and ListExists work with what is currently on screen.
        List.ListWrite()
        List.iSave = Me.iStatus

        Dim x As Boolean
        ' Or is used instead of OrElse so that both validations run and each empty control gets
        ' its own error mark.
        x = JS_ErrorValidate(Me.cmbBranchID, "") Or JS_ErrorValidate(Me.cmbObjectID, "")

        If x Then
            GoTo Done
        End If

        If _Step = 1 Then
            GoTo Save
        End If

        Me.txtMemo2.Focus()
        x = JS_ErrorValidate(Me.txtMemo1, "") Or JS_ErrorValidate(Me.cmbStageID, "")

        If x Then
            GoTo Done
        End If

        If Me.dgvItemF.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Sản phẩm cần sản xuất."
                .Msg2 = "Please input detail data"
            End With
            Me.JS_ActionBar1.Msg = JS_Msg
            Me.tabDetail.SelectedTabPage = Me.pageF
            GoTo Done
        End If
        If Me.dgvItemM.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập Nguyên liệu cần sử dụng."
                .Msg2 = "Please input detail data"
            End With
            Me.JS_ActionBar1.Msg = JS_Msg
            Me.tabDetail.SelectedTabPage = Me.pageM
            GoTo Done
        End If

        If Not Me.IsCheckItemF() Then GoTo Done
        If Not Me.IsCheckItemS() Then GoTo Done
        If Not Me.IsCheckItemM() Then GoTo Done

        ' The two helpers work in opposite directions: MM_IsCheckWrap stops the save when it
        ' returns True, while MM_IsCheckBalance must return True for the save to continue.
        If Func.MM_IsCheckWrap(List.ItemFData, List.ItemMData, Me.chkIsWrap.Checked) Then GoTo Done
        If Not Func.MM_IsCheckBalance(List.ItemFData, List.ItemMData) Then GoTo Done

        ' Auto-numbering runs only for iStatus 2 on an auto-numbered transaction. It runs after
        ' the detail checks and before OrderID is validated, so a generated number passes the
        ' required-field check.
        If List.Trans.IsAuto AndAlso Me.iStatus = 2 Then
            SetAutoID()
        End If

        x = JS_ErrorValidate(Me.txtOrderID, "")
        If x Then
            GoTo Done
        End If

        ' A duplicate order number is marked at the middle-left of txtOrderID, and the save stops.
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(Me.txtOrderID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(Me.txtOrderID, "Số chứng từ bị trùng.")
            GoTo Done
        End If


' The _Step 1 path lands here and skips every check after branch and object.
Save:
        Result = True
Done:
        If Not Result Then Welvotro.AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return Result
    End Function
    ''' <summary>
    ''' Fills the F grid and restores its saved layout under the menu ID plus F, for example menu X
    ''' gives XF. It then allows in-place editing, adding and deleting rows, and cell multi-select,
    ''' turns off sorting, and loads a lookup list into each combo column.
    ''' </summary>
    Private Sub GridF()
        Me.dgcItemF.Dock = System.Windows.Forms.DockStyle.Fill

        If True Then
            Dim Grid As New JS_GridLayout
            With Grid
                .GridID = Me.MenuAllow.MenuID + "F"
                .GridView = Me.dgvItemF
                .GridLayout()
            End With
        End If

        With Me.dgvItemF
            .MenuID = "MN"
            .DeliLocked = 1

            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        If True Then
            ' TryCast yields Nothing when the column editor is not a JS_ComboX. The store lookup
            ' uses DataGet with a condition that has no WHERE keyword, unlike the blocks below,
            ' which call DataLoad.
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("StoreID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbStoreList
            With Load
                .ComboX = Combo
                .IsAllow = False
                .Where = "((IsLocked=0) AND (iStore IN (0)))"
                .DataGet()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("FItemID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbItemList
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0) AND (iItem IN (7,8))"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("FColorID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbItemColor
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("FSizeID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbItemSize
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("AbcID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbItemAbc
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("VerID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New CL_cmbPMVer
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If

        If True Then
            Dim Combo As Welvotro.Libs.JS_ComboX = TryCast(Me.dgvItemF.Columns("MachineID").ColumnEdit, Welvotro.Libs.JS_ComboX)

            Dim Load As New EM_cmbMachine
            With Load
                .ComboX = Combo
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Adds a blank F row only while editing (iStatus above 1), when nudiSource is 0 and the table
    ''' exists. An empty grid always gets a row. Otherwise a row is added only when the focus is on
    ''' the last row and that row has an FItemID. For example, with 3 rows and focus on handle 2
    ''' with an item filled in, a row is added; with focus on handle 1, nothing happens.
    ''' </summary>
    Private Sub FItemAddRow()
        If Me.iStatus <= 1 Then Exit Sub
        If Me.nudiSource.Value > 0 Then Exit Sub
        If List.ItemFData Is Nothing Then Exit Sub
        ' AcceptChanges ends pending row edits before the totals are recalculated.
        List.ItemFData.AcceptChanges()
        Me.dgvItemF.UpdateTotalSummary()

        If Me.dgvItemF.RowCount <= 0 Then
            GoTo AddRow
        End If

        If Me.dgvItemF.FocusedRowHandle < Me.dgvItemF.RowCount - 1 Then Exit Sub

        If JS_IsNull(Me.dgvItemF.GetRowCellValue(Me.dgvItemF.FocusedRowHandle, "FItemID"), "").Equals("") Then Exit Sub

AddRow:
        Dim Row As DataRow = List.ItemFNew()
    End Sub
    ''' <summary>
    ''' Clears the errors on every F row, then marks the required and date cells. Scrap rows are
    ''' skipped entirely. A last row with an empty FItemID is ignored, since it is the blank
    ''' trailing row that FItemAddRow adds. Columns with errors are made visible so the marks can be
    ''' seen. If any row has errors, the result is False and the F page is shown.
    ''' </summary>
    Private Function IsCheckItemF() As Boolean
        Dim Result As Boolean = True

        Me.dgvItemF.ErrorReset()
        List.ItemFData.AcceptChanges()

        With List.ItemFData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                '<CheckScrap>
                If CBool(.Rows(i)("IsScrap")) Then
                    Continue For
                End If
                '</CheckScrap>

                If .Rows(i)("FItemID").Equals("") AndAlso i = .Rows.Count - 1 Then
                    Continue For
                End If

                If .Rows(i)("FItemID").Equals("") Then
                    .Rows(i).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                End If

                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    Me.dgvItemF.Columns("StoreID").Visible = True
                End If

                ' DateDiff in days counts date boundaries and ignores the time of day. For
                ' example, an order dated the 10th with DateTime1 on the 9th gives -1, which is an
                ' error.
                If DateDiff(DateInterval.Day, Me.cldOrderDate.DateTime, CDate(.Rows(i)("DateTime1"))) < 0 Then
                    .Rows(i).SetColumnError("DateTime1", "Thời hạn sản xuất phải >= Ngày lập LSX.")
                    Me.dgvItemF.Columns("DateTime1").Visible = True
                End If

                ' Within a row, the start DateTime1 must not be later than the end DateTime2.
                If .Rows(i)("DateTime1") > .Rows(i)("DateTime2") Then
                    .Rows(i).SetColumnError("DateTime1", "Từ ngày/giờ phải <= Đến ngày/giờ.")
                End If

                ' This check applies only to rows with a non-empty SODRowID. DateTime2 must fall
                ' on or before DevDateSO: DateTime2 on the 15th with DevDateSO on the 14th gives
                ' -1, which is an error.
                If Not .Rows(i)("SODRowID").Equals("") Then
                    If DateDiff(DateInterval.Day, CDate(.Rows(i)("DateTime2")), CDate(.Rows(i)("DevDateSO"))) < 0 Then
                        .Rows(i).SetColumnError("DateTime2", "Thời hạn sản xuất phải <= Thời hạn giao hàng.")
                        Me.dgvItemF.Columns("DateTime2").Visible = True
                    End If
                End If

                ' A row-level error is set so the grid flags the whole row as well as the
                ' individual cells.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next i

            If .HasErrors Then
                Result = False
                Me.tabDetail.SelectedTabPage = Me.pageF
            End If
        End With

        Return Result
    End Function
End Class
