' Maintains a vendor-comparison document: a header list found through the find bar, plus a detail
' grid where each item carries up to four vendors and unit costs. The action bar drives the form's
' iStatus, where 0 means no rows, 1 means browsing, 2 means adding and 3 means editing. Most
' handlers branch on iStatus, and the List object holds the header and detail data that every
' handler shares. Me_Load sets up the grids, lookups, the find bar and the bindings in a fixed
' order. Changes of the current row arrive through txtMRowID's TextChanged, which reloads the
' details. Option Compare Text makes string comparisons with = and Select Case ignore case, but
' not calls to .Equals.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs

Public Class PM_frmCompare : Inherits Welvotro.Libs.JS_Form
    ''' <summary>
    ''' Holds the header data behind ListBind and the detail rows behind ItemBind/ItemData, plus the
    ''' SessionID and Trans settings that save, calculation and import all read.
    ''' </summary>
    Private Property List As New PM_clsCompare
    Private Property AColor As New AP.AP_iColor
    ''' <summary>
    ''' IsCalculating is set around each CalcQty call from the grid, so a CellValueChanged raised
    ''' while a calculation is running returns without starting another one.
    ''' </summary>
    Private Property QtyCalc As New PM_Calc(True)
    ''' <summary>
    ''' Loaded in GridList for this menu. Its tChangeQty, tChangeUnit and fChangeUnit values decide
    ''' which locked detail cells may be edited in dgbItem_ShowingEditor, and it is reloaded after
    ''' the Setup dialog reports a change.
    ''' </summary>
    Private Property Frw As New AP.AP_clsFramework

#Region " Combo "
    ''' <summary>
    ''' Fills the staff lookup with only the JS_dtObject rows whose IsEmployee flag is true, copied
    ''' into a table of the same shape; Field(Of Boolean) requires that column to hold no nulls.
    ''' </summary>
    Private Sub Staff_DataLoad()
        Dim StaffList As New CL.CL_slkObjectList

        With StaffList
            .Search = slkStaffID
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject.AsEnumerable() Where (row.Field(Of Boolean)("IsEmployee")) Select row).AsEnumerable(), JS_dtObject))
        End With

        ' The handler is attached only on a call made while IsShowed is False, which is the call
        ' from Me_Load. Later calls come from AftRefresh itself, so attaching again there would
        ' add one more handler on each refresh.
        If Me.IsShowed Then
        Else
            AddHandler slkStaffID.AftRefresh, AddressOf Staff_DataLoad
        End If
    End Sub
    Private Sub Vendor_DataLoad()
        ' As New with several names creates a separate list object for each, so each vendor column
        ' gets its own lookup list over the same vendor rows.
        Dim VendorList0, VendorList1, VendorList2, VendorList3 As New CL.CL_slkObjectList
        Dim Vendor0, Vendor1, Vendor2, Vendor3 As JS_SearchX

        ' The four vendor column editors are read from dgbItem, so GridItem must have laid out the
        ' detail grid before this runs.
        Vendor0 = TryCast(dgbItem.Columns("Vendor0ID").ColumnEdit, JS_SearchX)
        Vendor1 = TryCast(dgbItem.Columns("Vendor1ID").ColumnEdit, JS_SearchX)
        Vendor2 = TryCast(dgbItem.Columns("Vendor2ID").ColumnEdit, JS_SearchX)
        Vendor3 = TryCast(dgbItem.Columns("Vendor3ID").ColumnEdit, JS_SearchX)

        With VendorList0
            .SearchX = Vendor0
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject.AsEnumerable() Where (row.Field(Of Boolean)("IsVendor")) Select row).AsEnumerable(), JS_dtObject))
        End With
        With VendorList1
            .SearchX = Vendor1
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject.AsEnumerable() Where (row.Field(Of Boolean)("IsVendor")) Select row).AsEnumerable(), JS_dtObject))
        End With
        With VendorList2
            .SearchX = Vendor2
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject.AsEnumerable() Where (row.Field(Of Boolean)("IsVendor")) Select row).AsEnumerable(), JS_dtObject))
        End With
        With VendorList3
            .SearchX = Vendor3
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject.AsEnumerable() Where (row.Field(Of Boolean)("IsVendor")) Select row).AsEnumerable(), JS_dtObject))
        End With

        ' Same single registration as in Staff_DataLoad: one AftRefresh handler per vendor editor,
        ' each reloading all four lists.
        If Me.IsShowed Then
        Else
            AddHandler Vendor0.AftRefresh, AddressOf Vendor_DataLoad
            AddHandler Vendor1.AftRefresh, AddressOf Vendor_DataLoad
            AddHandler Vendor2.AftRefresh, AddressOf Vendor_DataLoad
            AddHandler Vendor3.AftRefresh, AddressOf Vendor_DataLoad
        End If
    End Sub
#End Region
#Region " Grid|List "
    ''' <summary>
    ''' Lays out the header grid with the stored layout for this menu. It turns on custom selection,
    ''' which the print path reads through CheckSelection.SelectedCount, and loads the framework
    ''' settings that gate detail editing.
    ''' </summary>
    Private Sub GridList()
        With dgcList
            .Dock = DockStyle.Fill
            Dim f1 As New JS_GridLayout
            With f1
                .GridID = MenuAllow.MenuID
                .GridView = dgvList
                .Layout()
            End With

            dgvList.IsCustomSelection = True
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            With Frw
                .TransID = MenuAllow.MenuID
                .DataLoad()
            End With
        End With
    End Sub

