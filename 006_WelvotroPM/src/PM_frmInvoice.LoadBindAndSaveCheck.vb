' Sets up the invoice entry form: it fills lookup editors, binds header controls to the document
' list, lays out the document and item grids, and checks a document before it is saved. Data moves
' through List. DataFind loads rows and points the list grid and action bar at List.ListBind.
' DataBind ties each header control to a field of that same ListBind, so changing the current row
' refreshes every header field. ItemLoad then reads the detail rows for the header's MRowID.
' BefSave writes the controls back through ListWrite and validates them. The form-level IsShowed
' and iStatus values decide whether several steps run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Docking

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Partial Public Class PM_frmInvoice
    Inherits JS_Form

    ''' <summary>
    ''' Fills the staff search editor with only the JS_dtObject rows whose IsEmployee is True. The
    ''' result goes back through JS_Linq2Table, which is also given JS_dtObject.
    ''' </summary>
    Private Sub Staff_DataLoad()
        Dim cmbStaffList As New CL_slkObjectList
        Dim dtStaff = (From row In JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row)
        With cmbStaffList
            .Search = slkStaffID
            .DataSet(JS_Data.JS_Linq2Table(dtStaff, JS_dtObject))
        End With
        ' Calls made once IsShowed is True stop here. This covers reloads that AftRefresh itself
        ' triggers, so those runs add no further handler. Only runs made before the form is shown
        ' attach the refresh handler.
        If IsShowed Then Exit Sub
        AddHandler slkStaffID.AftRefresh, AddressOf Staff_DataLoad
    End Sub