#End Region
#Region " find "
    ''' <summary>
    ''' Picks the default filter from List.Trans.iLoad: 1 shows entries dated today, 2 shows entries
    ''' of the current period, and any other value shows entries whose iClosed is 0. It then loads
    ''' the saved find settings for this menu and runs the find.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim cFind As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With cFind
                    .DataField = "EntryDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With

            Case 2
                With cFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With cFind
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(cFind)
            .IsCustomImp = True
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Runs on every Activated event. It acts only when MenuAllow.EntryID holds a value and the
    ''' form is not adding or editing; it then replaces the default filter with an EntryID match.
    ''' Clearing EntryID at the end keeps later activations from searching again.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If Me.iStatus > 1 Then Exit Sub
        Dim cFind As New JS_Find
        With cFind
            .DataField = "EntryID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(cFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
#End Region
#Region " Combo and Load "
    ''' <summary>
    ''' List and combo lookups fill here. Branches are limited to unlocked ones, and the request
    ''' type is limited to PR and OR, which are the two source kinds that PR_Load and
    ''' txtPRID_ButtonClick tell apart.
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

        With New CL.AD_cmbTransList
            .Combo = cmbTransRQ
            .Where = " WHERE (TransID IN ('PR','OR'))"
            .DataLoad()
        End With

        With New CL.CL_cmbForgList
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds the header controls to ListBind with formatting on. It must run only once: a second
    ''' binding for the same control property would throw, and Me_Load is the only caller.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtEntryID.DataBindings.Add(New Binding("Text", List.ListBind, "EntryID", True))
        cldEntryDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "EntryDate", True))

        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbTransRQ.DataBindings.Add(New Binding("Text", List.ListBind, "TransRQ", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        prgPC.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrPC", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtCreatorID.DataBindings.Add(New Binding("Text", List.ListBind, "CreatorID", True))
    End Sub
#End Region
#Region " Datafind "
    ''' <summary>
    ''' Reloads the header list with the find bar's where clause and rebinds the grid and the action
    ''' bar. The new data source raises dgvList_DataSourceChanged, which resets iStatus to 1 or 0.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        With List
            .ListLoad(where)
            dgcList.DataSource = .ListBind
            JS_ActionBar1.DataSource = .ListBind
        End With
    End Sub
#End Region
#Region " ActionBar "
    ''' <summary>
    ''' Copies the current status, transaction, row id, branch and date into the action bar's Info
    ''' before ActionBarGet, so the bar acts on the document on screen. Selecting pageDoc first may
    ''' raise tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = CStr(txtMRowID.Text)
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldEntryDate.DateTime
            .ActionBarGet()
        End With
    End Sub
#End Region
#Region " AutoID "
    ''' <summary>
    ''' With isGetID True, fetches the next number for this transaction, branch and date, shows it
    ''' in txtEntryID and writes the form back into List. With False, fetches the fixed number and
    ''' hands the code object to List.Code for the save to use.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim oneTrans As New AP.AD_clsTransCode
        With oneTrans
            .TransID = MenuAllow.MenuID
            .EntryDate = cldEntryDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""

            If isGetID Then
                .GetNextID()
                txtEntryID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = oneTrans
            End If
        End With
    End Sub
#End Region
#Region " Before Save "
    ''' <summary>
    ''' _Step 1 checks only branch and staff; callers use it before generating a number or importing
    ''' rows. Any other value also checks Memo1, that detail rows exist and are valid, and the entry
    ''' number. Every failure jumps to L0, which shows the save-error alert; the method returns
    ''' False then.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()

        ' ListWrite runs first so List holds the values currently in the controls, and iSave tells
        ' List whether this is an add or an edit.
        List.ListWrite()
        List.iSave = Me.iStatus

        BefSave = False
        ' Or, unlike OrElse, evaluates both calls, so both the branch and the staff control get
        ' their error marks in one pass.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(slkStaffID, "") Then
            GoTo L0
        End If

        If _Step = 1 Then
        Else
            txtMemo2.Focus()
            If JS_ErrorValidate(txtMemo1, "") Then
                GoTo L0
            End If

            If dgbItem.RowCount <= 0 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                    .Msg2 = "Please input detail"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                GoTo L0
            End If

            If IsCheckDetail() = False Then
                GoTo L0
            End If

            ' When adding with automatic numbering, the number is obtained here at save time.
            ' Otherwise a typed number is required and must not already exist; that includes edits
            ' of automatically numbered documents.
            If List.Trans.IsAuto AndAlso Me.iStatus = 2 Then
                SetAutoID(False)
            Else
                If JS_ErrorValidate(txtEntryID, "") Then
                    GoTo L0
                End If
                If List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(txtEntryID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtEntryID, "Số chứng từ bị trùng.")
                    GoTo L0
                End If
            End If
        End If

        BefSave = True

' L0 is reached on success as well, so the alert is shown only when BefSave is still False.
L0:
        If BefSave = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region
#Region " Item Detail "
    ''' <summary>
    ''' Sets up the detail grid with the layout stored under the menu id plus "I". The grid cannot
    ''' add rows, because rows come in through PR_Load, but it can delete them. Cell multi-selection
    ''' and the auto-filter row are on, and the unit column's combo gets its own copy of the unit
    ''' table.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim R1 As New JS_BandLayout
        With R1
            .GridID = MenuAllow.MenuID + "I"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = True
            .OptionsView.ShowAutoFilterRow = True
        End With

        Dim oUnit As JS_ComboX = TryCast(dgbItem.Columns("UMID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemUM
            .ComboX = oUnit
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub
    Private Sub ItemBind()
        ' The four controls are always bound together, so an existing binding on txtItemID means
        ' all of them are already bound and adding again would throw.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub
    Private Sub ItemLoad(ByVal isTemp As Boolean)
        ' Does nothing until the form is shown, so the detail load is skipped during Me_Load.
        ' isTemp is passed through to List.ItemLoad and is True only after the price calculation
        ' in btnCalc_Click.
        If Me.IsShowed = False Then Exit Sub

        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    ''' <summary>
    ''' Marks cell errors on every detail row and returns False when the table ends with any error.
    ''' The grid shows these errors through the row and column error texts.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgbItem.ErrorReset()

        ' AcceptChanges removes rows deleted in the grid from the table, so every row indexed
        ' below can still be read.
        List.ItemData.AcceptChanges()
        With List.ItemData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' An empty purchase unit is marked, and the column is made visible so the mark can
                ' be seen.
                If .Rows(i)("UMID").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")

                    dgbItem.Columns("UMID").Visible = True
                End If

                ' The purchase unit must equal one of UMID1 to UMID3. For example, UMID "BOX" with
                ' UMID1 "PCS" and UMID2 "BOX" passes. An empty UMID usually fails here too, and
                ' the second SetColumnError replaces the first message.
                If {.Rows(i)("UMID1"), .Rows(i)("UMID2"), .Rows(i)("UMID3")}.Contains(.Rows(i)("UMID")) = False Then
                    .Rows(i).SetColumnError("UMID", "Đvt mua phải 1 trong 3 Đvt: " & .Rows(i)("UMID1") & "; " & .Rows(i)("UMID2") & "; " & .Rows(i)("UMID3"))
                End If

                ' For vendors 1 to 3, a cost and a vendor must be given together. Unit2Cost 15
                ' with an empty Vendor2ID marks Vendor2ID, and Unit2Cost 0 with Vendor2ID filled
                ' marks Unit2Cost. Vendor 0 and Unit0Cost are not checked.
                If .Rows(i)("Unit1Cost") > 0 AndAlso .Rows(i)("Vendor1ID").Equals("") Then
                    .Rows(i).SetColumnError("Vendor1ID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i)("Unit1Cost") = 0 AndAlso Not .Rows(i)("Vendor1ID").Equals("") Then
                    .Rows(i).SetColumnError("Unit1Cost", "Ô (Cell) này bắt buộc nhập.")
                End If

                If .Rows(i)("Unit2Cost") > 0 AndAlso .Rows(i)("Vendor2ID").Equals("") Then
                    .Rows(i).SetColumnError("Vendor2ID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i)("Unit2Cost") = 0 AndAlso Not .Rows(i)("Vendor2ID").Equals("") Then
                    .Rows(i).SetColumnError("Unit2Cost", "Ô (Cell) này bắt buộc nhập.")
                End If

                If .Rows(i)("Unit3Cost") > 0 AndAlso .Rows(i)("Vendor3ID").Equals("") Then
                    .Rows(i).SetColumnError("Vendor3ID", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(i)("Unit3Cost") = 0 AndAlso Not .Rows(i)("Vendor3ID").Equals("") Then
                    .Rows(i).SetColumnError("Unit3Cost", "Ô (Cell) này bắt buộc nhập.")
                End If

                ' A row error is set only when a cell error exists, so .HasErrors below reflects
                ' the cell checks of this pass.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If .HasErrors Then IsCheckDetail = False
        End With

    End Function
    ''' <summary>
    ''' Reacts to detail edits only while adding or editing. A vendor code change copies that
    ''' vendor's ObjectName1 from the editor's lookup row into the matching VendorNName column. A
    ''' quantity change recalculates the related quantities and the grid totals.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If Me.iStatus <= 1 Then Exit Sub

        Dim r As DataRow = dgbItem.GetDataRow(e.RowHandle), txtBox As JS_SearchX
        If r Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "Vendor0ID", "Vendor1ID", "Vendor2ID", "Vendor3ID"
                txtBox = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If txtBox Is Nothing Then Exit Sub

                Dim oValue As String = dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)

                Dim oRow As Object = txtBox.GetRowByKeyValue(oValue)
                If oRow Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "Vendor0ID"
                        r("Vendor0Name") = oRow("ObjectName1")
                    Case "Vendor1ID"
                        r("Vendor1Name") = oRow("ObjectName1")
                    Case "Vendor2ID"
                        r("Vendor2Name") = oRow("ObjectName1")
                    Case "Vendor3ID"
                        r("Vendor3Name") = oRow("ObjectName1")
                End Select

            Case "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                ' On Error sends any failure in the calculation to L1, so IsCalculating is not
                ' left True. A nested call leaves through Exit Sub without resetting the flag,
                ' because the outer call still owns it.
                On Error GoTo L1

                With QtyCalc
                    If .IsCalculating Then
                        Exit Sub
                    Else
                        .IsCalculating = True
                    End If

                    .CalcQty(r, e.Column.Name, False)
                End With

                dgbItem.UpdateSummary()

        End Select

' Reached by falling out of the Select as well, which only clears a flag that is already False for
' the vendor columns.
L1:
        QtyCalc.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Cancels the editor on locked detail rows when the framework settings forbid the change. For
    ''' iLocked 0 or less, everything is editable. For 1, quantity columns are open and vendor or
    ''' cost columns need fChangeUnit("PC2"). Above 1, quantity columns need tChangeQty; vendor and
    ''' cost columns need both fChangeUnit and tChangeUnit; iVendorGet needs tChangeUnit. For
    ''' example, iLocked 2 on QtyUM with tChangeQty 0 is cancelled.
    ''' </summary>
    Private Sub dgbItem_ShowingEditor(sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim r0 As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If r0 Is Nothing Then Exit Sub

        If r0("iLocked") <= 0 Then Exit Sub

        Select Case dgbItem.FocusedColumn.Name
            Case "UMID", "QtyUM", "QtyUM1", "QtyUM2", "QtyUM3"
                If r0("iLocked") <= 1 Then
                Else
                    If Frw.tChangeQty = 0 Then GoTo L1
                End If

            Case "Vendor0ID", "Vendor1ID", "Vendor2ID", "Vendor3ID",
                 "Unit0Cost", "Unit1Cost", "Unit2Cost", "Unit3Cost"
                If Frw.fChangeUnit("PC2") = 0 Then GoTo L1
                If r0("iLocked") > 1 Then
                    If Frw.tChangeUnit = 0 Then GoTo L1
                End If
            Case "iVendorGet"
                If r0("iLocked") <= 1 Then
                Else
                    If Frw.tChangeUnit = 0 Then GoTo L1
                End If
        End Select

        Exit Sub

L1:
        e.Cancel = True
        Exit Sub
    End Sub
    ''' <summary>
    ''' Opens the remark dialog with the focused cell's value. On OK it writes the result to both
    ''' the active editor and the data row, so the grid shows the new text right away.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbItem.ButtonEditClick
        Dim r0 As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If r0 Is Nothing Then Exit Sub

        Dim fRemark As New Libs.AP_Remark
        With fRemark
            .Remark = r0(dgbItem.FocusedColumn.Name)
            If .ShowDialog() = DialogResult.OK Then
                dgbItem.SetFocusedValue(.Remark)
                r0(dgbItem.FocusedColumn.Name) = .Remark
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter or Tab in the second memo moves focus into the detail grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub
#End Region
#Region " Form Events "
    Private Sub Me_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Walks tabList from its last page to its first, and for each one walks every page of
    ''' tabCommon and tabDetail the same way. Each control therefore ends on page index 0, and each
    ''' tabList change raises tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        For j As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = j
            For n As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = n
            Next
            For m As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = m
            Next
        Next
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                dgcItem.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Order matters here. Trans is loaded first because FindBarLoad and later handlers read
    ''' List.Trans. GridItem runs before Vendor_DataLoad, which reads the vendor column editors.
    ''' DataBind comes last, once the lookups are filled.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()

        Staff_DataLoad()
        Vendor_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' A zero width hides the row id while keeping it bound, so its TextChanged still signals
        ' each change of the current header row.
        txtMRowID.Width = 0
    End Sub
    ''' <summary>
    ''' Runs when the current header row changes while browsing on the document page. It enables
    ''' renumbering from the new row's branch IsEdit flag and reloads that row's details.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If Me.iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        ' The combo's default indexer returns the branch row for the key, or Nothing when none is
        ' found, and Nothing leaves the button disabled.
        btnAutoID.Enabled = Me.iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))

        ItemLoad(False)
    End Sub
    ''' <summary>
    ''' On the list page, the grid filter works only while browsing. On the document page the filter
    ''' is turned off, and details are reloaded only when not adding or editing, so unsaved detail
    ''' rows are kept.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged

        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = If(Me.iStatus <= 1, True, False)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If Me.iStatus > 1 Then Exit Sub
                ItemLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any load that leaves rows puts the form in browse status 1; an empty list gives 0.
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    ''' <summary>
    ''' Colors each EntryID cell from that row's iColor value. The one AColor object is reused, with
    ''' its inputs reset on every draw.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With AColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "EntryID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
#End Region
#Region " Controls Event "
    ''' <summary>
    ''' The find bar's where clause goes straight into DataFind.
    ''' </summary>
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Shows the code name that belongs to the selected approval code.
    ''' </summary>
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' While browsing, this opens the renumber dialog for the saved document and shows the new
    ''' number on OK. While adding, it first runs the step-1 checks, then takes the next automatic
    ''' number. StatusChanged disables the button when editing.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If Me.iStatus = 1 Then
            With New AP.AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = ""
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldEntryDate.DateTime
                .EntryID1 = CStr(txtEntryID.Text)
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then txtEntryID.Text = .EntryID2
            End With
        Else
            'Kiểm tra
            If BefSave(1) = False Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    ''' <summary>
    ''' The buttons are told apart by Tag. Task opens the task panel for the current document while
    ''' browsing. Setup opens the framework dialog and reloads Frw if it changed, which alters what
    ''' dgbItem_ShowingEditor allows. Any other tag opens the entry panel, with a SessionID built
    ''' from the checked rows only when more than one is checked on the list page.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If Me.iStatus <> 1 Then Exit Sub

                Dim oTask As New AP.AP_clsTasks
                With oTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtEntryID.Text
                End With

                AP.Func.AP_ShowTaskPanel(oTask)

            Case "Setup"
                With New PM_frmFrameworkPC
                    .MenuAllow = MenuAllow.Clone

                    .ShowDialog()
                    If .IsChanged Then Frw.DataLoad()
                End With

            Case Else
                If Me.iStatus <> 1 Then Exit Sub

                Dim oPara As New JS_ParaFR
                With oPara
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = CStr(txtMRowID.Text)
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With

                AP.Func.AP_ShowEntryPanel(oPara, CType(tabList, Object))
        End Select
    End Sub
#End Region
#Region " ActionBar Events "
    ''' <summary>
    ''' The list filter is turned off so the new row cannot be hidden by it. iStatus becomes 2
    ''' before the row is added, and the details are loaded for the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        Me.iStatus = 2
        List.ListAdd()
        ItemLoad(False)

        SetActionBar()
    End Sub

    ''' <summary>
    ''' Refreshes the details when on the document page, then loads the action bar with the current
    ''' document before it deletes.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)

        SetActionBar()
    End Sub
    ''' <summary>
    ''' A Tag of "Deny" means the action bar refused the delete. The entry number is read before
    ''' removal, because afterwards the bound box shows another row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        Dim EntryID As String = CStr(txtEntryID.Text)

        With List
            If .ListDel Then
                ' After a deletion in storage, the row is removed from the binding and
                ' AcceptChanges keeps it from staying pending. The position stays at the same
                ' index, or moves to the last row. For example, deleting index 2 of 3 rows moves
                ' to index 1.
                .ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                .ListData.AcceptChanges()

                Me.iStatus = IIf(.ListCount > 0, 1, 0)
                If JS_ActionBar1.PositionOld < .ListBind.Count Then
                    .ListBind.Position = JS_ActionBar1.PositionOld
                Else
                    .ListBind.MoveLast()
                End If

                ' With rows left, the position change updates txtMRowID and its handler reloads
                ' details; with none left, the details are cleared here.
                If Me.iStatus = 0 Then
                    ItemLoad(False)
                End If

                JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", EntryID), "Thông báo . . .")
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)

        SetActionBar()
    End Sub
    ''' <summary>
    ''' Continues only if the bar allowed the edit. It enters edit status 3; when the transaction
    ''' does not use approval, the current row's iApp is set to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        Me.iStatus = 3
        With List.ListPosition()
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    ''' <summary>
    ''' Builds the print session from the list grid and the current MRowID, then prints with a copy
    ''' of the menu settings.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        With List
            .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, CStr(txtMRowID.Text), "MRowID")
            .ListPrint(MenuAllow.Clone)
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Saves in a fixed order: full validation, a new session id, the detail rows, then the IsLimit
    ''' check, then the header. On success the form returns to browsing, refreshes the details, and
    ''' when Trans.iMsg is 1 shows the entry message for the login branch JS_BranchID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If .ItemSave = False Then Exit Sub

            If .IsLimit Then Exit Sub

            If .ListSave() Then
                Me.iStatus = 1
                .ListEdit()

                ItemLoad(False)

                Select Case List.Trans.iMsg
                    Case 1
                        Dim oPara As New JS_ParaFR
                        With oPara
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = CStr(txtMRowID.Text)
                        End With

                        AP.Func.AP_ShowEntryMsg(oPara, CType(tabList, Object))

                    Case 2

                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' When adding, the undo removes the unsaved new row. When editing, RejectChanges restores the
    ''' stored header values. Either way the details are reloaded, which drops unsaved detail edits.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case Me.iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount >= 1 Then
                    Me.iStatus = 1
                Else
                    Me.iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                Me.iStatus = 1
        End Select

        ItemLoad(False)
    End Sub
    ''' <summary>
    ''' Runs on every status change. It clears errors, closes the tools popup, and allows list and
    ''' find only when the form may close. The detail grid is read-only unless adding or editing,
    ''' and its filter and sorting are cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = Me.CanClose
        JS_FindBar1.Enabled = Me.CanClose
        btnAutoID.Enabled = False

        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case Me.iStatus
            Case 1
                ' GetColumnValue falls back to 0 when the branch has no IsEdit value, which keeps
                ' renumbering disabled.
                btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                txtEntryID.Enabled = Not List.Trans.IsAuto

                ' Enables the first detail-tab header button, which CustomHeaderButtonClick treats
                ' by its Tag.
                CType(tabDetail.CustomHeaderButtons(0), DevExpress.XtraTab.Buttons.CustomHeaderButton).Enabled = True

                If txtEntryID.Enabled Then
                    txtEntryID.Focus()
                Else
                    cldEntryDate.Focus()
                End If

            Case 3
                tabList.SelectedTabPage = pageDoc
                ' An edit always locks the request type and the entry number. When Info.Inherited
                ' is above 0, the date, branch and organisation are locked too.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cldEntryDate.Enabled = False
                    cmbBranchID.Enabled = False
                    cmbOrglID.Enabled = False
                End If
                cmbTransRQ.Enabled = False
                txtEntryID.Enabled = False

                cldEntryDate.Focus()
        End Select

    End Sub