#Region "FORM"

    ''' <summary>
    ''' Fills the document list grid and applies the layout saved under the menu ID. When the PM
    ''' defaults are quantity-only, it hides the three base-amount columns, so each named column
    ''' must exist in the view.
    ''' </summary>
    Private Sub GridList()

        dgcList.Dock = DockStyle.Fill

        Dim GridInfo As New JS_GridLayout
        With GridInfo
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .IsCustomSelection = True

            If AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If
        End With

        ' Collapses the find panel to auto-hide, so it takes no room until the user opens it.
        DockPanel1.Visibility = DockVisibility.AutoHide

    End Sub

    ''' <summary>
    ''' Sets the default filter from List.Trans.iLoad. A value of 1 shows documents dated today
    ''' (DocumentDate = current date). Any other value matches PeriodID Like the current period. The
    ''' find bar then loads its saved finds for this menu and runs at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim dfValue As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With dfValue
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With dfValue
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(dfValue)
            ' Adds a fixed SQL condition on top of the user's filter, keeping only rows whose
            ' G.TransID equals this menu ID. The alias G must be valid in the query the find bar
            ' runs.
            .Except = " (G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens one specific document when the form is reached with an EntryID. It does nothing when
    ''' EntryID is empty or iStatus is above 1. The defaults from FindBarLoad are replaced by
    ''' DocumentID Like EntryID, and the search is run.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim dfValue As New JS_Find
        With dfValue
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(dfValue)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clears EntryID so a later call does not apply the drill-down filter again.
        MenuAllow.EntryID = ""

    End Sub

#End Region

#Region "DOCUMENT"


    ''' <summary>
    ''' Fills every lookup editor on the header. Branch, payment, nation and truck lists read only
    ''' unlocked rows. Account, project and currency lists are built from tables already held in
    ''' memory.
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmbBranch As New AD_cmbBranchList
        With cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbDebtAcctList As New CL_cmbAccountList
        ' Debt accounts are those with iAccount 2 or 3, excluding any account ID starting with
        ' "3387". For example, "338701" is dropped and "331" is kept.
        Dim dtAcct = (From row In JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387") Select row)
        With cmbDebtAcctList
            .Combo = cmbDebtAcctID
            .DataSet(JS_Data.JS_Linq2Table(dtAcct, JS_dtAcct))
        End With

        Dim cmbVatAcctList As New CL_cmbAccountList
        ' VAT accounts are the rows with iAccount = 4.
        Dim dt = (From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row)
        With cmbVatAcctList
            .Combo = cmbVatAcctID
            .DataSet(JS_Data.JS_Linq2Table(dt, JS_dtAcct))
        End With

        Dim slkProjList As New CL_slkProjList
        With slkProjList
            .Search = slkProjID
            ' DataTable.Copy gives the search editor its own table, so its filtering or edits do
            ' not touch JS_dtProj.
            .DataSet(JS_dtProj.Copy())
        End With

        Dim cmbPaymentList As New CL_cmbPaymentList
        With cmbPaymentList
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        Dim cmbNationList As New CL_cmbNationList
        With cmbNationList
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slkTruckList As New CL_slkTruckList
        With slkTruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbOrglList As New CL_cmbForgList
        With cmbOrglList
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy())
        End With

        ' The three status combos below share one list type and differ only by FilterID.
        Dim cmbiDataList As New AP_cmbSystemList
        With cmbiDataList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim cmbiAppList As New AP_cmbSystemList
        With cmbiAppList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim cmbiClosedList As New AP_cmbSystemList
        With cmbiClosedList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With


    End Sub

    ''' <summary>
    ''' Binds each header control to the field of the same name in List.ListBind, with formatting
    ''' enabled. Date editors bind DateTime and the rate editor binds Value. WinForms rejects a
    ''' second binding to the same property, so this runs once per form.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))

        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))

        txtInvForm.DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))
        cldInvDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "InvDate", True))
        txtInvName.DataBindings.Add(New Binding("Text", List.ListBind, "InvName", True))
        txtInvAddr.DataBindings.Add(New Binding("Text", List.ListBind, "InvAddr", True))
        txtInvCode.DataBindings.Add(New Binding("Text", List.ListBind, "InvCode", True))
        txtInvBuyer.DataBindings.Add(New Binding("Text", List.ListBind, "InvBuyer", True))
        txtInvMode.DataBindings.Add(New Binding("Text", List.ListBind, "InvMode", True))
        txtInvRemark.DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))

        cmbCusNationID.DataBindings.Add(New Binding("Text", List.ListBind, "CusNationID", True))
        txtCusNo.DataBindings.Add(New Binding("Text", List.ListBind, "CusNo", True))
        cldCusDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "CusDate", True))
        txtCusText.DataBindings.Add(New Binding("Text", List.ListBind, "CusText", True))
        txtCusItem.DataBindings.Add(New Binding("Text", List.ListBind, "CusItem", True))
        txtCusTruck.DataBindings.Add(New Binding("Text", List.ListBind, "CusTruck", True))


        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
    End Sub

    ''' <summary>
    ''' Reloads the document list with the find bar's where clause. The grid and the action bar then
    ''' share one binding source, so selecting a grid row moves the record that the bound header
    ''' controls and the action bar see.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Shows the document tab and passes the current save status, row ID, branch and date to the
    ''' action bar. ActionBarGet runs last, so it reads the values just set.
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
    ''' With isGetID True, takes the next transaction code for this menu, date, data type, branch
    ''' and object. It puts the code in txtDocumentID, then calls ListWrite so List holds it as
    ''' well. With False, it only fixes the code and hands the code object to List.Code, leaving the
    ''' text box unchanged.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim clsCode As New AD_clsTransCode
        With clsCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""

            If isGetID Then
                .GetNextID()                '' TransCode
                txtDocumentID.Text = clsCode.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = clsCode
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the document may be saved. With _Step = 1 only the four core header fields
    ''' are checked. Any other step also runs the full checks. Every failure jumps to ExitSave,
    ''' which shows the save error alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()

        List.iSave = iStatus

        Dim mReturn As Boolean = False
        ' Uses Or, not OrElse, so all four validations run and every empty control gets its error
        ' mark, not just the first.
        If (JS_ErrorValidate(slkObjectID, "") Or
           JS_ErrorValidate(cmbOrglID, "") Or
           JS_ErrorValidate(cmbBranchID, "") Or
           JS_ErrorValidate(cmbiData, "")) Then GoTo ExitSave

        If _Step = 1 Then Return True

        ' Moving focus to txtMemo2 lets the control being edited give up focus. EndCurrentEdit
        ' then commits pending edits on both the header and item data before they are checked.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()

        If (JS_ErrorValidate(txtMemo1, "") Or
            JS_ErrorValidate(slkDebtObjID, "") Or
            JS_ErrorValidate(cmbPaymentID, "") Or
            JS_ErrorValidate(cmbDebtAcctID, "") Or
            JS_ErrorValidate(slkStaffID, "") Or
            JS_ErrorValidate(cmbVatAcctID, "")) Then GoTo ExitSave

        '' Thời gian nhập 
        If DateDiff(DateInterval.Day, DateAndTime.Today, cldDocumentDate.DateTime) > 7 Then
            ' Reached when the document date is more than 7 days after today. For example, with
            ' today the 1st, the 9th (8 days) is rejected and the 8th (7 days) passes.
            JS_Common.JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo ExitSave
        End If

        If Not AP_Shared.SetupPM.IsMonPVI Then
            ' DateDiff by month counts calendar-month boundaries. Jan 31 against Feb 1 gives 1 and
            ' fails, while Jan 1 against Jan 31 gives 0 and passes. This check is skipped when
            ' IsMonPVI is set.
            If DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) <> 0 Then
                JS_Common.JS_ErrorPro.SetError(cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.")
                GoTo ExitSave
            End If
        End If

        ''Thông tin nếu có dự án
        Dim IsProj As Boolean = cmbDebtAcctID.GetColumnValue("IsProj", 0)
        ' The IsProj flag of the selected debt account decides whether a project is required.
        If IsProj Then
            If JS_ErrorValidate(slkProjID, "") Then GoTo ExitSave
        End If

        ' A document with no detail rows is refused, and a two-language message is shown through
        ' the action bar.
        If dgvItem.RowCount = 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            GoTo ExitSave
        End If

        ''Check giá vốn, làm hàng giá vốn = 0
        If Not IsCheckItem() Then GoTo ExitSave


        ' When the invoice remark is empty, it takes the first item's ItemName1. ListWrite runs
        ' again so List receives the filled value.
        If txtInvRemark.Text.Equals("") And List.ItemData.Rows.Count > 0 Then
            txtInvRemark.Text = List.ItemData.Rows(0)("ItemName1")
            List.ListWrite()
        End If

        ' For auto-numbered transactions with iStatus 2, the code is fixed through
        ' SetAutoID(False) instead of checking the typed number. Otherwise the number must be
        ' present and must not already exist.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            ''validate No
            If JS_ErrorValidate(txtDocumentID, "") Then GoTo ExitSave
            If List.ListExists() Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo ExitSave
            End If
        End If

        mReturn = True

' The single exit point: every failure path reaches the alert here, while success and the _Step 1
' early return skip it.
ExitSave:
        If Not mReturn Then Welvotro.AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return mReturn

    End Function

#End Region

#Region "ITEM"

    ''' <summary>
    ''' Does nothing until the form is shown. It loads the detail rows for the header's current
    ''' MRowID, so it must run after the bound row has changed.
    ''' </summary>
    Private Sub ItemLoad()
        If Not IsShowed Then Exit Sub

        List.SessionID = txtMRowID.Text
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub

    ''' <summary>
    ''' Fills the item grid and applies a saved layout under the menu ID plus "I", kept apart from
    ''' the list grid's layout. Rows can be added, deleted and edited in place, with cell
    ''' multi-select and an auto-filter row. Quantity-only mode hides every cost and amount column.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim GridInfo As New JS_GridLayout
        With GridInfo
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True

            If AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("CostUM").Visible = False
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
                .Columns("OrglAmtBefVat").Visible = False
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("OrglAmtVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("OrglAmtAftVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If

        End With

        ' TryCast yields Nothing when the VatID column's editor is not a JS_ComboX. The VAT list
        ' is then bound to a copy of JS_dtVat.
        Dim cmbVat1 As JS_ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim cmbVatList As New CL_cmbVatList
        With cmbVatList
            .ComboX = cmbVat1
            .DataSet(JS_dtVat.Copy())
        End With

    End Sub

#End Region


End Class