#End Region
#Region " Tools Buttons "
    ''' <summary>
    ''' Toggles the tools popup, anchored to the current detail page. Source import and price
    ''' calculation are enabled only while adding or editing; item balance is enabled once a
    ''' document exists.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.OwnerControl = CType(CType(tabDetail.SelectedTabPage, Object), Control)
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True

                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()

                    txtPRID.Enabled = Me.iStatus >= 2
                    btnPRID.Enabled = txtPRID.Enabled
                    btnCalc.Enabled = txtPRID.Enabled
                    btnItemBal.Enabled = Me.iStatus >= 1

                    txtPRID.Focus()
                End If

        End Select
    End Sub
    ''' <summary>
    ''' While adding or editing, the details are first saved under a new session so the balance sees
    ''' unsaved rows. While browsing, the document's MRowID serves as the session. Outer-click
    ''' closing is off while the balance window is open so the popup stays.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If Me.iStatus > 1 Then
            With List
                .SessionID = JS_NewID()

                If .ItemSave = False Then Exit Sub
            End With
        Else
            List.SessionID = CStr(txtMRowID.Text)
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Runs full validation, saves the details under a new session, picks prices, then reloads the
    ''' details as temporary rows.
    ''' </summary>
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        'Kiểm tra
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            'Lưu chi tiết chứng từ
            If .ItemSave = False Then Exit Sub
            'Chọn giá
            If .ItemCalc = False Then Exit Sub

            ItemLoad(True)
        End With
    End Sub

    ''' <summary>
    ''' Uses the typed source number as the session for PR_Load.
    ''' </summary>
    Private Sub btnPRID_Click(sender As Object, e As EventArgs) Handles btnPRID.Click
        If JS_ErrorValidate(txtPRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = CStr(txtPRID.Text)

        'Gọi danh sách
        PR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Runs the step-1 checks, then opens the picker for the request type. The PR picker is
    ''' filtered by date and staff, any other type only by date. On OK the chosen number and session
    ''' are stored and the rows are loaded.
    ''' </summary>
    Private Sub txtPRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPRID.ButtonClick
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        If cmbTransRQ.Text.Equals("PR") Then
            Dim fPRRow As New PM_frmCompareGPR
            With fPRRow
                .PRDate = cldEntryDate.DateTime
                .StaffID = slkStaffID.Text
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPRID.Text = .MenuAllow.EntryID
                    List.SessionID = .SessionID
                    PR_Load()
                End If
            End With
        Else
            Dim fORRow As New PM_frmCompareGOR
            With fORRow
                .ORDate = cldEntryDate.DateTime
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPRID.Text = .MenuAllow.EntryID
                    List.SessionID = .SessionID
                    PR_Load()
                End If
            End With
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Imports rows from the selected PR or OR source, then recalculates quantities from QtyUM1
    ''' only for rows at or beyond the earlier count. For example, 3 existing rows plus 2 imported
    ''' recalculate indexes 3 and 4.
    ''' </summary>
    Private Sub PR_Load()
        JS_WaitFormShow()
        Dim i As Integer = List.ItemData.Rows.Count
        If cmbTransRQ.Text.Equals("PR") Then
            List.ItemPR_Get()
        Else
            List.ItemOR_Get()
        End If

        dgcItem.DataSource = List.ItemBind

        For k = i To List.ItemData.Rows.Count - 1
            QtyCalc.CalcQty(List.ItemData.Rows(k), "QtyUM1", False)
        Next

        ' The request type stays editable only while adding a document that has no detail rows, so
        ' rows of one source type cannot be mixed with another.
        cmbTransRQ.Enabled = Me.iStatus = 2 AndAlso List.ItemData.Rows.Count <= 0

        JS_WaitFormClose()
    End Sub
#End Region


End Class
